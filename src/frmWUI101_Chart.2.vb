' Records sampled readings into a history database and plots them as up to five date-stamped line
' series, each tied to its own coloured vertical axis. FunblnUpdateChartWUI101 appends one row per
' call and, unless the scroll-bar tool is active, reloads the current sequence through
' SubUpdateWUI101Chart; SubHistoricoWUI101Chart instead loads the sequence chosen for history
' viewing. Both load paths fill the series, rebuild the axis scales, set a date-time paging window
' on the X axis and copy its bounds into the date and time pickers, the duration box and the unit
' options. The pickers, the unit options and the scroll bar can each rebuild that window. The
' shared flags fblnControlChart and fblnCameFromScroll stop the picker handlers from rebuilding it
' again while code is writing the pickers, and Initialize must run before any load because it
' creates the series and axes every later method uses.
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports Nevron.Chart.View
Imports Nevron.Dom
Public Class frmWUI101_Chart

    ''' <summary>
    ''' Chart at index 0 of chartControl, set in Initialize and set again to the same chart in
    ''' Sub_LoadControls. CreateLineSeries adds series to it, so it must be assigned before any
    ''' series is created.
    ''' </summary>
    Private m_Chart As NChart
    ''' <summary>
    ''' Primary Y axis. The load routines place Entrada on it, and while chkShowScale is cleared
    ''' ShowScale also places the other four series on it.
    ''' </summary>
    Private m_RedAxis As NAxis
    ''' <summary>
    ''' Secondary Y axis carrying Saida; it stays hidden until ShowScale is called with True.
    ''' </summary>
    Private m_GreenAxis As NAxis
    ''' <summary>
    ''' Custom vertical axes for Temperatura, TotParcial and TotTotal, created in Initialize at the
    ''' front-left dock zone and hidden until ShowScale shows them.
    ''' </summary>
    Private m_BlueAxis As NAxis
    Private m_GrayAxis As NAxis
    Private m_BrownAxis As NAxis
    ''' <summary>
    ''' Read only by UpdateDateTimeScale, which does nothing while this is Nothing.
    ''' </summary>
    Private m_DateTimeScale As NDateTimeScaleConfigurator
    Private dataBindingManager As Nevron.Chart.NDataBindingManager

    ''' <summary>
    ''' One series per recorded column. The live path fills and shows the last two only when the
    ''' device type code is 40; the history path fills all five.
    ''' </summary>
    Private NlineEntrada As NLineSeries
    Private NlineSaida As NLineSeries
    Private NlineTemperatura As NLineSeries
    Private NlineTotParcial As NLineSeries
    Private NlineTotTotal As NLineSeries

    ''' <summary>
    ''' Last value written by each picker's ValueChanged handler. The rebuild routines read the
    ''' pickers directly, not these fields.
    ''' </summary>
    Dim dtDataInicial As Date
    Dim dtTimeInicial As Date
    Dim dtDataFinal As Date
    Dim dtTimeFinal As Date

    ''' <summary>
    ''' Cursors created at declaration; only chartControl_MouseDown touches them, setting their snap
    ''' mode.
    ''' </summary>
    Dim horzAxisCursor As New NAxisCursor
    Dim vertAxisCursor As New NAxisCursor

    ''' <summary>
    ''' Cursors placed on the axes by UpdateCursorFromControls. The horizontal one goes on the X
    ''' axis, so its Value is an OLE Automation date, and the vertical one goes on the chosen Y
    ''' axis; both raise OnValueChanged.
    ''' </summary>
    Dim m_HorizontalAxisCursor As NAxisCursor
    Dim m_VerticalAxisCursor As NAxisCursor

    ''' <summary>
    ''' Kept for the life of the form, so choosing Data Zoom or Data Cursor again reuses the same
    ''' tool instance.
    ''' </summary>
    Private m_DataCursorTool As NDataCursorTool
    Private m_DataZoomTool As NDataZoomTool

    ''' <summary>
    ''' Axes that currently hold the two m_ cursors, set by UpdateCursorFromControls. The
    ''' interactivity handler and ResetAxesButton clear cursors through them, so they must be
    ''' assigned before those run.
    ''' </summary>
    Dim primaryXAxis As NAxis
    Dim primaryYAxis As NAxis
    ''' <summary>
    ''' Primary X axis whose scroll bar events are wired in Initialize; ScrollBar_ValueChanged reads
    ''' the scroll position from it.
    ''' </summary>
    Dim axis As NAxis
    Dim axisY As NAxis

    ''' <summary>
    ''' Set while code writes the date/time pickers, so SubUpdateScalaTempoXFromDateTimePicker exits
    ''' instead of building another paging view from a half-written pair of bounds.
    ''' </summary>
    Dim fblnControlChart As Boolean
    ''' <summary>
    ''' True only while ScrollBar_ValueChanged runs, so the picker writes made by UpdatePreviewChart
    ''' do not rebuild the view the scroll bar is moving.
    ''' </summary>
    Dim fblnCameFromScroll As Boolean

    ''' <summary>
    ''' Created in Initialize with its PrintPage event wired to OnPrintPage; NButton1_Click keeps
    ''' the accepted page and printer settings on it between previews.
    ''' </summary>
    Private m_PrintDocument As System.Drawing.Printing.PrintDocument

    ''' <summary>
    ''' Smallest and largest Entrada values from the last SubHistoricoWUI101Chart that reached its
    ''' end; ResetAxesButton uses them as the primary Y range.
    ''' </summary>
    Public fdbdMaxValueXS As Double = 0
    Public fdbdMinValueXS As Double = 0

#Region " Construtores/Destrutores "

    ''' <summary>
    ''' InitializeComponent must come first because Initialize styles chartControl and reads its
    ''' first chart. The form becomes an MDI child of the default frmMain instance, which is shown
    ''' before the chart is built.
    ''' </summary>
    Sub New()

        InitializeComponent()

        Me.MdiParent = frmMain

        frmMain.Show()

        ' Runs in the constructor, so series, axes and the print document exist before the Load
        ' event runs Sub_LoadControls.
        Initialize()

        ' HH is the 24-hour hour, so both labels read 14:05:00 at 14:05:00.
        Me.lblTimeInicial.Text = Format(Now, "HH:mm:ss")
        Me.lblTimeFinal.Text = Format(Now, "HH:mm:ss")

        ' These only need to exist before InteractivityToolComboBox selects index 1 or 2; the
        ' startup selection of index 0 does not use them.
        m_DataCursorTool = New Nevron.Chart.WinForm.NDataCursorTool()
        m_DataZoomTool = New Nevron.Chart.WinForm.NDataZoomTool()

    End Sub

#End Region ' Construtores/Destrutores

#Region "Funções e Rotinas"

    ''' <summary>
    ''' Builds the chart once: background, header, five vertical axes, five line series and their
    ''' scale styles, then wires the X scroll bar and the print page handler. Each series is
    ''' detached here from every vertical axis it was on; SubUpdateWUI101Chart and
    ''' SubHistoricoWUI101Chart attach each one to its own axis after loading data.
    ''' </summary>
    Public Sub Initialize()

        'Settings 
        Me.chartControl.Settings.RenderDevice = RenderDevice.GDI

        'Configura o fundo
        Me.chartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

        ''Adiciona um nome na Janela do grafico
        Dim header As NLabel = chartControl.Labels.AddHeader("Trend")
        header.TextStyle.TextFormat = TextFormat.XML
        header.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 18, FontStyle.Italic)
        header.TextStyle.FillStyle = New NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
        header.TextStyle.StringFormatStyle.HorzAlign = Nevron.HorzAlign.Center
        header.TextStyle.ShadowStyle.Type = Nevron.GraphicsCore.ShadowType.Solid
        header.TextStyle.ShadowStyle.Color = Color.White
        header.ContentAlignment = ContentAlignment.BottomRight
        ' Places the header 2% in from the left and top, measured as a share of the control's
        ' size.
        header.Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))

        ' Adiciona um unico grafico
        m_Chart = chartControl.Charts(0)
        ' Places the plot 5% from the left and 15% from the top, below the header.
        m_Chart.BoundsMode = BoundsMode.Stretch
        m_Chart.Location = New NPointL(New NLength(5, NRelativeUnit.ParentPercentage), New NLength(15, NRelativeUnit.ParentPercentage))

        'Cria a escala do grafico
        m_RedAxis = m_Chart.Axis(StandardAxis.PrimaryY)
        ' Red is the primary Y axis taken just above, green the secondary Y axis, and blue, gray
        ' and brown are new custom axes in the front-left zone. All but red start hidden and
        ' ShowScale controls them later.
        m_GreenAxis = m_Chart.Axis(StandardAxis.SecondaryY)
        m_GreenAxis.Visible = False
        m_BlueAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_BlueAxis.Visible = False
        m_GrayAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_GrayAxis.Visible = False
        m_BrownAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_BrownAxis.Visible = False

        'Cria um objeto grafico - Entrada
        NlineEntrada = CreateLineSeries(Color.Red, Color.DarkRed)
        ' Passing False removes the default primary Y binding; the load routines add the series'
        ' own axis back after data is filled.
        NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineEntrada.Name = "Entrada"

        'Cria um objeto grafico - Saida
        NlineSaida = CreateLineSeries(Color.Green, Color.DarkGreen)
        NlineSaida.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineSaida.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineSaida.Name = "Saida"

        'Cria um objeto grafico - Temperatura
        NlineTemperatura = CreateLineSeries(Color.Blue, Color.DarkBlue)
        NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
        ' A custom axis is addressed by its AxisId in DisplayOnAxis, the same way the StandardAxis
        ' values address the built-in ones.
        NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, False)
        NlineTemperatura.Name = "Temperatura"

        'Cria um objeto grafico - TotParcial
        NlineTotParcial = CreateLineSeries(Color.Gray, Color.DarkGray)
        NlineTotParcial.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineTotParcial.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineTotParcial.DisplayOnAxis(m_GrayAxis.AxisId, False)
        NlineTotParcial.Name = "Tot Parcial"

        'Cria um objeto grafico - TotTotal
        NlineTotTotal = CreateLineSeries(Color.Brown, Color.Brown)
        NlineTotTotal.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineTotTotal.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineTotTotal.DisplayOnAxis(m_BrownAxis.AxisId, False)
        NlineTotTotal.Name = "Tot Total"

        'Modifica a propriedade de cada escala de cada linha
        'Escala da linha 1 = Level
        Dim linearRedConfigurator As New NLinearScaleConfigurator()
        ' These styles match AjusteScalaEixos apart from the numeric label format, which only
        ' AjusteScalaEixos sets; every data load replaces these configurators with fresh ones.
        m_RedAxis.ScaleConfigurator = linearRedConfigurator
        ' Configure the scale colors, gradations and grid.
        linearRedConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        linearRedConfigurator.RulerStyle.BorderStyle.Color = Color.Red
        linearRedConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Red
        linearRedConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Red
        ' Only the red scale draws major grid lines, on the back wall and the floor, so the grid
        ' follows the primary Y axis.
        linearRedConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Floor}
        linearRedConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)

        ' Escala da linha 2 = Flow
        Dim linearGreenConfigurator As New NLinearScaleConfigurator()
        m_GreenAxis.ScaleConfigurator = linearGreenConfigurator
        linearGreenConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        linearGreenConfigurator.RulerStyle.BorderStyle.Color = Color.Green
        linearGreenConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Green
        linearGreenConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Green
        linearGreenConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)

        '' Escala da linha 3 = Temp
        Dim linearBlueConfigurator As New NLinearScaleConfigurator()
        m_BlueAxis.ScaleConfigurator = linearBlueConfigurator
        linearBlueConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        linearBlueConfigurator.RulerStyle.BorderStyle.Color = Color.Blue
        linearBlueConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        linearBlueConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        linearBlueConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)

        ' Escala da linha 4 = TotParcial
        Dim linearGrayConfigurator As New NLinearScaleConfigurator()
        m_GrayAxis.ScaleConfigurator = linearGrayConfigurator
        linearGrayConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGray)
        linearGrayConfigurator.RulerStyle.BorderStyle.Color = Color.Gray
        linearGrayConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Gray
        linearGrayConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Gray
        linearGrayConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGray)

        ' Escala da linha 5 = TotTotal
        Dim linearBrownConfigurator As New NLinearScaleConfigurator()
        m_BrownAxis.ScaleConfigurator = linearBrownConfigurator
        linearBrownConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.Brown)
        linearBrownConfigurator.RulerStyle.BorderStyle.Color = Color.Brown
        linearBrownConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Brown
        linearBrownConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Brown
        linearBrownConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Brown)
        ' Docks all five vertical axes in the front-left zone once their scales exist, then
        ' redraws.
        UpdateAxisAnchors()
        Me.chartControl.Refresh()

        ' ValueChanged keeps pickers and readouts in step with the scrolled window, and Reset
        ' reloads the whole history sequence.
        axis = m_Chart.Axis(StandardAxis.PrimaryX)
        AddHandler axis.ScrollBar.ValueChanged, AddressOf ScrollBar_ValueChanged
        AddHandler axis.ScrollBar.Reset, AddressOf ScrollBar_Reset

        '
        m_PrintDocument = New System.Drawing.Printing.PrintDocument
        ' The print preview in NButton1_Click renders its pages through this handler.
        AddHandler m_PrintDocument.PrintPage, AddressOf Me.OnPrintPage

    End Sub

    ''' <summary>
    ''' The scroll bar's reset button reloads the selected history sequence behind a wait cursor.
    ''' </summary>
    Private Sub ScrollBar_Reset(ByVal sender As Object, ByVal e As EventArgs)
        Application.UseWaitCursor = True

        ' SubHistoricoWUI101Chart catches its own exceptions, so the line that clears the wait
        ' cursor is reached after a failed load too.
        SubHistoricoWUI101Chart()

        Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Keeps the form in step with the scroll bar: applies the series check boxes, copies the
    ''' scrolled window into the pickers and, in scroll-bar mode, fills the value boxes from the
    ''' history row whose stored text time equals the scroll position.
    ''' </summary>
    Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)

        Dim dtData As Date
        ' Must be set before UpdatePreviewChart writes the pickers; otherwise each picker change
        ' would rebuild the paging view from partly written bounds.
        fblnCameFromScroll = True
        ShowSeriesChart()
        UpdatePreviewChart()

#Region "Verifica o dispositivo"
        Dim intTipoEquip As Integer
        Dim strTipoEquip As String
        intTipoEquip = 0
        strTipoEquip = ""
        ' The type code and name used below are whatever Sub_GetIDandNomeEqui leaves in these two
        ' variables; the name prefixes the table queried.
        Sub_GetIDandNomeEqui(intTipoEquip, strTipoEquip)
#End Region

        ' The scroll bar value is an OLE Automation date, where the whole part counts days and a
        ' fraction of 0.5 is noon; converting it back gives the time used in the lookup.
        dtData = System.DateTime.FromOADate(axis.ScrollBar.Value)

        Dim objRecordSet As DAO.Recordset
        Dim objDataBase As DAO.Database
        Dim strSQL As Object

        objDataBase = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        ' Matches on date_Time_Text, the text form written when the row was recorded, so a row is
        ' found only when dtData.ToString reproduces that text exactly. Positions between samples
        ' find nothing and leave the boxes as they were; single quotes are doubled for the SQL
        ' literal.
        strSQL = "SELECT * FROM " & strTipoEquip & "_grafico" & " WHERE Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " AND date_Time_Text = '" & Replace(dtData.ToString, "'", "''") & "';"
        objRecordSet = objDataBase.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' Index 3 is "Scroll Bar" in the order Sub_LoadControls adds the tool names.
        If InteractivityToolComboBox.SelectedIndex = 3 Then

            If Not objRecordSet.EOF Then
                If chkEntrada.Checked Then
                    txtEntrada.Text = objRecordSet.Fields("Entrada").Value
                Else
                    txtEntrada.Text = String.Empty
                End If
                If chkSaida.Checked Then
                    txtSaida.Text = objRecordSet.Fields("Saida").Value
                Else
                    txtSaida.Text = String.Empty
                End If
                If chkTemp.Checked Then
                    txtTemp.Text = objRecordSet.Fields("Temperatura").Value
                Else
                    txtTemp.Text = String.Empty
                End If
                ' The two total boxes are refreshed only for device type 40, the same condition
                ' under which those columns are written on the live path.
                If intTipoEquip = 40 Then
                    If chkTotParcial.Checked Then
                        txtTotParcial.Text = objRecordSet.Fields("TotParcial").Value
                    Else
                        txtTotParcial.Text = String.Empty
                    End If
                    If chkTotTotal.Checked Then
                        txtTotTotal.Text = objRecordSet.Fields("TotTotal").Value
                    Else
                        txtTotTotal.Text = String.Empty
                    End If
                End If
                txtAxisX.Text = dtData.ToString

            End If

        End If
        ' Recordset and database are closed whether or not a row matched.
        objRecordSet.Close()
        objDataBase.Close()

        ' Refreshes the cursor readouts after the view moved, using the same conversions as
        ' OnValueChanged.
        XAxisTextBox.Text = System.DateTime.FromOADate(m_HorizontalAxisCursor.Value)
        YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString
        fblnCameFromScroll = False
    End Sub

    ''' <summary>
    ''' Copies the current X paging window into the pickers, labels, duration box and unit option
    ''' without building a new view. If the view is not a date-time paging view, pagingView is
    ''' Nothing and the first use raises; that and any other failure end silently in the Catch.
    ''' </summary>
    Private Sub UpdatePreviewChart()
        Try
            Dim pagingView As NDateTimeAxisPagingView = ((IIf(TypeOf chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView Is NDateTimeAxisPagingView, chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView, Nothing)))
            Dim originalBegin As Date = pagingView.Begin
            ' Both pickers of a pair get the same DateTime; the date picker shows its date part
            ' and the time picker its time of day, and the rebuild routines recombine them.
            dtpDataInicial.Value = pagingView.Begin
            dtpTimeInicial.Value = pagingView.Begin


            ' Length ticks give the window duration, e.g. a 2-hour view starting 10:00 puts 12:00
            ' in both final pickers.
            Dim ts As New TimeSpan(pagingView.Length.Ticks)
            dtpDataFinal.Value = pagingView.Begin + ts
            dtpTimeFinal.Value = pagingView.Begin + ts

            ' Whole days of the span count as hours in the duration box.
            MaskedTextBox1.Text = Format(Fix((dtpTimeFinal.Value - dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds, "00")
            ' The HH pattern is the 24-hour hour, so 14:05:00 shows as 14:05:00.
            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            Dim adifDate As TimeSpan = dtpTimeFinal.Value - dtpTimeInicial.Value

            'Dias
            If Math.Abs(adifDate.Days) > 0 Then
                ' Picks the largest non-zero unit of the span, e.g. 1 day 6 hours selects Days
                ' with 1 and 3 hours 20 minutes selects Hours with 3. When an option's state or an
                ' up-down value actually changes, its handler rebuilds the view through
                ' SubUpdateScalaTempoX, ending at the final picker time.
                optDias.Checked = True
                ' Clamped to the up-down's Maximum because assigning a larger Value to a
                ' NumericUpDown raises.
                nUDDias.Value = Math.Min(adifDate.Days, nUDDias.Maximum)
                'Horas
            ElseIf Math.Abs(adifDate.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = adifDate.Hours
                'Minutos
            ElseIf Math.Abs(adifDate.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = adifDate.Minutes
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the X paging window from the unit options: the window ends at the final date/time
    ''' and lasts the checked option's up-down value. It writes the resulting bounds back into the
    ''' pickers with fblnControlChart set, so the picker handlers do not start a second rebuild.
    ''' </summary>
    Private Sub SubUpdateScalaTempoX()
        Try

            ' Date comes from the date picker and time of day from the time picker of each pair;
            ' milliseconds are dropped.
            Dim dtFinal As New Date(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            Dim dtInicial As New Date(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)

            Dim adifDate As TimeSpan = dtFinal - dtInicial
            ' Nothing is built when the final time is not after the initial one, or before
            ' Initialize has set m_Chart.
            If adifDate.TotalSeconds <= 0 Or m_Chart Is Nothing Then Exit Sub

            Dim pagingView As NDateTimeAxisPagingView
            Dim endDate As TimeSpan

            'Minutos
            If optMinutos.Checked Then
                ' Example: final 10:00 with Minutos checked and 30 gives a view starting at 09:30
                ' and lasting 30 minutes. Days is used whenever neither Minutos nor Horas is
                ' checked.
                endDate = New TimeSpan(0, CInt(nUDMinutos.Value), 0)
                pagingView = New NDateTimeAxisPagingView(dtFinal - endDate, New NDateTimeSpan(CInt(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute))
                pagingView.Enabled = True
                'Horas
            ElseIf optHoras.Checked Then
                endDate = New TimeSpan(CInt(nUDHoras.Value), 0, 0)
                pagingView = New NDateTimeAxisPagingView(dtFinal - endDate, New NDateTimeSpan(CInt(Fix(nUDHoras.Value)), NDateTimeUnit.Hour))
                pagingView.Enabled = True
                'Dias
            Else
                endDate = New TimeSpan(CInt(nUDDias.Value), 0, 0, 0, 0)
                pagingView = New NDateTimeAxisPagingView(dtFinal - endDate, New NDateTimeSpan(CInt(Fix(nUDDias.Value)), NDateTimeUnit.Day))
                pagingView.Enabled = True
            End If

            ' Assigning a new view replaces any earlier view on the X axis, including one the user
            ' had scrolled.
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pagingView

            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            ' Adds an axis scroll tool only when none is installed, so repeated rebuilds do not
            ' stack tools.
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool())

            ' The pickers' own handlers build no view while they are written here.
            fblnControlChart = True
            ' Pickers are rewritten from the view itself; with the example above the initial pair
            ' becomes 09:30 and the final pair 10:00.
            Dim originalBegin As Date = pagingView.Begin
            dtpDataInicial.Value = pagingView.Begin
            dtpTimeInicial.Value = pagingView.Begin


            Dim ts As New TimeSpan(pagingView.Length.Ticks)
            dtpDataFinal.Value = pagingView.Begin + ts
            dtpTimeFinal.Value = pagingView.Begin + ts
            fblnControlChart = False

            ' Duration reads hours:minutes:seconds from the picker difference, e.g. a 90-minute
            ' window gives 01:30:00.
            MaskedTextBox1.Text = Format(Fix((dtpTimeFinal.Value - dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds, "00")

            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            chartControl.Refresh()
        Catch ex As Exception
            ' Cleared on failure as well, otherwise the picker handlers would stay disabled for
            ' the rest of the session.
            fblnControlChart = False
            MsgBox("Internal error!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the X window from the four pickers after the user edits one, starting at the initial
    ''' date/time. Its length uses only the largest non-zero unit of the difference, truncated, so
    ''' the window can be shorter than the picked span.
    ''' </summary>
    Private Sub SubUpdateScalaTempoXFromDateTimePicker()

        Try
            ' Skipped while code, rather than the user, is writing the pickers.
            If fblnControlChart Or fblnCameFromScroll Then Exit Sub

            Dim dtFinal As New Date(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            Dim dtInicial As New Date(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)

            Dim adifDate As TimeSpan = dtFinal - dtInicial

            ' A final time before the initial one is refused with a message, and equal times build
            ' nothing.
            If adifDate.TotalDays < 0 Then
                MsgBox("Data/hora final deve ser superior a data/hora inicial.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If adifDate.TotalSeconds = 0 Then Exit Sub

            Dim pagingView As NDateTimeAxisPagingView

            'Dias
            If adifDate.Days > 0 Then
                ' Example: 1 day 5 hours gives a 1-day window and 2 hours 45 minutes a 2-hour
                ' window, both starting at the initial pickers.
                pagingView = New NDateTimeAxisPagingView(dtInicial, New NDateTimeSpan(CInt(Fix(adifDate.Days)), NDateTimeUnit.Day))
                pagingView.Enabled = True
                'Horas
            ElseIf adifDate.Hours > 0 Then
                pagingView = New NDateTimeAxisPagingView(dtInicial, New NDateTimeSpan(CInt(Fix(adifDate.Hours)), NDateTimeUnit.Hour))
                pagingView.Enabled = True
                'Minutos
            ElseIf adifDate.Minutes > 0 Then
                pagingView = New NDateTimeAxisPagingView(dtInicial, New NDateTimeSpan(CInt(Fix(adifDate.Minutes)), NDateTimeUnit.Minute))
                pagingView.Enabled = True
            Else
                pagingView = New NDateTimeAxisPagingView(dtInicial, New NDateTimeSpan(Fix(adifDate.Seconds), NDateTimeUnit.Second))
                pagingView.Enabled = True
            End If


            ' A span under one minute, such as 45 seconds, gets a 45-second window.
            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView = pagingView
            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool())

            ' Duration text uses the full picked span, not the truncated window length: 02:45:00
            ' in the 2 hours 45 minutes example.
            MaskedTextBox1.Text = Format(Fix((dtFinal - dtInicial).TotalHours), "00") & ":" & Format((dtFinal - dtInicial).Minutes, "00") & ":" & Format((dtFinal - dtInicial).Seconds, "00")

            lblTimeInicial.Text = Format(Me.dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(Me.dtpTimeFinal.Value, "HH:mm:ss")


            ' Unit options follow the same largest-unit rule. When an option's state or up-down
            ' value changes, its handler rebuilds through SubUpdateScalaTempoX, which anchors the
            ' window at the final time, so 10:00 to 12:45 with Hours newly set to 2 ends up as
            ' 10:45 to 12:45.
            Dim adifDate2 As TimeSpan = dtFinal - dtInicial

            'Dias
            If Math.Abs(adifDate2.Days) > 0 Then
                optDias.Checked = True
                nUDDias.Value = Math.Min(adifDate2.Days, nUDDias.Maximum)
                'Horas
            ElseIf Math.Abs(adifDate2.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = adifDate2.Hours
                'Minutos
            ElseIf Math.Abs(adifDate2.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = adifDate2.Minutes
            End If

            chartControl.Refresh()
        Catch ex As Exception
            MsgBox("Internal error!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Docks all five vertical axes in the front-left zone, the zone the custom axes were created
    ''' in, then redraws; any failure shows a message.
    ''' </summary>
    Private Sub UpdateAxisAnchors()
        Try
            m_RedAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_GreenAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_BlueAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_GrayAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_BrownAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            chartControl.Refresh()
        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Syncs series visibility and the manual legend with the check boxes. The legend is cleared
    ''' and rebuilt on each call, so it lists only checked series, each with its line colour; an
    ''' unchecked series is hidden and its value box emptied.
    ''' </summary>
    Private Sub ShowSeriesChart()
        Try

            #Region "Verifica o dispositivo"
            Dim intTipoEquip As Integer
            Dim strTipoEquip As String
            intTipoEquip = 0
            strTipoEquip = ""
            Sub_GetIDandNomeEqui(intTipoEquip, strTipoEquip)
            #End Region

            'Legend
            Dim legend As NLegend = chartControl.Legends(0)
            ' Manual mode means the legend shows only the items added below, not entries generated
            ' from the series.
            legend.Visible = True
            legend.Mode = LegendMode.Manual
            legend.Data.Items.Clear()


            If chkEntrada.Checked Then
                NlineEntrada.Visible = True
                Dim itemEntrada As New NLegendItemCellData() With {.Text = "Entrada", .MarkShape = LegendMarkShape.Rectangle}
                itemEntrada.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                itemEntrada.MarkLineStyle.Color = Color.Red
                legend.Data.Items.Add(itemEntrada)
            Else
                NlineEntrada.Visible = False
                txtEntrada.Text = String.Empty
            End If

            If chkSaida.Checked Then
                Dim itemSaida As New NLegendItemCellData() With {.Text = "Saida", .MarkShape = LegendMarkShape.Rectangle}
                itemSaida.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                itemSaida.MarkLineStyle.Color = Color.Green
                legend.Data.Items.Add(itemSaida)
                NlineSaida.Visible = True
            Else
                NlineSaida.Visible = False
                txtSaida.Text = String.Empty
            End If

            If chkTemp.Checked Then
                Dim itemTemperatura As New NLegendItemCellData() With {.Text = "Temperatura", .MarkShape = LegendMarkShape.Rectangle}
                itemTemperatura.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                itemTemperatura.MarkLineStyle.Color = Color.Blue
                legend.Data.Items.Add(itemTemperatura)
                NlineTemperatura.Visible = True
            Else
                NlineTemperatura.Visible = False
                txtTemp.Text = String.Empty
            End If


            ' For other device types the two total series and their boxes are left as they were,
            ' and no legend items are added for them.
            If intTipoEquip = 40 Then
                If chkTotParcial.Checked Then
                    Dim itemTotParcial As New NLegendItemCellData() With {.Text = "Tot Parcial", .MarkShape = LegendMarkShape.Rectangle}
                    itemTotParcial.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                    itemTotParcial.MarkLineStyle.Color = Color.Gray
                    legend.Data.Items.Add(itemTotParcial)
                    NlineTotParcial.Visible = True
                Else
                    NlineTotParcial.Visible = False
                    txtTotParcial.Text = String.Empty
                End If
                If chkTotTotal.Checked Then
                    Dim itemTotTotal As New NLegendItemCellData() With {.Text = "Tot Total", .MarkShape = LegendMarkShape.Rectangle}
                    itemTotTotal.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
                    itemTotTotal.MarkLineStyle.Color = Color.Brown
                    legend.Data.Items.Add(itemTotTotal)
                    NlineTotTotal.Visible = True
                Else
                    NlineTotTotal.Visible = False
                    txtTotTotal.Text = String.Empty
                End If
            End If
            chartControl.Refresh()
        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Sets the live X window to end at the last loaded sample, with its length from the checked
    ''' unit option. A table with no rows, or no table, raises on the first row lookup and ends in
    ''' one of the Catch blocks with nothing changed.
    ''' </summary>
    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)
        'if we have a valid chart.
        If m_Chart IsNot Nothing Then
            Try

                ' Rows arrive in IndexTotal order, so the last row is the newest sample; e.g. a
                ' last row at 12:00 with Horas set to 2 gives 10:00 to 12:00.
                Dim timeFinal As Date = CDate(pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1)("Date_Time"))
                Dim timeInicial As Date = CDate(pDT_Inicial.Rows(0)("Date_Time"))
                Dim diftime As TimeSpan = timeFinal - timeInicial

                Dim endDate As TimeSpan
                Dim pagingView As NDateTimeAxisPagingView

                'Minutos
                If optMinutos.Checked Then
                    endDate = New TimeSpan(0, CInt(nUDMinutos.Value), 0)
                    pagingView = New NDateTimeAxisPagingView(timeFinal - endDate, New NDateTimeSpan(CInt(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute))
                    'Horas
                ElseIf optHoras.Checked Then
                    endDate = New TimeSpan(CInt(nUDHoras.Value), 0, 0)
                    pagingView = New NDateTimeAxisPagingView(timeFinal - endDate, New NDateTimeSpan(CInt(Fix(nUDHoras.Value)), NDateTimeUnit.Hour))
                    'Dias
                Else
                    endDate = New TimeSpan(CInt(nUDDias.Value), 0, 0, 0, 0)
                    pagingView = New NDateTimeAxisPagingView(timeFinal - endDate, New NDateTimeSpan(CInt(Fix(nUDDias.Value)), NDateTimeUnit.Day))
                End If

                pagingView.Enabled = True
                ' The new view replaces any window the user had scrolled to, so each live reload
                ' jumps back to the newest samples.
                m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pagingView

                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

                If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool())

                ' Without this, the first picker write would rebuild the view from the new initial
                ' time paired with the old final time.
                fblnControlChart = True

                lblTimeInicial.Text = Format(timeFinal - endDate, "HH:mm:ss")
                dtpTimeInicial.Value = timeFinal - endDate
                dtpDataInicial.Value = timeFinal - endDate

                Dim dtInicial As Date
                dtInicial = timeFinal - endDate
                lblTimeFinal.Text = Format(timeFinal, "HH:mm:ss")
                dtpTimeFinal.Value = timeFinal
                dtpDataFinal.Value = timeFinal


                ' dtInicial is the window start, so the duration shows the window length, 02:00:00
                ' in the 2-hour example.
                MaskedTextBox1.Text = Format(Fix((timeFinal - dtInicial).TotalHours), "00") & ":" & Format((timeFinal - dtInicial).Minutes, "00") & ":" & Format((timeFinal - dtInicial).Seconds, "00")

                fblnControlChart = False
                chartControl.Refresh()

            Catch ex As IndexOutOfRangeException
            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Appends one sample row to the history table and refreshes the display. Returns True once the
    ''' row is written and the display step has run, and False when an error jumped to Handle_Error.
    ''' Afterwards it acts on at most one pending show-form flag.
    ''' </summary>
    Public Function FunblnUpdateChartWUI101(ByVal pblnErrorLeitura As Boolean) As Boolean

        Dim intIndexAtual As Integer
        Dim intIndexTotal As Integer
        Dim intSequencia As Integer
        Dim strSQL As String
        Dim sngValue As Single

        ' Any runtime error from here on jumps to Handle_Error, which closes whatever DAO objects
        ' are open; the function then returns its default False.
        On Error GoTo Handle_Error
        intIndexAtual = 0
        intIndexTotal = 0
        intSequencia = 0
        strSQL = ""
        sngValue = 0

#Region "Verifica o dispositivo"
        Dim intTipoEquip As Integer
        Dim strTipoEquip As String
        intTipoEquip = 0
        strTipoEquip = ""
        Sub_GetIDandNomeEqui(intTipoEquip, strTipoEquip)
#End Region

        '--- Abre a tabela modbus
        Dim objRecordSet As DAO.Recordset
        Dim objDataBase As DAO.Database

        'Retrieve actual index 
        intIndexTotal = 0
        objDataBase = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        ' Reading in IndexTotal order and moving to the last record gives the newest row, whose
        ' counters are advanced by one for the new row. An empty table starts Sequencia, Index and
        ' IndexTotal at 1.
        strSQL = "SELECT * FROM " & strTipoEquip & "_grafico" & " ORDER BY IndexTotal ASC;"
        objRecordSet = objDataBase.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not objRecordSet.EOF Then
            objRecordSet.MoveLast()
            intIndexTotal = objRecordSet.Fields("IndexTotal").Value
            intIndexAtual = objRecordSet.Fields("Index").Value
            intSequencia = objRecordSet.Fields("Sequencia").Value
            intIndexAtual = intIndexAtual + 1
            intIndexTotal = intIndexTotal + 1
        Else
            intIndexTotal = 1
            intIndexAtual = 1
            intSequencia = 1
        End If

        ' Index wraps within a sequence: if the newest row had Index 32767 the next would be
        ' 32768, so Sequencia rises by one and Index restarts at 1, while IndexTotal keeps
        ' counting.
        If intIndexAtual = 32768 Then
            intSequencia = intSequencia + 1
            intIndexAtual = 1
        End If

        ' The new row is added through the dynaset that was just read and stays pending until
        ' Update commits it below.
        objRecordSet.AddNew()
        objRecordSet.Fields("Sequencia").Value = intSequencia
        objRecordSet.Fields("Index").Value = intIndexAtual
        objRecordSet.Fields("Varredura").Value = 1
        objRecordSet.Fields("Tipo_Grafico").Value = 1
        objRecordSet.Fields("IndexTotal").Value = intIndexTotal
        ' On a read error only Entrada, Saida and Temperatura are written, as zeros; the two total
        ' columns are not assigned.
        If pblnErrorLeitura Then
            objRecordSet.Fields("Entrada").Value = 0
            objRecordSet.Fields("Saida").Value = 0
            objRecordSet.Fields("Temperatura").Value = 0
        Else


            ' Each reading is looked up by mnemonic in the device's Modbus table in Trab.mdb,
            ' stored in the new row, and shown in its box only when its series is checked.
            strSQL = "Select * FROM [" & strTipoEquip & "_Modbus" & "]" & " WHERE Mnemonico = 'EAI1' ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            objRecordSet.Fields("Entrada").Value = sngValue
            If chkEntrada.Checked Then
                txtEntrada.Text = sngValue
            Else
                txtEntrada.Text = String.Empty
            End If
            strSQL = "SELECT * FROM [" & strTipoEquip & "_Modbus" & "]" & " WHERE Mnemonico = 'VOUT' ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            objRecordSet.Fields("Saida").Value = sngValue
            If chkSaida.Checked Then
                txtSaida.Text = sngValue
            Else
                txtSaida.Text = String.Empty
            End If
            strSQL = "SELECT * FROM [" & strTipoEquip & "_Modbus" & "]" & " WHERE Mnemonico = 'TAMB' ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            objRecordSet.Fields("Temperatura").Value = sngValue
            If chkTemp.Checked Then
                txtTemp.Text = sngValue
            Else
                txtTemp.Text = String.Empty
            End If

            If intTipoEquip = 40 Then
                strSQL = "SELECT * FROM [" & strTipoEquip & "_Modbus" & "]" & " WHERE Mnemonico = 'PARCL' ;"
                ' Each total arrives as two 16-bit words. A negative word is turned into its
                ' unsigned form by adding 65536, e.g. -2 becomes 65534.
                Dim ByteLow As Integer = CInt(MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico"))
                If ByteLow < 0 Then ByteLow = (&H10000 - (ByteLow * -1))
                strSQL = "SELECT * FROM [" & strTipoEquip & "_Modbus" & "]" & " WHERE Mnemonico = 'PARCH' ;"
                Dim ByteHigh As Integer = CInt(MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico"))
                If ByteHigh < 0 Then ByteHigh = (&H10000 - (ByteHigh * -1))
                Dim dblTotal As Double
                ' Bytes are ordered low word first, each word low byte first: 65534 contributes
                ' 254 then 255. A word above 65535 would make CByte raise and jump to
                ' Handle_Error.
                FunBln_Convert_4BytesToInt32(New Byte() {CByte(ByteLow Mod 256), CByte(ByteLow \ 256), CByte(ByteHigh Mod 256), CByte(ByteHigh \ 256)}, dblTotal)
                objRecordSet.Fields("TotParcial").Value = dblTotal
                If chkTotParcial.Checked Then
                    txtTotParcial.Text = dblTotal
                Else
                    txtTotParcial.Text = String.Empty
                End If

                strSQL = "SELECT * FROM [" & strTipoEquip & "_Modbus" & "]" & " WHERE Mnemonico = 'ACUML' ;"
                ByteLow = CInt(MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico"))
                If ByteLow < 0 Then ByteLow = (&H10000 - (ByteLow * -1))
                strSQL = "SELECT * FROM [" & strTipoEquip & "_Modbus" & "]" & " WHERE Mnemonico = 'ACUMH' ;"
                ByteHigh = CInt(MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico"))
                If ByteHigh < 0 Then ByteHigh = (&H10000 - (ByteHigh * -1))
                FunBln_Convert_4BytesToInt32(New Byte() {CByte(ByteLow Mod 256), CByte(ByteLow \ 256), CByte(ByteHigh Mod 256), CByte(ByteHigh \ 256)}, dblTotal)
                objRecordSet.Fields("TotTotal").Value = dblTotal
                If chkTotTotal.Checked Then
                    txtTotTotal.Text = dblTotal
                Else
                    txtTotTotal.Text = String.Empty
                End If
            End If
        End If

        ' Date_Time holds the sample time and date_Time_Text its default string form;
        ' ScrollBar_ValueChanged finds rows by that text.
        objRecordSet.Fields("Date_Time").Value = Date.Now
        objRecordSet.Fields("date_Time_Text").Value = Date.Now.ToString
        objRecordSet.Fields("Tipo_Equip").Value = intTipoEquip
        ' Commits the pending row; a failure here also goes to Handle_Error.
        objRecordSet.Update(DAO.UpdateCriteriaEnum.dbUpdateRegular)

        objRecordSet.Close()
        objDataBase.Close()

        ' In scroll-bar mode the chart is not reloaded, so the view stays where the user scrolled
        ' while rows keep being written.
        If InteractivityToolComboBox.SelectedIndex = 3 Then
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            chartControl.Refresh()
        Else
            ' Outside scroll-bar mode the X scroll bar is hidden and the current sequence is
            ' reloaded, so the view follows the newest row.
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
            'Update chart
            SubUpdateWUI101Chart(intSequencia)
        End If
        FunblnUpdateChartWUI101 = True

        ' Only the first raised flag in this order is handled: it is cleared, frmMain.tmrFormShow
        ' is started with an interval value distinct to that flag, and the function exits.
        If gblnShowFormGrafico Then
            gblnShowFormGrafico = False
            frmMain.tmrFormShow.Interval = 1
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If

        If gblnShowFormMonitoracao Then
            gblnShowFormMonitoracao = False
            frmMain.tmrFormShow.Interval = 2
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If

        If gblnShowfrmConfigWUI211 Then
            gblnShowfrmConfigWUI211 = False
            frmMain.tmrFormShow.Interval = 3
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If

        If gblnShowfrmTestComm Then
            gblnShowfrmTestComm = False
            frmMain.tmrFormShow.Interval = 4
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If

        If gblnShowfrmMonitoraAlarme Then
            gblnShowfrmMonitoraAlarme = False
            frmMain.tmrFormShow.Interval = 5
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If
        If gblnShowfrmWMP511 Then
            gblnShowfrmWMP511 = False
            frmMain.tmrFormShow.Interval = 6
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If
        If gblnShowfrmConfigWUC711 Then
            gblnShowfrmConfigWUC711 = False
            frmMain.tmrFormShow.Interval = 7
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If
        If gblnShowfrmWUC711_Dwl_Up Then
            gblnShowfrmWUC711_Dwl_Up = False
            frmMain.tmrFormShow.Interval = 8
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If
        If gblnShowfrmMonitoraAlarmeWUI101 Then
            gblnShowfrmMonitoraAlarmeWUI101 = False
            frmMain.tmrFormShow.Interval = 10
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If
        If gblnShowfrmConfigWUI101 Then
            gblnShowfrmConfigWUI101 = False
            frmMain.tmrFormShow.Interval = 11
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If
        If gblnShowfrmConfigWUC401 Then
            gblnShowfrmConfigWUC401 = False
            frmMain.tmrFormShow.Interval = 12
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If
        If gblnShowfrmConfigI200 Then
            gblnShowfrmConfigI200 = False
            frmMain.tmrFormShow.Interval = 17
            frmMain.tmrFormShow.Enabled = True
            Exit Function
        End If

        Exit Function
' Reached only through On Error; the return value stays False.
Handle_Error:
        SubFechaDAO(objRecordSet, objDataBase)
        Exit Function

    End Function

    ''' <summary>
    ''' Closes what an error left open; a pending new row is dropped with its recordset.
    ''' </summary>
    Private Sub SubFechaDAO(ByVal pobjRecordSet As DAO.Recordset, ByVal pobjDataBase As DAO.Database)
        ' Each close has its own Try, so a failure closing the recordset still lets the database
        ' close.
        Try
            If pobjRecordSet IsNot Nothing Then pobjRecordSet.Close()
        Catch ex As Exception
        End Try
        Try
            If pobjDataBase IsNot Nothing Then pobjDataBase.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Restores the chart menu and toolbar entries on frmMain and clears the history file path, so
    ''' cmdIniciar asks for a file again. It also closes frmHistorico when that form is open.
    ''' </summary>
    Private Sub frmWUI101_Chart_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, frmMain._tbToolBar_Grafico, Nothing, True, False)
        '
        '
        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty
        If MGE_CheckIsFormOpened("frmHistorico") Then
            frmHistorico.Close()
        End If

    End Sub

    ''' <summary>
    ''' Reloads one recorded sequence into the series for the live view. Order matters: data,
    ''' scales, axis bindings, the window (UpdateAxis reads the same table), series visibility, and
    ''' last ShowScale, which must follow the bindings because it rewrites their primary Y setting.
    ''' </summary>
    Public Sub SubUpdateWUI101Chart(ByVal pintSequence As Integer)

        '
        Try
#Region "Verifica o dispositivo"
            Dim intTipoEquip As Integer
            Dim strTipoEquip As String
            intTipoEquip = 0
            strTipoEquip = ""
            Sub_GetIDandNomeEqui(intTipoEquip, strTipoEquip)
#End Region
            '
            Dim objconn As System.Data.OleDb.OleDbConnection
            Dim objcmd As System.Data.OleDb.OleDbCommand
            Dim objDataAdapter As System.Data.OleDb.OleDbDataAdapter
            '
            objconn = New System.Data.OleDb.OleDbConnection
            objcmd = New System.Data.OleDb.OleDbCommand
            objDataAdapter = New System.Data.OleDb.OleDbDataAdapter
            '
            objconn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
            '
            objcmd.Connection = objconn
            ' Table name is the device name plus _Grafico; rows of the given sequence come back
            ' oldest first by IndexTotal.
            objcmd.CommandText = "Select * From " & strTipoEquip & "_Grafico WHERE Sequencia = " & pintSequence & " ORDER BY IndexTotal ASC ;"
            objDataAdapter.SelectCommand = objcmd
            '
            Dim DT_Inicial As New DataTable
            ' The data adapter opens and closes the connection itself during Fill.
            objDataAdapter.Fill(DT_Inicial)
            '
            'binds comand Valor
            NlineEntrada.Values.Clear()
            ' Each series is cleared before filling, so values and X positions stay paired row for
            ' row; X positions come from Date_Time.
            NlineEntrada.Values.FillFromDataTable(DT_Inicial, "Entrada")
            'binds comand Data/Hora
            NlineEntrada.XValues.Clear()
            NlineEntrada.XValues.FillFromDataTable(DT_Inicial, "Date_Time")

            NlineSaida.Values.Clear()
            NlineSaida.Values.FillFromDataTable(DT_Inicial, "Saida")
            NlineSaida.XValues.Clear()
            NlineSaida.XValues.FillFromDataTable(DT_Inicial, "Date_Time")

            NlineTemperatura.Values.Clear()
            NlineTemperatura.Values.FillFromDataTable(DT_Inicial, "Temperatura")
            NlineTemperatura.XValues.Clear()
            NlineTemperatura.XValues.FillFromDataTable(DT_Inicial, "Date_Time")

            ' For other device types the two total series keep whatever data they held before.
            If intTipoEquip = 40 Then
                NlineTotParcial.Values.Clear()
                NlineTotParcial.Values.FillFromDataTable(DT_Inicial, "TotParcial")
                NlineTotParcial.XValues.Clear()
                NlineTotParcial.XValues.FillFromDataTable(DT_Inicial, "Date_Time")

                NlineTotTotal.Values.Clear()
                NlineTotTotal.Values.FillFromDataTable(DT_Inicial, "TotTotal")
                NlineTotTotal.XValues.Clear()
                NlineTotTotal.XValues.FillFromDataTable(DT_Inicial, "Date_Time")
            End If

            ' Fresh linear configurators reset all five Y scales, with the #0.## label format.
            AjusteScalaEixos()

            ' A new date-time configurator replaces the X scale on every reload. Labels use a
            ' fixed day/month/year hour:minute:second pattern at 45 degrees, and the scale ends
            ' are not rounded out to ticks.
            Dim dateTimeConfigurator As New NDateTimeScaleConfigurator()
            dateTimeConfigurator.EnableUnitSensitiveFormatting = False
            dateTimeConfigurator.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")

            With dateTimeConfigurator
                .LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
                .LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, FontStyle.Bold)
                .RoundToTickMax = False
                .RoundToTickMin = False
            End With

            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = dateTimeConfigurator

            ' Markers and data labels, created visible by CreateLineSeries, are switched off; each
            ' series is then bound to its own axis only.
            MostrarMarcador_Valor(NlineEntrada, False, False)
            NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, True)

            MostrarMarcador_Valor(NlineSaida, False, False)
            NlineSaida.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineSaida.DisplayOnAxis(StandardAxis.SecondaryY, True)

            MostrarMarcador_Valor(NlineTemperatura, False, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, True)

            If intTipoEquip = 40 Then
                MostrarMarcador_Valor(NlineTotParcial, False, False)
                NlineTotParcial.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineTotParcial.DisplayOnAxis(StandardAxis.SecondaryY, False)
                NlineTotParcial.DisplayOnAxis(m_GrayAxis.AxisId, True)

                MostrarMarcador_Valor(NlineTotTotal, False, False)
                NlineTotTotal.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineTotTotal.DisplayOnAxis(StandardAxis.SecondaryY, False)
                NlineTotTotal.DisplayOnAxis(m_BrownAxis.AxisId, True)
            End If



            ' Passes the table just loaded, so the window ends at its newest row.
            UpdateAxis(DT_Inicial)

            ShowSeriesChart()

            ' Runs after the bindings above because showing or hiding the extra scales rewrites
            ' the primary Y binding of each non-red series.
            ShowScale(chkShowScale.Checked)
            chartControl.Refresh()

            objconn.Dispose()
            objcmd.Dispose()
            objDataAdapter.Dispose()
            DT_Inicial.Dispose()

        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try


    End Sub

    ''' <summary>
    ''' Shows or hides the four extra Y scales. When hidden, Saida, Temperatura and both totals are
    ''' also placed on the primary Y axis; when shown, that binding is removed and each keeps only
    ''' its own axis. All four series are changed whatever the device type.
    ''' </summary>
    Public Sub ShowScale(ByVal pblnShow As Boolean)
        Try
            m_GreenAxis.Visible = pblnShow
            m_BlueAxis.Visible = pblnShow
            m_GrayAxis.Visible = pblnShow
            m_BrownAxis.Visible = pblnShow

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
    ''' Loads the sequence chosen for history viewing and opens a scrollable X window over its whole
    ''' time range. Unlike SubUpdateWUI101Chart, it fills all five series whatever the device type
    ''' and sizes the window from the data rather than from the unit options.
    ''' </summary>
    Public Sub SubHistoricoWUI101Chart()

        Try
#Region "Verifica o dispositivo"
            Dim intTipoEquip As Integer
            Dim strTipoEquip As String
            intTipoEquip = 0
            strTipoEquip = ""
            Sub_GetIDandNomeEqui(intTipoEquip, strTipoEquip)
#End Region
            ' Held for the whole load so the picker writes below trigger no rebuild.
            fblnControlChart = True

            '
            '
            Dim objconn As System.Data.OleDb.OleDbConnection
            Dim objcmd As System.Data.OleDb.OleDbCommand
            Dim objDataAdapter As System.Data.OleDb.OleDbDataAdapter
            '
            objconn = New System.Data.OleDb.OleDbConnection
            objcmd = New System.Data.OleDb.OleDbCommand
            objDataAdapter = New System.Data.OleDb.OleDbDataAdapter
            '
            objconn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
            '
            objcmd.Connection = objconn
            ' The sequence comes from the shared gstructDadosTrend.sintHistoricoSequencia rather
            ' than from a parameter.
            objcmd.CommandText = "Select * From " & strTipoEquip & "_Grafico " & " Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " ORDER BY IndexTotal ASC  ;"
            objDataAdapter.SelectCommand = objcmd
            '
            Dim DT_Inicial As New DataTable
            ' With no rows, the series are emptied below and the Rows(Count - 1) lookup then
            ' raises IndexOutOfRangeException, which the first Catch handles by clearing
            ' fblnControlChart without any message.
            objDataAdapter.Fill(DT_Inicial)
            '
            'binds comand Valor1
            NlineEntrada.Values.Clear()
            NlineEntrada.Values.FillFromDataTable(DT_Inicial, "Entrada")

            'binds comand Data/Hora
            NlineEntrada.XValues.Clear()
            NlineEntrada.XValues.FillFromDataTable(DT_Inicial, "Date_Time")

            NlineSaida.Values.Clear()
            NlineSaida.Values.FillFromDataTable(DT_Inicial, "Saida")
            NlineSaida.XValues.Clear()
            NlineSaida.XValues.FillFromDataTable(DT_Inicial, "Date_Time")

            NlineTemperatura.Values.Clear()
            NlineTemperatura.Values.FillFromDataTable(DT_Inicial, "Temperatura")
            NlineTemperatura.XValues.Clear()
            NlineTemperatura.XValues.FillFromDataTable(DT_Inicial, "Date_Time")

            NlineTotParcial.Values.Clear()
            NlineTotParcial.Values.FillFromDataTable(DT_Inicial, "TotParcial")
            NlineTotParcial.XValues.Clear()
            NlineTotParcial.XValues.FillFromDataTable(DT_Inicial, "Date_Time")

            NlineTotTotal.Values.Clear()
            NlineTotTotal.Values.FillFromDataTable(DT_Inicial, "TotTotal")
            NlineTotTotal.XValues.Clear()
            NlineTotTotal.XValues.FillFromDataTable(DT_Inicial, "Date_Time")

            AjusteScalaEixos()

            ' Same X scale as the live view, except that rounding of the scale ends to ticks is
            ' left at the configurator's default.
            Dim dateTimeConfigurator As New NDateTimeScaleConfigurator()
            dateTimeConfigurator.EnableUnitSensitiveFormatting = False
            dateTimeConfigurator.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            With dateTimeConfigurator
                .LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
                .LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, FontStyle.Bold)
            End With
            Me.m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = dateTimeConfigurator

            MostrarMarcador_Valor(NlineEntrada, False, False)
            NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, True)

            MostrarMarcador_Valor(NlineSaida, False, False)
            NlineSaida.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineSaida.DisplayOnAxis(StandardAxis.SecondaryY, True)

            MostrarMarcador_Valor(NlineTemperatura, False, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, True)

            MostrarMarcador_Valor(NlineTotParcial, False, False)
            NlineTotParcial.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTotParcial.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineTotParcial.DisplayOnAxis(m_GrayAxis.AxisId, True)

            MostrarMarcador_Valor(NlineTotTotal, False, False)
            NlineTotTotal.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTotTotal.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineTotTotal.DisplayOnAxis(m_BrownAxis.AxisId, True)

            If m_Chart Is Nothing Then Exit Sub
            'Ajusta o scalobar 

            Dim timeFinal As Date = CDate(DT_Inicial.Rows(DT_Inicial.Rows.Count - 1)("Date_Time"))
            Dim timeInicial As Date = CDate(DT_Inicial.Rows(0)("Date_Time"))
            Dim diftime As TimeSpan = timeFinal - timeInicial

            Dim endDate As TimeSpan
            Dim pagingView As NDateTimeAxisPagingView

            'Dias
            If diftime.Days > 0 Then
                ' The window starts at the first sample and covers the span rounded up to whole
                ' units of its largest non-zero part; SmallChange is about a twentieth of it.
                ' Examples: 2 days 3 hours gives 3 days with 2-hour steps, 5 hours 10 minutes
                ' gives 6 hours with 15-minute steps, and 7 minutes 30 seconds gives 8 minutes
                ' with 21-second steps.
                endDate = New TimeSpan(0, diftime.Days, 0)
                pagingView = New NDateTimeAxisPagingView(timeInicial, New NDateTimeSpan(CInt(Math.Ceiling(diftime.TotalDays)), NDateTimeUnit.Day))
                pagingView.SmallChange = New NDateTimeSpan(diftime.Days * 24 \ 20, NDateTimeUnit.Hour)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True
                'Horas
            ElseIf diftime.Hours > 0 Then
                endDate = New TimeSpan(0, diftime.Hours, 0)
                pagingView = New NDateTimeAxisPagingView(timeInicial, New NDateTimeSpan(CInt(Math.Ceiling(diftime.TotalHours)), NDateTimeUnit.Hour))
                pagingView.SmallChange = New NDateTimeSpan(diftime.Hours * 60 \ 20, NDateTimeUnit.Minute)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True
                'Minutos
            ElseIf diftime.Minutes > 0 Then
                endDate = New TimeSpan(0, diftime.Minutes, 0)
                pagingView = New NDateTimeAxisPagingView(timeInicial, New NDateTimeSpan(CInt(Math.Ceiling(diftime.TotalMinutes)), NDateTimeUnit.Minute))
                pagingView.SmallChange = New NDateTimeSpan(diftime.Minutes * 60 \ 20, NDateTimeUnit.Second)
                pagingView.Enabled = True
                pagingView.AutoSmallChange = True
            End If

            ' With a span under one minute no branch above runs, and the axis receives Nothing as
            ' its paging view.
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pagingView
            ' Scroll bar and reset button are shown here whatever tool is active; choosing any
            ' tool other than Scroll Bar hides them again.
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool())

            lblTimeInicial.Text = Format(timeInicial, "HH:mm:ss")
            dtpTimeInicial.Value = timeInicial
            dtpDataInicial.Value = timeInicial

            Dim dtInicial As Date
            ' timeFinal minus the full span is timeInicial, so the duration box shows the whole
            ' recorded span, e.g. 26:05:00 for 1 day 2 hours 5 minutes.
            dtInicial = timeFinal - diftime
            lblTimeFinal.Text = Format(timeFinal, "HH:mm:ss")
            dtpTimeFinal.Value = timeFinal
            dtpDataFinal.Value = timeFinal

            MaskedTextBox1.Text = Format(Fix((timeFinal - dtInicial).TotalHours), "00") & ":" & Format((timeFinal - dtInicial).Minutes, "00") & ":" & Format((timeFinal - dtInicial).Seconds, "00")

            ShowSeriesChart()
            chartControl.Refresh()


            objconn.Dispose()
            objcmd.Dispose()
            objDataAdapter.Dispose()
            DT_Inicial.Dispose()
            ' Cleared here on success and in both Catch blocks, so the picker handlers work again
            ' after a load.
            fblnControlChart = False
            ' Adds the date_Time_Text column to history files that lack it, since
            ' ScrollBar_ValueChanged looks rows up by that text.
            Call Sub_CheckFieldDate_Time_Text()

            ' FindMaxValue and FindMinValue give positions, and Item turns them into the Entrada
            ' extremes that ResetAxesButton uses.
            fdbdMaxValueXS = NlineEntrada.Values.Item(NlineEntrada.Values.FindMaxValue)
            fdbdMinValueXS = NlineEntrada.Values.Item(NlineEntrada.Values.FindMinValue)

        Catch ex As System.IndexOutOfRangeException
            fblnControlChart = False
        Catch ex As Exception
            fblnControlChart = False
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Replaces the five Y scale configurators with new ones in each axis colour. Labels use #0.##,
    ''' so 3.14159 shows as 3.14 and 5 as 5; only red draws grid lines.
    ''' </summary>
    Private Sub AjusteScalaEixos()
        'Configura o eixo 1= line 1 = Level
        Dim linearRedConfigurator As New NLinearScaleConfigurator()
        m_RedAxis.ScaleConfigurator = linearRedConfigurator
        ' Configure the scale colors, gradations and grid.
        linearRedConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        linearRedConfigurator.RulerStyle.BorderStyle.Color = Color.Red
        linearRedConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Red
        linearRedConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Red
        linearRedConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Floor}
        linearRedConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        linearRedConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        ' Escala da linha 2 = Flow
        Dim linearGreenConfigurator As New NLinearScaleConfigurator()
        m_GreenAxis.ScaleConfigurator = linearGreenConfigurator
        linearGreenConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        linearGreenConfigurator.RulerStyle.BorderStyle.Color = Color.Green
        linearGreenConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Green
        linearGreenConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Green
        linearGreenConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        linearGreenConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        '' Escala da linha 3 = Temp
        Dim linearBlueConfigurator As New NLinearScaleConfigurator()
        m_BlueAxis.ScaleConfigurator = linearBlueConfigurator
        linearBlueConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        linearBlueConfigurator.RulerStyle.BorderStyle.Color = Color.Blue
        linearBlueConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        linearBlueConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        linearBlueConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        linearBlueConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        ' Escala da linha 4 = TotalParcial
        Dim linearGrayConfigurator As New NLinearScaleConfigurator()
        m_GrayAxis.ScaleConfigurator = linearGrayConfigurator
        linearGrayConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGray)
        linearGrayConfigurator.RulerStyle.BorderStyle.Color = Color.Gray
        linearGrayConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Gray
        linearGrayConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Gray
        linearGrayConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGray)
        linearGrayConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' Escala da linha 5 = TotalTotal
        Dim linearBrownConfigurator As New NLinearScaleConfigurator()
        m_BrownAxis.ScaleConfigurator = linearBrownConfigurator
        linearBrownConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.Brown)
        linearBrownConfigurator.RulerStyle.BorderStyle.Color = Color.Brown
        linearBrownConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Brown
        linearBrownConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Brown
        linearBrownConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Brown)
        linearBrownConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

    End Sub

    ''' <summary>
    ''' Acts only when m_DateTimeScale is set: turns on unit-sensitive formatting and lets the scale
    ''' choose its step from seconds, minutes, hours or days, listed in ascending order.
    ''' </summary>
    Private Sub UpdateDateTimeScale()
        If m_DateTimeScale IsNot Nothing Then
            Dim unitNames As New ArrayList(New NDateTimeUnit() {NDateTimeUnit.Second, NDateTimeUnit.Minute, NDateTimeUnit.Hour, NDateTimeUnit.Day})
            Dim units(unitNames.Count - 1) As NDateTimeUnit

            ' Copies the ArrayList into a typed array; an element whose cast fails stays at the
            ' enum's default value.
            For i As Integer = 0 To units.Length - 1
                Try
                    units(i) = DirectCast(unitNames(i), NDateTimeUnit)
                Catch ex As Exception
                End Try
            Next i

            ' Configure the unit sensitive formatting
            m_DateTimeScale.EnableUnitSensitiveFormatting = True
            m_DateTimeScale.AutoDateTimeUnits = units

            m_Chart.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Adds a styled line series to m_Chart, which must already be set. UseXValues makes points sit
    ''' at their XValues, which the loaders fill from Date_Time, instead of at their index. Markers
    ''' and value labels start visible; the loaders hide both through MostrarMarcador_Valor.
    ''' </summary>
    Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As NLineSeries
        ' Create a line series.
        Dim line As NLineSeries = m_Chart.Series.Add(SeriesType.Line)

        ' When referencing numeric values, we need to make
        ' sure that every series provides its own XValues.
        line.UseXValues = True

        ' Configure the border style.
        line.BorderStyle.Color = darkColor

        ' Configure the series data label style.
        line.DataLabelStyle.Format = "<value> <label>"
        ' Data labels show value and label text without a backplane and with a zero-width arrow
        ' line.
        line.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
        line.DataLabelStyle.ArrowStrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
        line.DataLabelStyle.ArrowLength = New NLength(2.5F, NRelativeUnit.ParentPercentage)
        line.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8)
        line.DataLabelStyle.Visible = True

        'Inflate the series margins to make sure that the areas close to the bounds of the area do not touch the element boundaries.
        line.InflateMargins = True

        'Configure the associated marker style.
        line.MarkerStyle.Visible = True
        line.MarkerStyle.BorderStyle.Color = darkColor
        line.MarkerStyle.FillStyle = New NColorFillStyle(darkColor)
        line.MarkerStyle.PointShape = PointShape.Cylinder
        line.MarkerStyle.Width = New NLength(2, NRelativeUnit.ParentPercentage)
        line.MarkerStyle.Height = New NLength(2, NRelativeUnit.ParentPercentage)

        ' Return the created line series.
        Return line

    End Function

    ''' <summary>
    ''' Sets marker and value label visibility on one series. Declared as a Function with no return
    ''' type or value, it returns Nothing, which every caller in this class ignores.
    ''' </summary>
    Private Function MostrarMarcador_Valor(ByVal line As NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)

        'Marcador
        line.MarkerStyle.Visible = pblnMarcador

        'valores dos pontos
        line.DataLabelStyle.Visible = pblnValor

    End Function

#End Region 'Funções e Rotinas

#Region "Sub Menu"

    ''' <summary>
    ''' Starts logging. The 1 bit of gintOnLineStatus must be set and a history file path chosen;
    ''' IsNothing is tested before Length because Length on Nothing would raise. Starting sets the 4
    ''' bit, e.g. status 1 becomes 5, and Iniciar and Historico stay disabled until cmdParar_Click.
    ''' </summary>
    Private Sub cmdIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click
        '
        'Necessário estar online
        If (gintOnLineStatus And 1) = 0 Then
            ' The message text is picked by adding gintLanguage to a base index in GetStrings.
            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        'exige a escolha do arquivo onde ficaram os dados
        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & Chr(10) & Chr(13) & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & Chr(10) & Chr(13) & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        '
        cmdIniciar.Enabled = False
        cmdHistorico.Enabled = False
        cmdParar.Enabled = True
        gintOnLineStatus = gintOnLineStatus Or 4
    End Sub

    ''' <summary>
    ''' Acts only after a start, while Iniciar is disabled; clears the 4 bit and keeps the others,
    ''' e.g. 5 becomes 1.
    ''' </summary>
    Private Sub cmdParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParar.Click
        '

        If cmdIniciar.Enabled = False Then
            cmdIniciar.Enabled = True
            cmdHistorico.Enabled = True
            cmdParar.Enabled = False
            gintOnLineStatus = (gintOnLineStatus And Not 4) 'desmarca a bit
        End If
    End Sub

    Private Sub cmdHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click
#Region "Verifica o dispositivo"
        Dim intTipoEquip As Integer
        Dim strTipoEquip As String
        intTipoEquip = 0
        strTipoEquip = ""
        Sub_GetIDandNomeEqui(intTipoEquip, strTipoEquip)
#End Region
        frmHistorico.Show()
    End Sub

    ''' <summary>
    ''' Each picker handler rebuilds the window first and then stores the picker value; the rebuild
    ''' does not read these fields, so the order does not change the result.
    ''' </summary>
    Private Sub dtpDataInicial_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDataInicial.ValueChanged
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

    Private Sub dtpTimeInicial_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeInicial.ValueChanged
        SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeInicial = dtpTimeInicial.Value
        '
    End Sub

#End Region 'Sub Menu



    ''' <summary>
    ''' Handler for both m_ cursors: shows the X cursor as a date converted from its OLE Automation
    ''' value and the Y cursor rounded to three decimals, e.g. 12.34567 becomes 12.346.
    ''' </summary>
    Private Sub OnValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        XAxisTextBox.Text = System.DateTime.FromOADate(m_HorizontalAxisCursor.Value)
        YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString
    End Sub

#Region "Form"


    ''' <summary>
    ''' Sets all four pickers to the current time with fblnControlChart raised, so no paging view is
    ''' built from them. It then fills the combo boxes and cursors and shows the total controls only
    ''' for device type 40.
    ''' </summary>
    Private Sub frmWUI101_Chart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '
        'Inicializa o controlador do verento (Para evitar o repique do evento)
        fblnControlChart = True

        '
        dtpDataInicial.Value = Now
        '
        dtpTimeFinal.Value = Now
        '
        dtpDataFinal.Value = Now
        '
        dtpTimeInicial.Value = Now
        '
        dtDataInicial = dtpDataInicial.Value
        dtTimeInicial = dtpTimeInicial.Value
        dtDataFinal = dtpDataFinal.Value
        dtTimeFinal = dtpTimeFinal.Value

        '
        Sub_LoadControls()

#Region "Verifica o dispositivo"
        Dim intTipoEquip As Integer
        Dim strTipoEquip As String
        intTipoEquip = 0
        strTipoEquip = ""
        Sub_GetIDandNomeEqui(intTipoEquip, strTipoEquip)

        If intTipoEquip = 40 Then
            chkTotTotal.Visible = True
            txtTotTotal.Visible = True
            chkTotParcial.Visible = True
            txtTotParcial.Visible = True
        End If
#End Region

        fblnControlChart = False
        Me.Text = "Trend " & gstrEquip

    End Sub

    ''' <summary>
    ''' Adds a 255-character Date_Time_Text column to the device's chart table when it is missing,
    ''' and back-fills every row from its Date_Time value so text lookups also work on older rows.
    ''' Files that already have the column are left untouched; on failure the wait cursor is
    ''' cleared, the DAO objects are closed and the error is shown.
    ''' </summary>
    Private Sub Sub_CheckFieldDate_Time_Text()
        Dim objDataBase As DAO.Database = Nothing
        Dim Rec As DAO.Recordset = Nothing
        Try

            Application.UseWaitCursor = True

            #Region "Verifica o dispositivo"
            Dim intTipoEquip As Integer
            Dim strTipoEquip As String
            intTipoEquip = 0
            strTipoEquip = ""
            Sub_GetIDandNomeEqui(intTipoEquip, strTipoEquip)
            #End Region

            objDataBase = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

            If Not MOD_FunBool_CampoExistente(objDataBase, strTipoEquip & "_Grafico", "Date_Time_Text") Then

                Dim strSQL As String


                Mod_SubAdicionaCampo(objDataBase, strTipoEquip & "_Grafico", "Date_Time_Text", DAO.DataTypeEnum.dbText, 255, False, False, False)


                ' The back-fill covers all rows of the table, across every sequence.
                strSQL = "SELECT * FROM " & strTipoEquip & "_Grafico ORDER BY IndexTotal ASC;"
                Rec = objDataBase.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If Not Rec.EOF Then
                    Do While Not Rec.EOF
                        Rec.Edit()
                        ' Each row is edited and updated on its own, copying Date_Time into the
                        ' new text column.
                        Rec.Fields("Date_Time_Text").Value = Rec.Fields("Date_Time").Value
                        Rec.Update(DAO.UpdateCriteriaEnum.dbUpdateRegular)
                        Rec.MoveNext()
                    Loop
                    Rec.MoveLast()
                End If

                Rec.Close()


            End If
            objDataBase.Close()
            Application.UseWaitCursor = False
        Catch ex As Exception
            Application.UseWaitCursor = False
            SubFechaDAO(Rec, objDataBase)
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try

    End Sub

    ''' <summary>
    ''' Fills the combo boxes, creates the two m_ cursors and selects default items. Selecting items
    ''' raises their handlers, so order matters: the cursors exist before any selection, and
    ''' CursorPen is set before InteractivityToolComboBox so that primaryXAxis and primaryYAxis are
    ''' assigned before the tool handler clears their cursors.
    ''' </summary>
    Private Sub Sub_LoadControls()
        '
        ' Rotina de carga dos controles no form.
        '
        'Acrecenta os dados nos controles
        CursorPen.Items.Add("Entrada")
        CursorPen.Items.Add("Saída")
        CursorPen.Items.Add("Temperatura")

        ' Several methods test SelectedIndex 3 for Scroll Bar, so this item order is part of the
        ' logic.
        InteractivityToolComboBox.Items.Add("None")
        InteractivityToolComboBox.Items.Add("Data Zoom")
        InteractivityToolComboBox.Items.Add("Data Cursor")
        InteractivityToolComboBox.Items.Add("Scroll Bar")
        InteractivityToolComboBox.Items.Add("Zoom")
        InteractivityToolComboBox.Items.Add("Offset")

        ' SelectedIndex is assigned directly to the snap mode properties, so these items must stay
        ' in the same order as the snap mode values.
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

        m_HorizontalAxisCursor = New NAxisCursor()
        m_HorizontalAxisCursor.BeginEndAxis = StandardAxis.PrimaryY
        AddHandler m_HorizontalAxisCursor.ValueChanged, AddressOf OnValueChanged
        m_VerticalAxisCursor = New NAxisCursor()
        m_VerticalAxisCursor.BeginEndAxis = StandardAxis.PrimaryX
        AddHandler m_VerticalAxisCursor.ValueChanged, AddressOf OnValueChanged

        MouseMoveCheckBox.Checked = True
        CursorPen.SelectedIndex = 0
        InteractivityToolComboBox.SelectedIndex = 0
        HorizontalAxisSnapModeComboBox.SelectedIndex = 0
        VerticalAxisSnapModeComboBox.SelectedIndex = 0

        Dim chart As NChart = chartControl.Charts(0)

        'set the selected chart
        chartControl.Controller.Selection.Clear()
        ' Leaves the single chart as the controller's only selection, the chart the interactivity
        ' tools act on.
        chartControl.Controller.Selection.Add(chart)

    End Sub

    ''' <summary>
    ''' Moves the two m_ cursors onto the primary X axis and the Y axis of the pen chosen in
    ''' CursorPen, applies the snap modes and mouse sync flags, and replaces the chart's range
    ''' selection.
    ''' </summary>
    Private Sub UpdateCursorFromControls()

        'update the cursor
        Try
            m_HorizontalAxisCursor.AxisValueSnapMode = HorizontalAxisSnapModeComboBox.SelectedIndex
            m_VerticalAxisCursor.AxisValueSnapMode = VerticalAxisSnapModeComboBox.SelectedIndex
            ' Removes the vertical cursor from the previous Y axis before a different Y axis may
            ' take it.
            If primaryYAxis IsNot Nothing Then primaryYAxis.Cursors.Clear()

            ' The index picks the Y axis: 0 red, 1 green, 2 blue, 3 gray, 4 brown. Any other
            ' index, such as -1 before a selection, adds no cursors.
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
                    primaryYAxis = m_Chart.Axis(m_GrayAxis.AxisId)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 4
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(m_BrownAxis.AxisId)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
            End Select

            ' Sync flags are rebuilt from None and combined with Or, e.g. Down and Move checked
            ' give Down Or Move.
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

            Dim cartesianChart As NCartesianChart = chartControl.Charts(0)
            'Cleare the range selection.
            cartesianChart.RangeSelections.Clear()
            ' One range selection on the primary axes is kept, replaced on every call with the
            ' current snap modes.
            Dim selection As NRangeSelection = New NRangeSelection()
            selection.HorizontalAxisId = StandardAxis.PrimaryX
            selection.VerticalAxisId = StandardAxis.PrimaryY
            selection.HorizontalAxisValueSnapMode = HorizontalAxisSnapModeComboBox.SelectedIndex
            selection.VerticalAxisValueSnapMode = VerticalAxisSnapModeComboBox.SelectedIndex
            cartesianChart.RangeSelections.Add(selection)
        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Runs when any of the three options changes. It enables the up-down box of whichever option
    ''' is now checked and disables the others.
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

        ' Every change of checked state among the three options reaches here, so switching from
        ' one option to another can rebuild the window twice.
        SubUpdateScalaTempoX()
    End Sub

    ''' <summary>
    ''' Minute and hour changes rebuild the window at once.
    ''' </summary>
    Private Sub nUDMinutos_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDMinutos.ValueChanged
        SubUpdateScalaTempoX()
    End Sub

    Private Sub nUDHoras_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDHoras.ValueChanged
        SubUpdateScalaTempoX()
    End Sub

    ''' <summary>
    ''' Ignored while logging, that is while Iniciar is disabled.
    ''' </summary>
    Private Sub chkShowScale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowScale.CheckedChanged
        If cmdIniciar.Enabled = False Then Exit Sub

        '
        ShowScale(chkShowScale.Checked)

        chartControl.Refresh()

    End Sub

    ''' <summary>
    ''' Outside logging, enables paging on both primary axes and redraws.
    ''' </summary>
    Private Sub chkScroll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If cmdIniciar.Enabled = False Then Exit Sub

        m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True
        m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True

        chartControl.Refresh()

    End Sub

#End Region 'Form

#Region "Controles e Menu"

    ''' <summary>
    ''' Affects only the two cursors created at declaration, not the m_ cursors placed on the axes.
    ''' </summary>
    Private Sub chartControl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartControl.MouseDown

        vertAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks
        horzAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks

    End Sub

    ''' <summary>
    ''' Installs the chosen interactivity tool as the only tool. Every branch except Data Cursor
    ''' removes the cursors from primaryXAxis and primaryYAxis, and Data Cursor adds the m_ cursors
    ''' to them.
    ''' </summary>
    Private Sub InteractivityToolComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InteractivityToolComboBox.SelectedIndexChanged

        Try

            Dim tool As Nevron.Chart.WinForm.NTool = Nothing
            Select Case InteractivityToolComboBox.SelectedIndex
                Case 0 'None
                    ' None still installs a fresh axis scroll tool.
                    tool = New NAxisScrollTool
                    'Deleting the cursor from axes
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                Case 1 'Data Zoom
                    Dim ScrollTool As New NAxisScrollTool
                    chartControl.Controller.Tools.Add(ScrollTool)

                    Dim chart As NChart = chartControl.Charts(0)

                    '
                    tool = m_DataZoomTool

                    'Deleting the cursor from axes
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                Case 2 'Data Cursor
                    tool = m_DataCursorTool
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                ' While logging, choosing Scroll Bar warns that the chart stops refreshing;
                ' FunblnUpdateChartWUI101 keeps writing rows but skips the reload while this index
                ' is selected.
                Case 3 'Scroll Bar for both axes.

                    If (gintOnLineStatus And 4) = 4 Then
                        MsgBox("Esta função faz parar a atualização no gráfico, porem ainda continua em estado de logging!", MsgBoxStyle.Exclamation)
                    End If

                    tool = New NAxisScrollTool()
                    'Deleting the cursor from axes
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    ' The scroll bar and reset button are shown only when Iniciar is enabled, that
                    ' is when not logging.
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

                Case 4 'Zoom both axes
                    tool = New NZoomTool()
                    'Deleting the cursor from axes
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                Case 5 'Offset both axes.
                    tool = New NOffsetTool()
                    'Deleting the cursor from axes
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
            End Select

            ' Any tool other than Scroll Bar hides the X scroll bar and its reset button.
            If InteractivityToolComboBox.SelectedIndex <> 3 Then
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
            End If

            ' Clearing first leaves exactly one tool, so a scroll tool added earlier by a rebuild
            ' routine is dropped unless the chosen tool is itself one.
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
    ''' Reloads the history, removes the cursors, turns off vertical paging and sets the primary Y
    ''' range to the Entrada minimum and maximum from that load.
    ''' </summary>
    Private Sub ResetAxesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetAxesButton.Click
        Application.UseWaitCursor = True
        'recarrega os dados
        SubHistoricoWUI101Chart()

        Dim axis1 As NAxis = chartControl.Charts(0).Axis(StandardAxis.PrimaryY)

        'Deleting the cursor from axes
        primaryXAxis.Cursors.Clear()
        primaryYAxis.Cursors.Clear()

        'Desliga o paging vertical
        chartControl.Charts(0).Axis(StandardAxis.PrimaryY).PagingView.Enabled = False

        ' Equal extremes get a 10-unit range, e.g. 5 and 5 become 5 to 15.
        If fdbdMinValueXS = fdbdMaxValueXS Then fdbdMaxValueXS = fdbdMinValueXS + 10

        'Configure the axes view
        axis1.View = New NRangeAxisView(New NRange1DD(fdbdMinValueXS, fdbdMaxValueXS), True, True)
        chartControl.Refresh()
        Application.UseWaitCursor = False
    End Sub


    Private Sub chartControl_PaddingChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chartControl.PaddingChanged

    End Sub

    ''' <summary>
    ''' Exports the chart as a 500 by 400 JPEG at screen resolution to the chosen file and also
    ''' copies it to the clipboard as JPEG; any failure shows one message.
    ''' </summary>
    Private Sub cmdSaveChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveChart.Click
        Using SaveFileDialog1 As New SaveFileDialog
            Try
                SaveFileDialog1.InitialDirectory = gstrAppPath & "Working"
                SaveFileDialog1.Filter = "(*.jpg)|*.jpg"
                SaveFileDialog1.Title = "Salvar gráfico."
                If SaveFileDialog1.ShowDialog(Me) = DialogResult.OK Then
                    Dim FileName As String = SaveFileDialog1.FileName
                    '_______________________________________________________
                    'Salva em disco
                    chartControl.ImageExporter.SaveToFile(FileName, New NSize(500, 400), NResolution.ScreenResolution, New NJpegImageFormat)
                    'Salva no clipboard em formato de gráfico
                    chartControl.ImageExporter.CopyToClipboard(New NJpegImageFormat)
                    '_______________________________________________________
                End If
            Catch ex As Exception
                MsgBox("Não foi possível salvar a figura.", MsgBoxStyle.Exclamation)
            End Try
        End Using

    End Sub

    ''' <summary>
    ''' Changing the day count alone triggers no rebuild; the value is read the next time
    ''' SubUpdateScalaTempoX or UpdateAxis runs.
    ''' </summary>
    Private Sub nUDDias_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDDias.ValueChanged
    End Sub

    ''' <summary>
    ''' Hours and Days share the Minutos handler, so all three options follow one enable rule and
    ''' one rebuild.
    ''' </summary>
    Private Sub optHoras_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optHoras.CheckedChanged
        optMinutos_CheckedChanged(sender, e)
    End Sub

    Private Sub optDias_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDias.CheckedChanged
        optMinutos_CheckedChanged(sender, e)
    End Sub

    Private Sub dtpDataFinal_CausesValidationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataFinal.CausesValidationChanged

    End Sub

#End Region 'Controles e Menu

    ''' <summary>
    ''' Lays out one page inside the margins: the header text at the top, the footer text at the
    ''' bottom and the chart in the band between. Example: a margin height of 900 with 25-unit
    ''' header and footer leaves 850 for the chart.
    ''' </summary>
    Private Sub OnPrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        ' Draw the custom header at the top of the page
        Dim drawingBounds As New System.Drawing.RectangleF(ev.MarginBounds.Left, ev.MarginBounds.Top, ev.MarginBounds.Width, ev.MarginBounds.Height)

        Dim title As String = "Custom Header"
        Dim bodyText As String = "Custom Footer"

        Dim font As Font = New Font("Arial", 15)
        Dim brush As Brush = New SolidBrush(Color.Black)

        Dim titleSize As SizeF = ev.Graphics.MeasureString(title, font)
        Dim bodySize As SizeF = ev.Graphics.MeasureString(bodyText, font)

        Dim titleBounds As New System.Drawing.RectangleF(drawingBounds.Left, drawingBounds.Top, drawingBounds.Width, titleSize.Height)

        ' Draw the title text in the title bounds
        ev.Graphics.DrawString(title, font, brush, titleBounds)

        ' Define the diagram bounds by subtracting the header bounds and the body bounds
        Dim diagramBounds As New NRectangleF(drawingBounds.Left, titleBounds.Bottom, drawingBounds.Width, drawingBounds.Height - titleSize.Height - bodySize.Height)

        ' The print view draws chartControl's document into the printer Graphics and is disposed
        ' as soon as it has printed.
        Dim diagramView As New NChartPrintView(chartControl.Document, ev.Graphics)

        ' Print the diagram bounds
        diagramView.Print(diagramBounds)

        diagramView.Dispose()

        Dim bodyBounds As New System.Drawing.RectangleF(drawingBounds.Left, drawingBounds.Bottom - bodySize.Height, drawingBounds.Width, bodySize.Height)

        ' Draw the body text in the body bounds
        ev.Graphics.DrawString(bodyText, font, brush, bodyBounds)

        ' Release the objects that need disposing.
        font.Dispose()
        brush.Dispose()

    End Sub

    ''' <summary>
    ''' Shows page setup first, and cancelling ends without a preview. Accepted settings are stored
    ''' on m_PrintDocument, so the next setup starts from them, and the preview renders its pages
    ''' through OnPrintPage.
    ''' </summary>
    Private Sub NButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButton1.Click
        Try

            Using dlg As New System.Windows.Forms.PageSetupDialog()
            dlg.PrinterSettings = m_PrintDocument.PrinterSettings
            dlg.PageSettings = m_PrintDocument.DefaultPageSettings

            If dlg.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Return
            End If
            m_PrintDocument.PrinterSettings = dlg.PrinterSettings
            m_PrintDocument.DefaultPageSettings = dlg.PageSettings

            'display the print preview dialog.
            Using preview As New System.Windows.Forms.PrintPreviewDialog()
            preview.Document = m_PrintDocument

            preview.ShowDialog()
            End Using
            End Using
        Catch ex As Exception
            Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
