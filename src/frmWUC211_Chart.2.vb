' Plots Entrada, Saida1, Temperatura and, for equipment type cintEquipWUC221, Saida2 against time,
' each series in its own color on its own vertical axis. FunblnUpdateChartWUC211 appends a sample
' row to the [name_grafico] table of the history database and then reloads the current Sequencia
' through SubUpdateWUC211Chart. SubHistoricoWUC211Chart loads instead the sequence chosen in
' gstructDadosTrend. The visible time window is an NDateTimeAxisPagingView kept in step with the
' date and time pickers, the minutes/hours/days option buttons and the duration box. The flags
' fblnControlChart and fblnCameFromScroll stop the picker handlers from rebuilding that window
' while code is writing the pickers. Initialize must run before any data load, because it creates
' the series and axes the other methods use; the brown axis and the Saida2 series exist only for
' cintEquipWUC221.
Imports System.Data.OleDb
Imports System.Math
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.View
Imports Nevron.Chart.WinForm
Imports Nevron.Dom
Imports Nevron.GraphicsCore

Public Class frmWUC211_Chart
    ''' <summary>
    ''' Equipment type codes, compared with the type that Sub_GetIDandNomeEqui returns. The Saida2
    ''' series, the brown axis, the Saida2 box and the fourth pen item are created only when the
    ''' type equals cintEquipWUC221.
    ''' </summary>
    Private Const cintEquipWUC211 As Integer = 24
    Private Const cintEquipWUC221 As Integer = 25

    ''' <summary>
    ''' The first chart of chartControl. It is assigned in Initialize and again in Sub_LoadControls.
    ''' </summary>
    Dim m_Chart As Nevron.Chart.NChart
    ''' <summary>
    ''' Red is the primary Y axis (Entrada), green the secondary Y axis (Saida1) and blue a custom
    ''' axis (Temperatura). Brown is a custom axis for Saida2 and stays Nothing unless the type is
    ''' cintEquipWUC221.
    ''' </summary>
    Dim m_RedAxis As Nevron.Chart.NAxis
    Dim m_GreenAxis As Nevron.Chart.NAxis
    Dim m_BlueAxis As Nevron.Chart.NAxis
    Dim m_BrownAxis As Nevron.Chart.NAxis
    ''' <summary>
    ''' Read by UpdateDateTimeScale. The loading methods build their date-time scales in local
    ''' variables of the same name, which shadow this field.
    ''' </summary>
    Private m_DateTimeScale As NDateTimeScaleConfigurator
    Private dataBindingManager As NDataBindingManager

    Private NlineEntrada As Nevron.Chart.NLineSeries
    Private NlineSaida1 As Nevron.Chart.NLineSeries
    Private NlineTemperatura As Nevron.Chart.NLineSeries
    Private NlineSaida2 As Nevron.Chart.NLineSeries

    ''' <summary>
    ''' Each of these holds the last value seen by the matching picker's ValueChanged handler. It is
    ''' stored after that handler has rebuilt the view.
    ''' </summary>
    Dim dtDataInicial As Date
    Dim dtTimeInicial As Date
    Dim dtDataFinal As Date
    Dim dtTimeFinal As Date

    ''' <summary>
    ''' Only chartControl_MouseDown touches these two cursors. The cursors actually placed on the
    ''' axes are m_HorizontalAxisCursor and m_VerticalAxisCursor.
    ''' </summary>
    Dim horzAxisCursor As New Nevron.Chart.NAxisCursor()
    Dim vertAxisCursor As New Nevron.Chart.NAxisCursor()
    Private m_HorizontalAxisCursor As Nevron.Chart.NAxisCursor
    Private m_VerticalAxisCursor As Nevron.Chart.NAxisCursor
    ''' <summary>
    ''' Created once in New and reused whenever the interactivity combo selects Data Cursor or Data
    ''' Zoom.
    ''' </summary>
    Private m_DataCursorTool As NDataCursorTool
    Private m_DataZoomTool As NDataZoomTool
    ''' <summary>
    ''' The axes that currently carry the two cursors. UpdateCursorFromControls sets them; the
    ''' interactivity handler and ResetAxesButton_Click read them to clear cursors.
    ''' </summary>
    Dim primaryXAxis As Nevron.Chart.NAxis
    Dim primaryYAxis As Nevron.Chart.NAxis
    ''' <summary>
    ''' The PrimaryX axis whose scroll bar events Initialize hooks. ScrollBar_ValueChanged turns its
    ''' scroll value back into a Date.
    ''' </summary>
    Dim axis As NAxis
    Dim axisY As NAxis
    ''' <summary>
    ''' True while code itself writes the date/time pickers (during load, UpdateAxis and
    ''' SubHistoricoWUC211Chart). SubUpdateScalaTempoXFromDateTimePicker then returns at once
    ''' instead of rebuilding the view from half-written pickers.
    ''' </summary>
    Private fblnControlChart As Boolean
    ''' <summary>
    ''' True during ScrollBar_ValueChanged, for the same reason: UpdatePreviewChart writes the
    ''' pickers to mirror the scrolled window.
    ''' </summary>
    Private fblnCameFromScroll As Boolean
    Dim m_PrintDocument As System.Drawing.Printing.PrintDocument

    ''' <summary>
    ''' Per-series extremes from the last SubHistoricoWUC211Chart load. fdblValorMax and
    ''' fdblValorMin hold the overall integer-rounded range that ResetAxesButton_Click applies to
    ''' the primary Y axis.
    ''' </summary>
    Public fdbdMaxValueEntrada As Double = 0
    Public fdbdMinValueEntrada As Double = 0
    Public fdbdMaxValueSaida1 As Double = 0
    Public fdbdMinValueSaida1 As Double = 0
    Public fdbdMaxValueTAMB As Double = 0
    Public fdbdMinValueTAMB As Double = 0
    Public fdbdMaxValueSaida2 As Double = 0
    Public fdbdMinValueSaida2 As Double = 0
    Public fdblValorMax As Double = 0
    Public fdblValorMin As Double = 0


    ''' <summary>
    ''' Builds the chart before the form loads. The form becomes an MDI child of frmMain, Initialize
    ''' creates the axes and series, and the time labels start at the current time. The data tools
    ''' are created last, so nothing run by Initialize can use them.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MyBase.MdiParent = frmMain
        frmMain.Show()
        Me.Initialize()

        ' "HH" is the 24-hour clock, so 14:05:09 is shown as 14:05:09. The same pattern is used
        ' for every time label on this form.
        lblTimeInicial.Text = Format(Now, "HH:mm:ss")
        lblTimeFinal.Text = Format(Now, "HH:mm:ss")

        m_DataCursorTool = New NDataCursorTool()
        m_DataZoomTool = New NDataZoomTool()

    End Sub

    ''' <summary>
    ''' Builds the chart once: header, chart placement, the vertical axes, one line series per
    ''' signal and their colored linear scales. It then hooks the X scroll bar and the print
    ''' handler. Each series is detached here from the vertical axes named for it, so it is not
    ''' plotted on them until SubUpdateWUC211Chart or SubHistoricoWUC211Chart attaches it to its own
    ''' axis.
    ''' </summary>
    Sub Initialize()

        Dim lintEquipType As Integer = 0
        Dim lstrNome As String = ""
        Call Sub_GetIDandNomeEqui(lintEquipType, lstrNome)

        chartControl.Settings.RenderDevice = RenderDevice.GDI

        ' Set the chart background
        chartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, _
            Color.White, Color.FromArgb(234, 234, 244))

        '-----------------------------------------------------------------
        ' Chart Header Text
        Dim header As NLabel = chartControl.Labels.AddHeader("Trend")
        header.TextStyle.TextFormat = TextFormat.XML

        ' Text Settings
        header.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 18, FontStyle.Italic)
        header.TextStyle.FillStyle = New NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
        header.TextStyle.StringFormatStyle.HorzAlign = HorzAlign.Center

        ' Shadow Style settings
        header.TextStyle.ShadowStyle.Type = ShadowType.Solid
        header.TextStyle.ShadowStyle.Color = Color.White

        ' Content Alignment
        header.ContentAlignment = Drawing.ContentAlignment.BottomRight

        ' Location
        header.Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))

        m_Chart = chartControl.Charts(0)

        m_Chart.BoundsMode = BoundsMode.Fit

        ' Set the location of the chart
        m_Chart.Location = New NPointL(New NLength(5, NRelativeUnit.ParentPercentage), New NLength(15, NRelativeUnit.ParentPercentage))

        ' Get the primary axes
        m_RedAxis = m_Chart.Axis(StandardAxis.PrimaryY) 'eixo X_Y2 esquerda
        m_GreenAxis = m_Chart.Axis(StandardAxis.SecondaryY) 'eixo y_y1 esquerda
        ' The green, blue and brown axes start hidden. ShowScale turns them on when chkShowScale
        ' is checked.
        m_GreenAxis.Visible = False

        ' Add a new axis for the temperature
        m_BlueAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_BlueAxis.Visible = False

        ' For other types m_BrownAxis stays Nothing, so later uses of it sit behind an
        ' equipment-type test.
        If lintEquipType = cintEquipWUC221 Then
            ' Add a new axis for the second output
            m_BrownAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
            m_BrownAxis.Visible = False
        End If

        Dim temp As NLineSeries

        temp = CreateLineSeries(Color.Red, Color.Red)
        NlineEntrada = temp
        ' CreateLineSeries leaves a new series on the chart's axes. These calls take it off the
        ' named axes until the loading methods attach it to its own axis.
        NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineEntrada.Name = "Entrada"

        temp = CreateLineSeries(Color.Green, Color.Green)
        NlineSaida1 = temp
        NlineSaida1.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineSaida1.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineSaida1.Name = "Saida1"

        temp = CreateLineSeries(Color.Blue, Color.Blue)
        NlineTemperatura = temp
        NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
        ' Custom axes are addressed by AxisId, because they have no StandardAxis value.
        NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, False)
        NlineTemperatura.Name = "Temperatura"

        If lintEquipType = cintEquipWUC221 Then
            temp = CreateLineSeries(Color.Brown, Color.Brown)
            NlineSaida2 = temp
            NlineSaida2.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineSaida2.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineSaida2.DisplayOnAxis(m_BrownAxis.AxisId, False)
            NlineSaida2.Name = "Saida2"
        End If

        ' These are the initial red scale settings. AjusteScalaEixos replaces every configurator
        ' on each data load with copies that also carry a #0.## label formatter.
        Dim scaleConf1 As New NLinearScaleConfigurator()
        m_RedAxis.ScaleConfigurator = scaleConf1
        scaleConf1.RulerStyle.FillStyle = New NColorFillStyle(Color.Red)
        scaleConf1.RulerStyle.BorderStyle.Color = Color.Red
        scaleConf1.InnerMajorTickStyle.LineStyle.Color = Color.Red
        scaleConf1.OuterMajorTickStyle.LineStyle.Color = Color.Red
        ' Only the red scale draws major grid lines, on the left and back walls, so the grid
        ' follows the Entrada values.
        scaleConf1.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        scaleConf1.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Red)

        scaleConf1 = New NLinearScaleConfigurator()
        m_GreenAxis.ScaleConfigurator = scaleConf1
        scaleConf1.RulerStyle.FillStyle = New NColorFillStyle(Color.Green)
        scaleConf1.RulerStyle.BorderStyle.Color = Color.Green
        scaleConf1.InnerMajorTickStyle.LineStyle.Color = Color.Green
        scaleConf1.OuterMajorTickStyle.LineStyle.Color = Color.Green
        scaleConf1.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Green)

        scaleConf1 = New NLinearScaleConfigurator()
        m_BlueAxis.ScaleConfigurator = scaleConf1
        scaleConf1.RulerStyle.FillStyle = New NColorFillStyle(Color.Blue)
        scaleConf1.RulerStyle.BorderStyle.Color = Color.Blue
        scaleConf1.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        scaleConf1.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        scaleConf1.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Blue)

        If lintEquipType = cintEquipWUC221 Then
            scaleConf1 = New NLinearScaleConfigurator()
            m_BrownAxis.ScaleConfigurator = scaleConf1
            scaleConf1.RulerStyle.FillStyle = New NColorFillStyle(Color.Brown)
            scaleConf1.RulerStyle.BorderStyle.Color = Color.Brown
            scaleConf1.InnerMajorTickStyle.LineStyle.Color = Color.Brown
            scaleConf1.OuterMajorTickStyle.LineStyle.Color = Color.Brown
            scaleConf1.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Brown)
        End If

        ' Anchoring must come after every axis exists. m_BrownAxis is anchored only for
        ' cintEquipWUC221.
        Me.UpdateAxisAnchors()
        chartControl.Refresh()


        axis = m_Chart.Axis(StandardAxis.PrimaryX)

        ' Scrolling the X axis re-syncs the pickers and value boxes. The scroll bar's reset button
        ' reloads the chosen history sequence.
        AddHandler axis.ScrollBar.ValueChanged, AddressOf _
            Me.ScrollBar_ValueChanged

        AddHandler axis.ScrollBar.Reset, AddressOf Me.ScrollBar_Reset

        ' Print document used by the preview in NButton1_Click. OnPrintPage draws each page.
        m_PrintDocument = New System.Drawing.Printing.PrintDocument()
        AddHandler m_PrintDocument.PrintPage, AddressOf OnPrintPage

    End Sub

    ''' <summary>
    ''' Reloads the full history sequence, which rebuilds the paging view from the data span.
    ''' SubHistoricoWUC211Chart catches its own errors, so the wait cursor is restored afterwards.
    ''' </summary>
    Private Sub ScrollBar_Reset(ByVal sender As Object, ByVal e As System.EventArgs)

        Application.UseWaitCursor = True
        Call SubHistoricoWUC211Chart()
        Application.UseWaitCursor = False

    End Sub

    ''' <summary>
    ''' Runs on each change of the X scroll bar. It refreshes the legend and visible series, then
    ''' copies the new window into the pickers through UpdatePreviewChart. In Scroll Bar mode (combo
    ''' index 3) it also looks up the history row whose stored text time equals the scroll position
    ''' and shows that row's values. fblnCameFromScroll stays True for the whole run and is cleared
    ''' on both the normal and the error path.
    ''' </summary>
    Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)


        Try

            fblnCameFromScroll = True

            Dim lintEquipType As Integer = 0
            Dim lstrNome As String = ""
            Call Sub_GetIDandNomeEqui(lintEquipType, lstrNome)

            ShowSeriesChart()

            Call UpdatePreviewChart()

            Dim nome

            Dim DataInicial As Date ' data e hora para formar o nome da sequencia
            '--------------------------------------------------------------------------------------
            DataInicial = Date.FromOADate(axis.ScrollBar.Value)

            '-----------------------------------------------------------------------------------
            ' abre o banco de dados de historico
            Dim dbNewFile As DAO.Database = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
            Dim rs As DAO.Recordset
            Dim qdf As DAO.QueryDef
            '--------------------------------------------------------------------------------------
            nome = "PARAMETERS pSequencia Long, pDataTexto Text; " & _
                   "SELECT * FROM [" & lstrNome & "_grafico]" & _
                   " WHERE " & _
                   "Sequencia = pSequencia AND " & _
                   "date_Time_Text = pDataTexto;"

            qdf = dbNewFile.CreateQueryDef("", nome)
            ' The viewed sequence comes from the shared gstructDadosTrend.
            qdf.Parameters("pSequencia").Value = gstructDadosTrend.sintHistoricoSequencia
            qdf.Parameters("pDataTexto").Value = DataInicial.ToString
            rs = qdf.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' Values are copied only while the Scroll Bar tool (index 3) is active. The box of an
            ' unchecked series is blanked instead.
            If InteractivityToolComboBox.SelectedIndex = 3 Then
                If rs.EOF = False Then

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

                    ' The Saida2 column is read only for cintEquipWUC221, matching
                    ' FunblnUpdateChartWUC211, which writes it only for that type.
                    If lintEquipType = cintEquipWUC221 Then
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

                    txtAxisX.Text = DataInicial.ToString

                End If

            End If

            rs.Close()
            dbNewFile.Close()

            ' The read-outs use the cursor positions: X is shown as a date from its OLE value and
            ' Y is rounded to three places, so 12.34567 shows as 12.346.
            XAxisTextBox.Text = Date.FromOADate(m_HorizontalAxisCursor.Value)
            YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString

            fblnCameFromScroll = False

        Catch ex As Exception

            ' Errors are dropped without a message. The flag is reset so the pickers respond
            ' again.
            fblnCameFromScroll = False


        End Try

    End Sub

    ''' <summary>
    ''' Mirrors the current X paging window into the four pickers, the duration box, the time labels
    ''' and the minutes/hours/days controls. The end is Begin plus the window length converted from
    ''' ticks. For example, Begin 08:00 with a 90-minute length sets the final pickers to 09:30 and
    ''' the duration box to 01:30:00. Any exception is swallowed.
    ''' </summary>
    Private Sub UpdatePreviewChart()


        Try

            Dim dateTimeAxisPagingView As NDateTimeAxisPagingView
            If TypeOf chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView Is NDateTimeAxisPagingView Then
                dateTimeAxisPagingView = chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView

            End If

            Dim t As Date = dateTimeAxisPagingView.Begin

            ' Both pickers of a pair get the full Begin value and each displays its own part.
            ' Later code rebuilds the moment by taking the date from one picker and the time from
            ' the other.
            dtpDataInicial.Value = dateTimeAxisPagingView.Begin
            dtpTimeInicial.Value = dateTimeAxisPagingView.Begin

            Dim tspn As TimeSpan = New TimeSpan(dateTimeAxisPagingView.Length.Ticks)
            dtpDataFinal.Value = dateTimeAxisPagingView.Begin + tspn
            dtpTimeFinal.Value = dateTimeAxisPagingView.Begin + tspn

            ' Whole days of the span count as hours. A 1 day 2 h 5 min window shows 26:05:00.
            MaskedTextBox1.Text = Format(Fix((dtpTimeFinal.Value - dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds, "00")

            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            ' The option chosen is the largest non-zero unit of the span, and smaller parts are
            ' dropped. For example, 2 days 3 h selects days with 2, and 5 h 20 min selects hours
            ' with 5. A span under one minute changes none of these controls. Days are capped at
            ' the spinner's Maximum so that setting Value cannot throw.
            Dim ts As TimeSpan = dtpTimeFinal.Value - dtpTimeInicial.Value

            If Abs(ts.Days) > 0 Then
                optDias.Checked = True
                nUDDias.Value = Math.Min(ts.Days, nUDDias.Maximum)
            ElseIf Abs(ts.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = ts.Hours
            ElseIf Abs(ts.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = ts.Minutes
            End If

        Catch ex As Exception


        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the X paging window from the option buttons and spinners. The window ends at the
    ''' moment in the final pickers and reaches back by the chosen count of minutes, hours or days.
    ''' For example, final 10:00 with optMinutos and 15 gives a 15-minute window from 09:45. The
    ''' window is then written back to the pickers, labels and duration box. The method does nothing
    ''' when the pickers give a zero or negative span or the chart is not built yet; other errors
    ''' show a message.
    ''' </summary>
    Private Sub SubUpdateScalaTempoX()

        Try

            Dim tspn As TimeSpan

            Dim ldtFinal As Date
            Dim ldtInicial As Date

            ' Each moment is assembled from two pickers: year, month and day from the date picker,
            ' and hour, minute and second from the time picker. Milliseconds are dropped.
            ldtFinal = New Date(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            ldtInicial = New Date(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)

            tspn = ldtFinal - ldtInicial

            If tspn.TotalSeconds <= 0 Or m_Chart Is Nothing Then

                Exit Sub

            End If

            Dim dateTimeAxisPagingView7 As NDateTimeAxisPagingView

            If optMinutos.Checked Then
                tspn = New TimeSpan(0, Convert.ToInt32(nUDMinutos.Value), 0)
                ' The TimeSpan and the NDateTimeSpan come from the same spinner, so Begin plus
                ' Length lands on ldtFinal.
                dateTimeAxisPagingView7 = New NDateTimeAxisPagingView(ldtFinal - tspn, New NDateTimeSpan(Convert.ToInt32(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute))
                dateTimeAxisPagingView7.Enabled = True
            ElseIf optHoras.Checked Then
                tspn = New TimeSpan(Convert.ToInt32(nUDHoras.Value), 0, 0)
                dateTimeAxisPagingView7 = New NDateTimeAxisPagingView(ldtFinal - tspn, New NDateTimeSpan(Convert.ToInt32(Fix(nUDHoras.Value)), NDateTimeUnit.Hour))
                dateTimeAxisPagingView7.Enabled = True
            Else
                tspn = New TimeSpan(Convert.ToInt32(nUDDias.Value), 0, 0, 0, 0)
                dateTimeAxisPagingView7 = New NDateTimeAxisPagingView(ldtFinal - tspn, New NDateTimeSpan(Convert.ToInt32(Fix(nUDDias.Value)), NDateTimeUnit.Day))
                dateTimeAxisPagingView7.Enabled = True
            End If

            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = dateTimeAxisPagingView7
            ' The reset button lets the user return to the full history through ScrollBar_Reset.
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            ' The OfType check adds the scroll tool only when none is present, so repeated calls
            ' do not stack duplicates.
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool)

            'da select
            Dim t As Date = dateTimeAxisPagingView7.Begin

            dtpDataInicial.Value = dateTimeAxisPagingView7.Begin
            dtpTimeInicial.Value = dateTimeAxisPagingView7.Begin

            Dim tspan As TimeSpan = New TimeSpan(dateTimeAxisPagingView7.Length.Ticks)
            dtpDataFinal.Value = dateTimeAxisPagingView7.Begin + tspan
            dtpTimeFinal.Value = dateTimeAxisPagingView7.Begin + tspan

            MaskedTextBox1.Text = Format(Fix((dtpTimeFinal.Value - dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds, "00")

            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            chartControl.Refresh()
            Exit Sub

        Catch ex As Exception

            MsgBox("Internal error!", MsgBoxStyle.Critical)

        End Try

    End Sub

    ''' <summary>
    ''' Handles manual edits of the four pickers. It rebuilds the window so it starts at the initial
    ''' moment, with a length equal to the largest whole unit in the span, then updates the duration
    ''' box, labels and unit controls. Calls made while fblnControlChart or fblnCameFromScroll is
    ''' set return at once, because code is then writing the pickers itself.
    ''' </summary>
    Private Sub SubUpdateScalaTempoXFromDateTimePicker()

        Try

            If fblnControlChart Or fblnCameFromScroll Then Exit Sub

            Dim ldtFinal As Date
            Dim ldtInicial As Date
            ldtFinal = New Date(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day, dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)
            ldtInicial = New Date(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day, dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)

            Dim tspn As TimeSpan
            tspn = ldtFinal - ldtInicial

            ' A negative span warns the user, and an exact zero span is ignored without a message.
            If tspn.TotalDays < 0 Then
                MsgBox("Data/hora final deve ser superior a data/hora inicial.", MsgBoxStyle.Exclamation)
                Exit Sub
            ElseIf tspn.TotalSeconds = 0 Then
                Exit Sub
            End If

            Dim dateTimeAxisPagingView7 As NDateTimeAxisPagingView

            ' Only the largest unit counts. A span of 1 day 20 h gives a one-day window from the
            ' initial moment, 3 h 40 min gives a three-hour window, and 45 min gives a 45-minute
            ' window.
            If tspn.Days > 0 Then

                dateTimeAxisPagingView7 = New NDateTimeAxisPagingView(ldtInicial, New NDateTimeSpan(Fix(tspn.Days), NDateTimeUnit.Day))
                dateTimeAxisPagingView7.Enabled = True
            ElseIf tspn.Hours > 0 Then

                dateTimeAxisPagingView7 = New NDateTimeAxisPagingView(ldtInicial, New NDateTimeSpan(Fix(tspn.Hours), NDateTimeUnit.Hour))
                dateTimeAxisPagingView7.Enabled = True

            ElseIf tspn.Minutes > 0 Then
                dateTimeAxisPagingView7 = New NDateTimeAxisPagingView(ldtInicial, New NDateTimeSpan(Fix(tspn.Minutes), NDateTimeUnit.Minute))
                dateTimeAxisPagingView7.Enabled = True

            End If

            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView = dateTimeAxisPagingView7
            chartControl.Charts(0).Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool)

            ' Unlike the window, the duration box shows the exact span, for example 03:40:00 in
            ' the 3 h 40 min case.
            MaskedTextBox1.Text = Format(Fix((ldtFinal - ldtInicial).TotalHours), "00") & ":" & Format((ldtFinal - ldtInicial).Minutes, "00") & ":" & Format((ldtFinal - ldtInicial).Seconds, "00")

            lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

            Dim ts As TimeSpan = ldtFinal - ldtInicial

            ' Checking an option button raises optMinutos_CheckedChanged, which the three buttons
            ' share. Changing nUDHoras or nUDMinutos raises its own handler. Both paths call
            ' SubUpdateScalaTempoX, which re-anchors the window to end at the final picker moment.
            If Abs(ts.Days) > 0 Then
                optDias.Checked = True
                nUDDias.Value = Math.Min(ts.Days, nUDDias.Maximum)
            ElseIf Abs(ts.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = ts.Hours
            ElseIf Abs(ts.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = ts.Minutes
            End If

            chartControl.Refresh()
            Exit Sub

        Catch ex As Exception

            MsgBox("Internal error!", MsgBoxStyle.Critical)

        End Try

    End Sub

    ''' <summary>
    ''' Docks the red, green, blue and (when it exists) brown axes in the FrontLeft zone, so they
    ''' stand side by side on the left of the plot. A failure shows a message.
    ''' </summary>
    Private Sub UpdateAxisAnchors()

        Try

            Dim lintEquipType As Integer = 0
            Dim lstrNome As String = ""
            Call Sub_GetIDandNomeEqui(lintEquipType, lstrNome)

            ' Dock all the axes
            m_RedAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_GreenAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            m_BlueAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

            If lintEquipType = cintEquipWUC221 Then
                m_BrownAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
            End If

            chartControl.Refresh()

        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Matches the legend and series visibility to the check boxes. The legend runs in Manual mode
    ''' and is cleared first, so its items are exactly the checked series, in the order Entrada,
    ''' Saida1, Temperatura, Saida2. Each item is drawn as a 3-pixel rectangle mark in its series
    ''' color. Unchecked series are hidden and their value boxes blanked.
    ''' </summary>
    Private Sub ShowSeriesChart()

        Try
            Dim lintEquipType As Integer = 0
            Dim lstrNome As String = ""
            Call Sub_GetIDandNomeEqui(lintEquipType, lstrNome)

            Dim legend As NLegend = chartControl.Legends(0)
            legend.Visible = True

            legend.Mode = LegendMode.Manual

            legend.Data.Items.Clear()

            If chkEntrada.Checked Then
                NlineEntrada.Visible = True
                Dim ItemData As New NLegendItemCellData
                ItemData.Text = "Entrada"
                ItemData.MarkShape = LegendMarkShape.Rectangle
                With ItemData
                    .MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, NGraphicsUnit.Pixel)
                    .MarkLineStyle.Color = Color.Red
                End With
                legend.Data.Items.Add(ItemData)
            Else
                NlineEntrada.Visible = False
                txtEntrada.Text = String.Empty
            End If

            If chkSaida1.Checked Then

                Dim ItemData As New NLegendItemCellData
                ItemData.Text = "Saida1"
                ItemData.MarkShape = LegendMarkShape.Rectangle
                With ItemData
                    .MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, NGraphicsUnit.Pixel)
                    .MarkLineStyle.Color = Color.Green
                End With
                legend.Data.Items.Add(ItemData)
                NlineSaida1.Visible = True
            Else
                NlineSaida1.Visible = False
                txtSaida1.Text = String.Empty
            End If

            If chkTemp.Checked Then

                Dim ItemData As New NLegendItemCellData
                ItemData.Text = "Temperatura"
                ItemData.MarkShape = LegendMarkShape.Rectangle
                With ItemData
                    .MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, NGraphicsUnit.Pixel)
                    .MarkLineStyle.Color = Color.Blue
                End With
                legend.Data.Items.Add(ItemData)
                NlineTemperatura.Visible = True

            Else
                NlineTemperatura.Visible = False
                txtTemp.Text = String.Empty
            End If

            If lintEquipType = cintEquipWUC221 Then
                If chkSaida2.Checked Then
                    Dim ItemData As New NLegendItemCellData
                    ItemData.Text = "Saida2"
                    ItemData.MarkShape = LegendMarkShape.Rectangle
                    With ItemData
                        .MarkLineStyle.Width = New Nevron.GraphicsCore.NLength(3, NGraphicsUnit.Pixel)
                        .MarkLineStyle.Color = Color.Brown
                    End With
                    legend.Data.Items.Add(ItemData)
                    NlineSaida2.Visible = True
                Else
                    NlineSaida2.Visible = False
                    txtSaida2.Text = String.Empty
                End If

            End If

            chartControl.Refresh()

        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try

    End Sub

    ' Update the axes scales.
    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)
        ' Sets the X window from the loaded rows. The window ends at the last row's Date_Time and
        ' reaches back by the spinner count of the selected unit; for example, a last row at 14:30
        ' with optHoras and 2 gives 12:30 to 14:30. The pickers, labels and duration box then show
        ' that window. The rows are expected in insertion order, as the callers load them. An
        ' empty table raises IndexOutOfRangeException at the last-row lookup, which is caught and
        ' leaves the view unchanged.
        If m_Chart Is Nothing Then Exit Sub

        Try

            Dim ldtDataFinal As Date = CDate(pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1).Item("Date_Time"))
            Dim ldtDatainicial As Date = CDate(pDT_Inicial.Rows(0).Item("Date_Time"))
            Dim ldiffData As TimeSpan = ldtDataFinal - ldtDatainicial

            Dim dateTimeAxisPagingView1 As NDateTimeAxisPagingView
            Dim ts As TimeSpan

            If optMinutos.Checked Then

                ts = New TimeSpan(0, Convert.ToInt32(nUDMinutos.Value), 0)
                dateTimeAxisPagingView1 = New NDateTimeAxisPagingView(ldtDataFinal - ts, New NDateTimeSpan(Convert.ToInt32(Fix(nUDMinutos.Value)), NDateTimeUnit.Minute))
            ElseIf optHoras.Checked Then

                ts = New TimeSpan(Convert.ToInt32(nUDHoras.Value), 0, 0)
                dateTimeAxisPagingView1 = New NDateTimeAxisPagingView(ldtDataFinal - ts, New NDateTimeSpan(Convert.ToInt32(Fix(nUDHoras.Value)), NDateTimeUnit.Hour))
            Else

                ts = New TimeSpan(Convert.ToInt32(nUDDias.Value), 0, 0, 0, 0)
                dateTimeAxisPagingView1 = New NDateTimeAxisPagingView(ldtDataFinal - ts, New NDateTimeSpan(Convert.ToInt32(Fix(nUDDias.Value)), NDateTimeUnit.Day))
            End If

            dateTimeAxisPagingView1.Enabled = True
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = dateTimeAxisPagingView1
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool)

            ' fblnControlChart is raised while the pickers are written. Their ValueChanged
            ' handlers then skip SubUpdateScalaTempoXFromDateTimePicker, which would otherwise
            ' replace this window with one starting at the initial picker.
            fblnControlChart = True
            lblTimeInicial.Text = Format(ldtDataFinal - ts, "HH:mm:ss")
            dtpTimeInicial.Value = ldtDataFinal - ts
            dtpDataInicial.Value = ldtDataFinal - ts
            Dim ldtDataIniCalc As Date = ldtDataFinal - ts

            lblTimeFinal.Text = Format(ldtDataFinal, "HH:mm:ss")
            dtpTimeFinal.Value = ldtDataFinal
            dtpDataFinal.Value = ldtDataFinal

            MaskedTextBox1.Text = Format(Fix((ldtDataFinal - ldtDataIniCalc).TotalHours), "00") & ":" & Format((ldtDataFinal - ldtDataIniCalc).Minutes, "00") & ":" & Format((ldtDataFinal - ldtDataIniCalc).Seconds, "00")
            fblnControlChart = False

            chartControl.Refresh()

        Catch ex1 As IndexOutOfRangeException


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Appends one sample row to the [name_grafico] table and refreshes the chart. It returns True
    ''' on success. After an error it returns False, traces the message and closes whichever record
    ''' set and database are open. Values come from the [name_Modbus] rows in Trab.mdb, looked up by
    ''' mnemonic, or are zero when pblnErrorLeitura is set. Afterwards the first raised gblnShow
    ''' flag in a fixed order is cleared, its number goes into frmMain.tmrFormShow.Interval and the
    ''' timer is enabled.
    ''' </summary>
    Public Function FunblnUpdateChartWUC211(ByVal pblnErrorLeitura As Boolean) As Boolean

        Dim lintIndex As Integer = 0
        Dim lintSequencia As Integer = 0
        Dim lstrSQL As String = ""
        Dim lsngNewValor As Single = 0
        Err.Clear()
        Dim dbNewFile As DAO.Database = Nothing
        Dim rs As DAO.Recordset = Nothing

        Try

            Dim lintEquipType As Integer = 0
            Dim lstrNome As String = ""
            Call Sub_GetIDandNomeEqui(lintEquipType, lstrNome)

            Dim lintIndexTotal As Integer = 0

            dbNewFile = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
            lstrSQL = "SELECT * FROM " & "[" & lstrNome & "_grafico]" & " ORDER BY IndexTotal ASC;"
            rs = dbNewFile.OpenRecordset(lstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' MoveLast on the set ordered by IndexTotal reaches the newest row, and Index and
            ' IndexTotal each step by one from it. An empty table starts at Sequencia 1, Index 1,
            ' IndexTotal 1.
            If rs.EOF = False Then

                rs.MoveLast()
                lintIndexTotal = rs.Fields("IndexTotal").Value
                lintIndex = rs.Fields("Index").Value
                lintSequencia = rs.Fields("Sequencia").Value
                lintIndex = lintIndex + 1
                lintIndexTotal = lintIndexTotal + 1

            Else
                lintIndexTotal = 1
                lintIndex = 1
                lintSequencia = 1

            End If

            ' Index wraps at 32768. After Index 32767 in Sequencia 3, the new row gets Sequencia 4
            ' and Index 1, while IndexTotal keeps counting. Because the live chart loads one
            ' Sequencia, the wrap also starts a fresh curve.
            If lintIndex = 32768 Then
                lintSequencia = lintSequencia + 1
                lintIndex = 1
            End If

            rs.AddNew()
            rs.Fields("Sequencia").Value = lintSequencia
            rs.Fields("Index").Value = lintIndex
            rs.Fields("Varredura").Value = 1
            rs.Fields("Tipo_Grafico").Value = 1 'aqui, grava o tipo de grafico  para consultas futuras

            rs.Fields("IndexTotal").Value = lintIndexTotal

            'conforme o equipamento

            If pblnErrorLeitura Then
                rs.Fields("Entrada").Value = 0
                rs.Fields("Saida1").Value = 0
                rs.Fields("Temperatura").Value = 0
            Else

                ' Each mnemonic query runs through MDBFunSng_GetValueFromConfig against Trab.mdb.
                ' The value is stored in the row and echoed to its box only when that series is
                ' checked.
                lstrSQL = "SELECT * FROM " & "[" & lstrNome & "_Modbus]" & " WHERE Mnemonico = 'EAI1' ;"
                lsngNewValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
                rs.Fields("Entrada").Value = lsngNewValor

                If chkEntrada.Checked Then
                    txtEntrada.Text = lsngNewValor
                Else
                    txtEntrada.Text = String.Empty
                End If

                lstrSQL = "SELECT * FROM " & "[" & lstrNome & "_Modbus]" & " WHERE Mnemonico = 'VOUT1' ;"
                lsngNewValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
                rs.Fields("Saida1").Value = lsngNewValor

                If chkSaida1.Checked Then
                    txtSaida1.Text = lsngNewValor
                Else
                    txtSaida1.Text = String.Empty
                End If

                If lintEquipType = cintEquipWUC221 Then
                    lstrSQL = "SELECT * FROM " & "[" & lstrNome & "_Modbus]" & " WHERE Mnemonico = 'VOUT2' ;"
                    lsngNewValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
                    rs.Fields("Saida2").Value = lsngNewValor

                    If chkSaida2.Checked Then
                        txtSaida2.Text = lsngNewValor
                    Else
                        txtSaida2.Text = String.Empty
                    End If

                End If

                lstrSQL = "SELECT * FROM " & "[" & lstrNome & "_Modbus]" & " WHERE Mnemonico = 'TAMB' ;"
                lsngNewValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQL, "Mnemonico")
                rs.Fields("Temperatura").Value = lsngNewValor

                If chkTemp.Checked Then
                    txtTemp.Text = lsngNewValor
                Else
                    txtTemp.Text = String.Empty
                End If

            End If

            ' Date_Time and its text twin are written from the same moment, the text by ToString.
            ' ScrollBar_ValueChanged can then find the row by comparing text produced the same
            ' way.
            Dim ldtAgora As Date = Date.Now
            rs.Fields("Date_Time").Value = ldtAgora
            rs.Fields("date_Time_Text").Value = ldtAgora.ToString
            rs.Fields("Tipo_Equip").Value = lintEquipType

            ' Update commits the new row before the chart reload below reads the table through
            ' OleDb.
            rs.Update()

            rs.Close()
            dbNewFile.Close()

            ' In Scroll Bar mode the chart is not reloaded, so the scrolled window stays where the
            ' user left it while rows keep being added. In other modes the scroll bar is hidden
            ' and the current Sequencia is reloaded.
            If InteractivityToolComboBox.SelectedIndex = 3 Then
                ' aqui, para o reateamento do grafico enquanto estiver na área de servers
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
                chartControl.Refresh()
            Else
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                Call SubUpdateWUC211Chart(lintSequencia)
            End If

            ' Each call handles only the first raised flag in this chain; the rest wait for later
            ' calls. Each flag maps to a fixed Interval value, for example gblnShowFormGrafico to
            ' 1 and gblnShowfrmConfigI200 to 17.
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

            FunblnUpdateChartWUC211 = True
        Catch ex As Exception

            ' Each close is wrapped on its own, so a failure closing the record set still lets the
            ' database close.
            Try
                If rs IsNot Nothing Then rs.Close()
            Catch
            End Try
            Try
                If dbNewFile IsNot Nothing Then dbNewFile.Close()
            Catch
            End Try
            System.Diagnostics.Trace.WriteLine(ex.Message)

        End Try

    End Function

    ''' <summary>
    ''' Restores frmMain's chart menu and toolbar and clears the history path, so cmdIniciar refuses
    ''' to start until a file is chosen again. It also closes frmHistorico if it is open.
    ''' </summary>
    Private Sub frmWUC211_Chart_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, frmMain._tbToolBar_Grafico, Nothing, True, False)
        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty
        If MGE_CheckIsFormOpened("frmHistorico") Then frmHistorico.Close()
    End Sub

    ''' <summary>
    ''' Reloads every row of one Sequencia into the series in IndexTotal order, with Date_Time as X.
    ''' It then resets the linear scales, installs a fixed-format date-time X scale, hides markers
    ''' and data labels, and attaches each series to its own axis. Finally it sets the X window
    ''' through UpdateAxis and reapplies legend and scale visibility. Errors show a message.
    ''' </summary>
    Public Sub SubUpdateWUC211Chart(ByVal pintSequence As Integer)

        Try
            Dim lintEquipType As Integer = 0
            Dim lstrNome As String = ""
            Call Sub_GetIDandNomeEqui(lintEquipType, lstrNome)

            Dim cnnCADR As New OleDbConnection
            Dim cmdCADR As New OleDbCommand
            Dim odaCADR As New OleDbDataAdapter
            Dim dt As DataTable

            cnnCADR.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
            cmdCADR.Connection = cnnCADR
            ' OleDb uses positional ? markers: the parameter's name is ignored and only its
            ' position binds it.
            cmdCADR.CommandText = "Select * From " & "[" & lstrNome & "_Grafico] WHERE Sequencia = ? ORDER BY IndexTotal ASC ;"
            cmdCADR.Parameters.AddWithValue("Sequencia", pintSequence)
            odaCADR.SelectCommand = cmdCADR
            dt = New DataTable

            ' Fill opens and closes the connection itself.
            odaCADR.Fill(dt)

            'atribui os dados a serie

            'series of the chart
            NlineEntrada.Values.Clear()
            ' Values and XValues are cleared and refilled from the same table, so the Y and X
            ' counts match row for row.
            NlineEntrada.Values.FillFromDataTable(dt, "Entrada")
            NlineEntrada.XValues.Clear()
            NlineEntrada.XValues.FillFromDataTable(dt, "Date_Time")

            NlineSaida1.Values.Clear()
            NlineSaida1.Values.FillFromDataTable(dt, "Saida1")
            NlineSaida1.XValues.Clear()
            NlineSaida1.XValues.FillFromDataTable(dt, "Date_Time")

            NlineTemperatura.Values.Clear()
            NlineTemperatura.Values.FillFromDataTable(dt, "Temperatura")
            NlineTemperatura.XValues.Clear()
            NlineTemperatura.XValues.FillFromDataTable(dt, "Date_Time")


            If lintEquipType = cintEquipWUC221 Then
                NlineSaida2.Values.Clear()
                NlineSaida2.Values.FillFromDataTable(dt, "Saida2")
                NlineSaida2.XValues.Clear()
                NlineSaida2.XValues.FillFromDataTable(dt, "Date_Time")
            End If

            Call AjusteScalaEixos()

            ' A new date-time scale is built on each load. With RoundToTickMin and RoundToTickMax
            ' off, the axis ends at the first and last data times instead of widening to whole
            ' ticks. Labels read dd/MM/yy HH:mm:ss at 45 degrees.
            Dim m_DateTimeScale As New NDateTimeScaleConfigurator()

            m_DateTimeScale.EnableUnitSensitiveFormatting = False

            m_DateTimeScale.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            m_DateTimeScale.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
            m_DateTimeScale.LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, Drawing.FontStyle.Bold)

            m_DateTimeScale.RoundToTickMax = False
            m_DateTimeScale.RoundToTickMin = False
            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = m_DateTimeScale

            ' Markers and data labels, which CreateLineSeries turns on, are switched off for
            ' loaded data.
            MostrarMarcador_Valor(NlineEntrada, False, False)
            NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, True)

            MostrarMarcador_Valor(NlineSaida1, False, False)
            ' Saida1 moves off the red axis onto the green secondary axis, Temperatura onto blue
            ' and Saida2 onto brown. ShowScale then decides whether they are also shown on the red
            ' axis.
            NlineSaida1.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineSaida1.DisplayOnAxis(StandardAxis.SecondaryY, True)

            MostrarMarcador_Valor(NlineTemperatura, False, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, True)

            If lintEquipType = cintEquipWUC221 Then
                MostrarMarcador_Valor(NlineSaida2, False, False)
                NlineSaida2.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineSaida2.DisplayOnAxis(StandardAxis.SecondaryY, False)
                NlineSaida2.DisplayOnAxis(m_BrownAxis.AxisId, True)
            End If

            ' UpdateAxis needs the filled table for its end time. ShowScale must run after the
            ' axis assignments above, because it toggles the PrimaryY attachment they set.
            Call UpdateAxis(dt)
            Call ShowSeriesChart()
            Call ShowScale(chkShowScale.Checked)
            chartControl.Refresh()
            cnnCADR.Dispose()
            cmdCADR.Dispose()
            odaCADR.Dispose()
            dt.Dispose()

        Catch ex As Exception


            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' With pblnShow True, the green, blue and brown axes appear, and Saida1, Temperatura and
    ''' Saida2 come off the red primary Y axis so each reads against its own scale. With False,
    ''' those axes are hidden and the three series are put on the red axis as well, sharing it with
    ''' Entrada.
    ''' </summary>
    Public Sub ShowScale(ByVal pblnShow As Boolean)
        Try

            Dim lintEquipType As Integer = 0
            Dim lstrNome As String = ""
            Call Sub_GetIDandNomeEqui(lintEquipType, lstrNome)

            'axe verde
            m_GreenAxis.Visible = pblnShow

            'axe azul
            m_BlueAxis.Visible = pblnShow

            'axe marrom
            If lintEquipType = cintEquipWUC221 Then
                m_BrownAxis.Visible = pblnShow
            End If

            If pblnShow Then
                NlineSaida1.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
                If lintEquipType = cintEquipWUC221 Then
                    NlineSaida2.DisplayOnAxis(StandardAxis.PrimaryY, False)
                End If
            Else
                NlineSaida1.DisplayOnAxis(StandardAxis.PrimaryY, True)
                NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, True)
                If lintEquipType = cintEquipWUC221 Then
                    NlineSaida2.DisplayOnAxis(StandardAxis.PrimaryY, True)
                End If
            End If

            Exit Sub

        Catch ex As Exception


            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the history Sequencia held in gstructDadosTrend, sets up the axes as
    ''' SubUpdateWUC211Chart does, and makes the X window cover the data span with a visible scroll
    ''' bar. It then makes sure the Date_Time_Text column exists and computes the per-series and
    ''' overall min/max that ResetAxesButton_Click uses. An empty result ends through the
    ''' IndexOutOfRangeException handler without a message; other errors show their message.
    ''' </summary>
    Public Sub SubHistoricoWUC211Chart()

        Try
            Dim lintEquipType As Integer = 0
            Dim lstrNome As String = ""
            Call Sub_GetIDandNomeEqui(lintEquipType, lstrNome)

            fblnControlChart = True

            Dim cnnCADR As New OleDbConnection
            Dim cmdCADR As New OleDbCommand
            Dim odaCADR As New OleDbDataAdapter
            Dim dt As DataTable

            cnnCADR.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
            cmdCADR.Connection = cnnCADR
            cmdCADR.CommandText = "Select * From " & "[" & lstrNome & "_Grafico] " & _
                " Where Sequencia = ? ORDER BY IndexTotal ASC  ;"
            ' The sequence comes from the shared gstructDadosTrend, not from a parameter as in
            ' SubUpdateWUC211Chart.
            cmdCADR.Parameters.AddWithValue("Sequencia", gstructDadosTrend.sintHistoricoSequencia)
            odaCADR.SelectCommand = cmdCADR
            dt = New DataTable
            odaCADR.Fill(dt)

            ''atribui os dados a serie

            'series of the chart
            NlineEntrada.Values.Clear()
            NlineEntrada.Values.FillFromDataTable(dt, "Entrada")
            NlineEntrada.XValues.Clear()
            NlineEntrada.XValues.FillFromDataTable(dt, "Date_Time")

            NlineSaida1.Values.Clear()
            NlineSaida1.Values.FillFromDataTable(dt, "Saida1")
            NlineSaida1.XValues.Clear()
            NlineSaida1.XValues.FillFromDataTable(dt, "Date_Time")

            NlineTemperatura.Values.Clear()
            NlineTemperatura.Values.FillFromDataTable(dt, "Temperatura")
            NlineTemperatura.XValues.Clear()
            NlineTemperatura.XValues.FillFromDataTable(dt, "Date_Time")

            If lintEquipType = cintEquipWUC221 Then
                NlineSaida2.Values.Clear()
                NlineSaida2.Values.FillFromDataTable(dt, "Saida2")
                NlineSaida2.XValues.Clear()
                NlineSaida2.XValues.FillFromDataTable(dt, "Date_Time")
            End If

            Call AjusteScalaEixos()

            Dim m_DateTimeScale As New NDateTimeScaleConfigurator()

            m_DateTimeScale.EnableUnitSensitiveFormatting = False
            m_DateTimeScale.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            m_DateTimeScale.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
            m_DateTimeScale.LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, Drawing.FontStyle.Bold)
            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = m_DateTimeScale

            MostrarMarcador_Valor(NlineEntrada, False, False)
            NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, True)

            MostrarMarcador_Valor(NlineSaida1, False, False)
            NlineSaida1.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineSaida1.DisplayOnAxis(StandardAxis.SecondaryY, True)

            MostrarMarcador_Valor(NlineTemperatura, False, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, True)

            If lintEquipType = cintEquipWUC221 Then
                MostrarMarcador_Valor(NlineSaida2, False, False)
                NlineSaida2.DisplayOnAxis(StandardAxis.PrimaryY, False)
                NlineSaida2.DisplayOnAxis(StandardAxis.SecondaryY, False)
                NlineSaida2.DisplayOnAxis(m_BrownAxis.AxisId, True)
            End If

            If m_Chart Is Nothing Then Exit Sub

            ' Get the Begin and End of the first pagingViews by
            ' 'real' values scrolled depending on small change.

            Dim ldtDataFinal As Date = CDate(dt.Rows(dt.Rows.Count - 1).Item("Date_Time"))
            Dim ldtDataInicial As Date = CDate(dt.Rows(0).Item("Date_Time"))
            Dim ldtDiff As TimeSpan = ldtDataFinal - ldtDataInicial
            Dim dateTimeAxisPagingView2 As NDateTimeAxisPagingView

            ' The window starts at the first row and covers the span in its largest whole unit.
            ' SmallChange is a twentieth of that in the next smaller unit, using integer division:
            ' 3 days give 72 h \ 20 = 3 h, 5 h give 300 min \ 20 = 15 min, and 10 min give 600 s \
            ' 20 = 30 s. Smaller parts are dropped, so 2 days 6 h shows a two-day window.
            If ldtDiff.Days > 0 Then

                ' it represents how much will be scrolled after the
                ' virtual scrollbar value is changed.
                Dim nTimeScrolled As New TimeSpan(0, ldtDiff.Days, 0)
                dateTimeAxisPagingView2 = New NDateTimeAxisPagingView(ldtDataInicial, New NDateTimeSpan(Fix(ldtDiff.Days), NDateTimeUnit.Day))
                dateTimeAxisPagingView2.SmallChange = New NDateTimeSpan((ldtDiff.Days * 24) \ 20, NDateTimeUnit.Hour)
                dateTimeAxisPagingView2.Enabled = True
                dateTimeAxisPagingView2.AutoSmallChange = True
            ElseIf ldtDiff.Hours > 0 Then

                ' it represents how much will be scrolled after the
                ' virtual scrollbar value is changed.
                Dim nTimeScrolled As New TimeSpan(0, ldtDiff.Hours, 0)
                dateTimeAxisPagingView2 = New NDateTimeAxisPagingView(ldtDataInicial, New NDateTimeSpan(Fix(ldtDiff.Hours), NDateTimeUnit.Hour))
                dateTimeAxisPagingView2.SmallChange = New NDateTimeSpan((ldtDiff.Hours * 60) \ 20, NDateTimeUnit.Minute)
                dateTimeAxisPagingView2.Enabled = True
                dateTimeAxisPagingView2.AutoSmallChange = True

            ElseIf ldtDiff.Minutes > 0 Then

                ' it represents how much will be scrolled after the
                ' virtual scrollbar value is changed.
                Dim nTimeScrolled As New TimeSpan(0, ldtDiff.Minutes, 0)
                dateTimeAxisPagingView2 = New NDateTimeAxisPagingView(ldtDataInicial, New NDateTimeSpan(Fix(ldtDiff.Minutes), NDateTimeUnit.Minute))
                dateTimeAxisPagingView2.SmallChange = New NDateTimeSpan((ldtDiff.Minutes * 60) \ 20, NDateTimeUnit.Second)
                dateTimeAxisPagingView2.Enabled = True
                dateTimeAxisPagingView2.AutoSmallChange = True

            End If

            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = dateTimeAxisPagingView2
            ' Unlike SubUpdateWUC211Chart, this path shows the scroll bar so the user can page
            ' through the history.
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool)

            ' fblnControlChart, raised at the start, keeps the picker writes below from triggering
            ' SubUpdateScalaTempoXFromDateTimePicker.
            lblTimeInicial.Text = Format(ldtDataInicial, "HH:mm:ss")
            dtpTimeInicial.Value = ldtDataInicial
            dtpDataInicial.Value = ldtDataInicial

            ' This equals ldtDataInicial. The duration box therefore gets the span, whole days
            ' counted as hours.
            Dim ldtDataIniCalc As Date = ldtDataFinal - ldtDiff

            lblTimeFinal.Text = Format(ldtDataFinal, "HH:mm:ss")
            dtpTimeFinal.Value = ldtDataFinal
            dtpDataFinal.Value = ldtDataFinal
            MaskedTextBox1.Text = Format(Fix((ldtDataFinal - ldtDataIniCalc).TotalHours), "00") & ":" & Format((ldtDataFinal - ldtDataIniCalc).Minutes, "00") & ":" & Format((ldtDataFinal - ldtDataIniCalc).Seconds, "00")

            Call ShowSeriesChart()

            chartControl.Refresh()

            cnnCADR.Dispose()
            cmdCADR.Dispose()
            odaCADR.Dispose()

            dt.Dispose()

            fblnControlChart = False

            ' Runs after the load so that ScrollBar_ValueChanged can match rows by their text
            ' time, even in files whose table lacked that column.
            Call Sub_CheckFieldDate_Time_Text()
            ' carrega o 8 pontos alem dos minimos e maximos do eixo Y ( escala de - para +)
            ' ======================================================================================
            ' ======================================================================================
            fdbdMaxValueEntrada = NlineEntrada.Values(NlineEntrada.Values.FindMaxValue)
            fdbdMinValueEntrada = NlineEntrada.Values(NlineEntrada.Values.FindMinValue)

            fdbdMaxValueSaida1 = NlineSaida1.Values(NlineSaida1.Values.FindMaxValue)
            fdbdMinValueSaida1 = NlineSaida1.Values(NlineSaida1.Values.FindMinValue)

            fdbdMaxValueTAMB = NlineTemperatura.Values(NlineTemperatura.Values.FindMaxValue)
            fdbdMinValueTAMB = NlineTemperatura.Values(NlineTemperatura.Values.FindMinValue)

            Dim lintTam As Integer = 0

            If lintEquipType = cintEquipWUC221 Then
                fdbdMaxValueSaida2 = NlineSaida2.Values(NlineSaida2.Values.FindMaxValue)
                fdbdMinValueSaida2 = NlineSaida2.Values(NlineSaida2.Values.FindMinValue)
                lintTam = 7
            Else
                lintTam = 5
            End If

            ' New Integer(n) has n + 1 slots: six (indexes 0 to 5) for three series and eight for
            ' four. CInt rounds halves to even, so 2.5 becomes 2 and 3.5 becomes 4.
            Dim arr As Array = New Integer(lintTam) {}
            arr.SetValue(CInt(fdbdMaxValueEntrada), 0)
            arr.SetValue(CInt(fdbdMaxValueSaida1), 1)
            arr.SetValue(CInt(fdbdMaxValueTAMB), 2)
            arr.SetValue(CInt(fdbdMinValueTAMB), 3)
            arr.SetValue(CInt(fdbdMinValueEntrada), 4)
            arr.SetValue(CInt(fdbdMinValueSaida1), 5)

            If lintEquipType = cintEquipWUC221 Then
                arr.SetValue(CInt(fdbdMaxValueSaida2), 6)
                arr.SetValue(CInt(fdbdMinValueSaida2), 7)
            End If

            ' After the ascending sort, the last slot holds the overall maximum and slot 0 the
            ' overall minimum. For example, maxima 50, 20, 30 and minima 10, -5, 0 sort to -5, 0,
            ' 10, 20, 30, 50, giving min -5 and max 50.
            Call ordenacaoPorInsercao(arr)
            fdblValorMax = arr(lintTam)
            fdblValorMin = arr(0)

        Catch ex2 As IndexOutOfRangeException

            ' An empty table fails at the last-row lookup. This handler resets the flag and shows
            ' no message.
            fblnControlChart = False

        Catch ex As Exception

            fblnControlChart = False
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)

        End Try

    End Sub

    ''' <summary>
    ''' Sorts an Array of integers ascending, in place, by insertion. Each element from index 1 on
    ''' is lifted out, and larger earlier elements shift one slot right until its place is found.
    ''' For example, 3,1,2 becomes 1,3,2 after index 1 and 1,2,3 after index 2. Arrays of zero or
    ''' one element are left unchanged. Values are compared through CInt.
    ''' </summary>
    Private Sub ordenacaoPorInsercao(ByRef arr As Array)

        Dim x As Integer = 0
        Dim j As Integer = 0
        Dim k As Integer = 0

        Dim lintSize As Integer = (arr.Length) - 1
        For j = 1 To lintSize

            x = arr.GetValue(j)
            k = j - 1

            While (k >= 0) AndAlso CInt(arr.GetValue(k)) > x
                arr.SetValue(arr.GetValue(k), k + 1)
                k = k - 1
            End While

            arr.SetValue(x, k + 1)

        Next

    End Sub

    ''' <summary>
    ''' Gives each vertical axis a fresh linear scale in its color, with labels formatted #0.## (3
    ''' shows as 3, 7.25 as 7.25, 1.999 as 2). Both loaders call it before attaching the series, so
    ''' earlier scale settings on these axes are replaced.
    ''' </summary>
    Private Sub AjusteScalaEixos()

        Dim lintEquipType As Integer = 0
        Dim lstrNome As String = ""
        Call Sub_GetIDandNomeEqui(lintEquipType, lstrNome)

        'axe vermelho
        Dim scaleConf1 As New NLinearScaleConfigurator()
        m_RedAxis.ScaleConfigurator = scaleConf1
        scaleConf1.RulerStyle.FillStyle = New NColorFillStyle(Color.Red)
        scaleConf1.RulerStyle.BorderStyle.Color = Color.Red
        scaleConf1.InnerMajorTickStyle.LineStyle.Color = Color.Red
        scaleConf1.OuterMajorTickStyle.LineStyle.Color = Color.Red
        scaleConf1.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        scaleConf1.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Red)
        scaleConf1.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        'axe verde
        scaleConf1 = New NLinearScaleConfigurator()
        m_GreenAxis.ScaleConfigurator = scaleConf1
        scaleConf1.RulerStyle.FillStyle = New NColorFillStyle(Color.Green)
        scaleConf1.RulerStyle.BorderStyle.Color = Color.Green
        scaleConf1.InnerMajorTickStyle.LineStyle.Color = Color.Green
        scaleConf1.OuterMajorTickStyle.LineStyle.Color = Color.Green
        scaleConf1.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Green)
        scaleConf1.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        'axe azul
        scaleConf1 = New NLinearScaleConfigurator()
        m_BlueAxis.ScaleConfigurator = scaleConf1
        scaleConf1.RulerStyle.FillStyle = New NColorFillStyle(Color.Blue)
        scaleConf1.RulerStyle.BorderStyle.Color = Color.Blue
        scaleConf1.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        scaleConf1.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        scaleConf1.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Blue)
        scaleConf1.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        'axe marrom
        If lintEquipType = cintEquipWUC221 Then
            scaleConf1 = New NLinearScaleConfigurator()
            m_BrownAxis.ScaleConfigurator = scaleConf1
            scaleConf1.RulerStyle.FillStyle = New NColorFillStyle(Color.Brown)
            scaleConf1.RulerStyle.BorderStyle.Color = Color.Brown
            scaleConf1.InnerMajorTickStyle.LineStyle.Color = Color.Brown
            scaleConf1.OuterMajorTickStyle.LineStyle.Color = Color.Brown
            scaleConf1.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Brown)
            scaleConf1.LabelValueFormatter = New NNumericValueFormatter("#0.##")
        End If

    End Sub

    ''' <summary>
    ''' When m_DateTimeScale is set, switches that scale to unit-sensitive formatting limited to
    ''' seconds, minutes, hours and days. The ArrayList is copied into a typed NDateTimeUnit array
    ''' because AutoDateTimeUnits takes one.
    ''' </summary>
    Private Sub UpdateDateTimeScale()
        ' Update the date time scale configurator.

        If m_DateTimeScale Is Nothing Then Exit Sub

        Dim autoDateTimeUnits As New ArrayList(New NDateTimeUnit() {NDateTimeUnit.Second, NDateTimeUnit.Minute, NDateTimeUnit.Hour, NDateTimeUnit.Day})

        Dim units As NDateTimeUnit() = New NDateTimeUnit(autoDateTimeUnits.Count - 1) {}
        For i As Integer = 0 To units.Length - 1
            Try
                units(i) = CType(autoDateTimeUnits(i), NDateTimeUnit)
            Catch ex As Exception
            End Try
        Next i

        m_DateTimeScale.EnableUnitSensitiveFormatting = True
        m_DateTimeScale.AutoDateTimeUnits = units

        m_Chart.Refresh()
    End Sub


    ''' <summary>
    ''' Adds a line series to m_Chart, so m_Chart must be assigned first. The series plots against X
    ''' values rather than point indexes, and darkColor colors the line, the marker border and the
    ''' marker fill. Data labels show the value and label, and markers are cylinders 2% of the
    ''' parent size; the loaders turn both off through MostrarMarcador_Valor.
    ''' </summary>
    Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As NLineSeries

        Dim line As NLineSeries = ( _
            m_Chart.Series.Add(SeriesType.Line))
        line.UseXValues = True

        line.BorderStyle.Color = darkColor

        line.DataLabelStyle.Format = "<value> <label>"
        line.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
        line.DataLabelStyle.ArrowStrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
        line.DataLabelStyle.ArrowLength = New NLength(2.5F, NRelativeUnit.ParentPercentage)
        line.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8)
        line.DataLabelStyle.Visible = True

        line.InflateMargins = True

        'marcadores
        line.MarkerStyle.Visible = True
        line.MarkerStyle.BorderStyle.Color = darkColor
        line.MarkerStyle.FillStyle = New NColorFillStyle(darkColor)
        line.MarkerStyle.PointShape = PointShape.Cylinder

        line.MarkerStyle.Width = New NLength(2, NRelativeUnit.ParentPercentage)
        line.MarkerStyle.Height = New NLength(2, NRelativeUnit.ParentPercentage)

        Return line
    End Function

    ''' <summary>
    ''' Turns a series' markers and data labels on or off. No value is returned, and callers ignore
    ''' the result.
    ''' </summary>
    Private Function MostrarMarcador_Valor(ByVal line As NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)

        line.MarkerStyle.Visible = pblnMarcador
        line.DataLabelStyle.Visible = pblnValor

    End Function

    ''' <summary>
    ''' Starts logging only when bit &amp;H1 of gintOnLineStatus is set and a history file path is
    ''' present. It sets bit &amp;H4, which the interactivity handler reads as logging active, and
    ''' locks the start and history buttons until cmdParar_Click.
    ''' </summary>
    Private Sub cmdIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click

        If (gintOnLineStatus And &H1) = 0 Then
            ' The message text is looked up by number, offset by gintLanguage.
            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Nothing and an empty path are tested separately, because reading Length on Nothing would
        ' throw.
        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr & "Favor clicar no botão '" & "Histórico" & "' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr & "Favor clicar no botão '" & "Histórico" & "' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        cmdIniciar.Enabled = False
        cmdHistorico.Enabled = False
        cmdParar.Enabled = True
        gintOnLineStatus = gintOnLineStatus Or &H4

    End Sub

    ''' <summary>
    ''' Ignored unless logging was started, which is shown by the start button being disabled.
    ''' </summary>
    Private Sub cmdParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParar.Click

        If cmdIniciar.Enabled = True Then Exit Sub

        cmdIniciar.Enabled = True
        cmdHistorico.Enabled = True
        cmdParar.Enabled = False
        ' &HFFFFFFFF is the Integer -1, so &H4 Xor it sets every bit except &H4, and the And
        ' clears only that bit. A status of 7 becomes 3.
        gintOnLineStatus = gintOnLineStatus And (&H4 Xor &HFFFFFFFF)

    End Sub

    Private Sub cmdHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click

        Dim lintEquipType As Integer = 0
        Dim lstrNome As String = ""
        Call Sub_GetIDandNomeEqui(lintEquipType, lstrNome)

        frmHistorico.Show()

    End Sub

    Private Sub dtpDataInicial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataInicial.ValueChanged

        ' Each picker change re-derives the window from the pickers and then records the new
        ' value.
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtDataInicial = dtpDataInicial.Value

    End Sub
    Private Sub dtpTimeFinal_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.CausesValidationChanged

    End Sub

    Private Sub dtpTimeFinal_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.Enter

    End Sub
    Private Sub dtpTimeFinal_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles dtpTimeFinal.Invalidated

    End Sub
    Private Sub dtpTimeFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.ValueChanged

        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeFinal = dtpTimeFinal.Value

    End Sub

    Private Sub dtpDataFinal_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dtpDataFinal.MouseDown

    End Sub

    Private Sub dtpDataFinal_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpDataFinal.Validating

    End Sub

    Private Sub dtpDataFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataFinal.ValueChanged

        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtDataFinal = dtpDataFinal.Value

    End Sub

    Private Sub dtpTimeInicial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeInicial.ValueChanged

        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeInicial = dtpTimeInicial.Value

    End Sub

    ''' <summary>
    ''' Shared by both axis cursors. It shows the X cursor as a date from its OLE value and Y
    ''' rounded to three decimals.
    ''' </summary>
    Private Sub OnValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        XAxisTextBox.Text = Date.FromOADate(m_HorizontalAxisCursor.Value)
        YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString

    End Sub

    ''' <summary>
    ''' Sets all four pickers to the current moment while fblnControlChart is raised, so their
    ''' ValueChanged handlers return early. It then titles the form with the equipment name and
    ''' fills the combos.
    ''' </summary>
    Private Sub frmWUC211_Chart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        fblnControlChart = True

        dtpDataInicial.Value = Now()
        dtpTimeFinal.Value = Now()
        dtpDataFinal.Value = Now()
        dtpTimeInicial.Value = Now()

        dtDataInicial = dtpDataInicial.Value
        dtTimeInicial = dtpTimeInicial.Value
        dtDataFinal = dtpDataFinal.Value
        dtTimeFinal = dtpTimeFinal.Value


        Dim lintEquipType As Integer = 0
        Dim lstrNome As String = ""
        Call Sub_GetIDandNomeEqui(lintEquipType, lstrNome)

        Me.Text = lstrNome & " Trend"

        Call Sub_LoadControls()
        fblnControlChart = False

    End Sub

    ''' <summary>
    ''' When the text column is missing, it is added and filled row by row from Date_Time, converted
    ''' by DAO. The wait cursor is restored on both paths; an error is shown.
    ''' </summary>
    Private Sub Sub_CheckFieldDate_Time_Text()

        Dim dbNewFile As DAO.Database = Nothing

        Try

            Application.UseWaitCursor = True

            Dim lintEquipType As Integer = 0
            Dim lstrNome As String = ""
            Call Sub_GetIDandNomeEqui(lintEquipType, lstrNome)


            dbNewFile = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

            ' The column test runs on every call, but the fill runs only when the column is
            ' absent, which is the case at most once per table.
            If MOD_FunBool_CampoExistente(dbNewFile, "[" & lstrNome & "_Grafico]", "Date_Time_Text") = False Then

                Mod_SubAdicionaCampo(dbNewFile, "[" & lstrNome & "_Grafico]", "Date_Time_Text", DAO.DataTypeEnum.dbText, 255, False, False, False)
                Dim rs As DAO.Recordset
                Dim lstrSelect

                lstrSelect = "SELECT * FROM " & "[" & lstrNome & "_Grafico]"
                lstrSelect = lstrSelect & " ORDER BY IndexTotal ASC;"

                rs = dbNewFile.OpenRecordset(lstrSelect, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If rs.EOF = False Then

                    Do While rs.EOF = False
                        rs.Edit()
                        rs.Fields("Date_Time_Text").Value = rs.Fields("Date_Time").Value
                        rs.Update()
                        rs.MoveNext()
                    Loop

                    rs.MoveLast()

                End If


                rs.Close()

            End If

            dbNewFile.Close()

            Application.UseWaitCursor = False

            Exit Sub
        Catch ex As Exception
            Application.UseWaitCursor = False
            Try
                If dbNewFile IsNot Nothing Then dbNewFile.Close()
            Catch
            End Try
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try


    End Sub

    ''' <summary>
    ''' Fills the pen, interactivity and snap-mode combos, creates the two axis cursors and selects
    ''' the chart. Other code uses the combo indexes as codes: pen 0 to 3 pick the red, green, blue
    ''' and brown axes, interactivity index 3 is Scroll Bar, and snap indexes go straight to
    ''' AxisValueSnapMode. The item order must therefore stay as written.
    ''' </summary>
    Private Sub Sub_LoadControls()

        Dim lintEquipType As Integer = 0
        Dim lstrNome As String = ""
        Call Sub_GetIDandNomeEqui(lintEquipType, lstrNome)

        ' Pen style combo.
        CursorPen.Items.Add("Entrada")
        CursorPen.Items.Add("Saída 1")
        CursorPen.Items.Add("Temperatura")
        If lintEquipType = cintEquipWUC221 Then
            CursorPen.Items.Add("Saída 2")
            chkSaida2.Visible = True
            txtSaida2.Visible = True
        End If

        ' Interactivity combo.
        InteractivityToolComboBox.Items.Add("None")
        InteractivityToolComboBox.Items.Add("Data Zoom")
        InteractivityToolComboBox.Items.Add("Data Cursor")
        InteractivityToolComboBox.Items.Add("Scroll Bar")
        InteractivityToolComboBox.Items.Add("Zoom")
        InteractivityToolComboBox.Items.Add("Offset")

        ' Horizontal axis snap mode combo.
        HorizontalAxisSnapModeComboBox.Items.Add("None")
        HorizontalAxisSnapModeComboBox.Items.Add("Ruler")
        HorizontalAxisSnapModeComboBox.Items.Add("Major ticks")
        HorizontalAxisSnapModeComboBox.Items.Add("Minor ticks")
        HorizontalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

        ' Vertical axis snap mode combo.
        VerticalAxisSnapModeComboBox.Items.Add("None")
        VerticalAxisSnapModeComboBox.Items.Add("Ruler")
        VerticalAxisSnapModeComboBox.Items.Add("Major ticks")
        VerticalAxisSnapModeComboBox.Items.Add("Minor ticks")
        VerticalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

        m_Chart = chartControl.Charts(0)
        m_HorizontalAxisCursor = New NAxisCursor()
        m_HorizontalAxisCursor.BeginEndAxis = 0
        ' Both cursors report their moves through OnValueChanged.
        AddHandler m_HorizontalAxisCursor.ValueChanged, AddressOf Me.OnValueChanged
        m_VerticalAxisCursor = New NAxisCursor()
        m_VerticalAxisCursor.BeginEndAxis = 2
        AddHandler m_VerticalAxisCursor.ValueChanged, AddressOf Me.OnValueChanged

        ' Setting these raises their change handlers. CursorPen index 0 runs
        ' UpdateCursorFromControls, which assigns primaryXAxis and primaryYAxis. That must happen
        ' before InteractivityToolComboBox index 0, whose handler clears the cursors on those
        ' axes.
        MouseMoveCheckBox.Checked = True
        CursorPen.SelectedIndex = 0
        InteractivityToolComboBox.SelectedIndex = 0
        HorizontalAxisSnapModeComboBox.SelectedIndex = 0
        VerticalAxisSnapModeComboBox.SelectedIndex = 0

        chartControl.Controller.Selection.Clear()
        Dim chart As NChart = chartControl.Charts(0)
        chartControl.Controller.Selection.Add(chart)

    End Sub

    ''' <summary>
    ''' Moves the two cursors to the axes of the selected pen, applies the snap and mouse-sync
    ''' settings, then rebuilds the range selection. The previous Y axis loses its cursors first, so
    ''' the cursor does not stay on the axis chosen before.
    ''' </summary>
    Private Sub UpdateCursorFromControls()
        Try

            Dim lintEquipType As Integer = 0
            Dim lstrNome As String = ""
            Call Sub_GetIDandNomeEqui(lintEquipType, lstrNome)
            m_HorizontalAxisCursor.AxisValueSnapMode = HorizontalAxisSnapModeComboBox.SelectedIndex
            m_VerticalAxisCursor.AxisValueSnapMode = VerticalAxisSnapModeComboBox.SelectedIndex
            If primaryYAxis IsNot Nothing Then primaryYAxis.Cursors.Clear()

            ' For cintEquipWUC211, pens 0 to 2 are handled. The other branch adds pen 3, the brown
            ' Saida2 axis.
            If lintEquipType = cintEquipWUC211 Then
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

            ' Sync flags start at None and are ORed in for each checked box. For example, Down and
            ' Move checked give Down Or Move.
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

            Dim cartesianChartFromNode As NCartesianChart = chartControl.Charts(0)
            cartesianChartFromNode.RangeSelections.Clear()

            ' The range selections are cleared and a single one is added, with snap modes matching
            ' the cursors.
            Dim rs As NRangeSelection = New NRangeSelection

            rs.HorizontalAxisId = 2
            rs.VerticalAxisId = 0
            rs.HorizontalAxisValueSnapMode = HorizontalAxisSnapModeComboBox.SelectedIndex
            rs.VerticalAxisValueSnapMode = VerticalAxisSnapModeComboBox.SelectedIndex

            cartesianChartFromNode.RangeSelections.Add(rs)

        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the three unit option buttons. It enables only the spinner of the checked unit and
    ''' rebuilds the window through SubUpdateScalaTempoX. A switch between buttons raises it twice:
    ''' once for the button losing its check and once for the one gaining it.
    ''' </summary>
    Private Sub optMinutos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMinutos.CheckedChanged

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

    Private Sub nUDMinutos_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDMinutos.ValueChanged

        ' A spinner change re-anchors the window at the final picker moment.
        Call SubUpdateScalaTempoX()

    End Sub

    Private Sub nUDHoras_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDHoras.ValueChanged

        Call SubUpdateScalaTempoX()

    End Sub

    Private Sub chkShowScale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowScale.CheckedChanged

        ' Applied only when logging is not running, which is shown by the start button being
        ' enabled.
        If cmdIniciar.Enabled Then
            ShowScale(chkShowScale.Checked)
            chartControl.Refresh()
        End If

    End Sub

    Private Sub chkScroll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If cmdIniciar.Enabled Then
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True
            m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True
            chartControl.Refresh()
        End If

    End Sub

    Private Sub chartControl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartControl.MouseDown

        vertAxisCursor.AxisValueSnapMode = AxisValueSnapMode.SnapToMinorTicks
        horzAxisCursor.AxisValueSnapMode = AxisValueSnapMode.SnapToMinorTicks

    End Sub

    ''' <summary>
    ''' Replaces the chart's interactive tools with the one chosen: the list is cleared and the new
    ''' tool added at the end. Data Cursor attaches the two cursors; the other modes clear them from
    ''' primaryXAxis and primaryYAxis, which UpdateCursorFromControls must already have set. The X
    ''' scroll bar is shown only in Scroll Bar mode while not logging, and the other modes hide it.
    ''' </summary>
    Private Sub InteractivityToolComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InteractivityToolComboBox.SelectedIndexChanged
        Try

            Dim t As NTool = Nothing

            Select Case InteractivityToolComboBox.SelectedIndex
                Case 0
                    ' No interactivity.
                    t = New NAxisScrollTool()
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    Exit Select

                Case 1
                    ' add data zoom
                    Dim sTool As New NAxisScrollTool()
                    chartControl.Controller.Tools.Add(sTool)

                    Dim chart As NChart = chartControl.Charts(0)
                    t = m_DataZoomTool

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    Exit Select

                Case 2
                    ' Data Cursor.
                    t = m_DataCursorTool
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Exit Select

                Case 3
                    ' Scroll Bar.
                    If (gintOnLineStatus And &H4) = &H4 Then
                        MsgBox("Esta função faz parar a atualização no gráfico, porem ainda continua em estado de logging!", MsgBoxStyle.Exclamation)
                    End If
                    t = New NAxisScrollTool()
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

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
                    ' Zoom.
                    t = New NZoomTool()
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    Exit Select

                Case 5
                    ' Offset.
                    t = New NOffsetTool()
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    Exit Select
            End Select

            If InteractivityToolComboBox.SelectedIndex <> 3 Then
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
            End If
            chartControl.Controller.Tools.Clear()
            chartControl.Controller.Tools.Add(t)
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
    ''' Reloads the history sequence, clears the cursors and turns off Y paging. It then gives the
    ''' red primary Y axis a fixed range from the overall minimum and maximum that
    ''' SubHistoricoWUC211Chart computed.
    ''' </summary>
    Private Sub ResetAxesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetAxesButton.Click

        Application.UseWaitCursor = True

        Dim primaryXAxis1 As NAxis

        Call SubHistoricoWUC211Chart()

        primaryXAxis1 = chartControl.Charts(0).Axis(StandardAxis.PrimaryY)
        primaryXAxis.Cursors.Clear()
        primaryYAxis.Cursors.Clear()

        chartControl.Charts(0).Axis(StandardAxis.PrimaryY).PagingView.Enabled = False
        If chkShowScale.Checked Then chkShowScale.Checked = False

        If chkShowScale.Checked Then
            If fdbdMinValueEntrada = fdbdMaxValueEntrada Then fdbdMaxValueEntrada = fdbdMinValueEntrada + 10
            primaryXAxis1.View = New NRangeAxisView(New NRange1DD(CType(fdbdMinValueEntrada, Double), CType(fdbdMaxValueEntrada, Double)), True, True)
        Else
            ' Equal minimum and maximum would give a zero-width range, so the top is raised by 10:
            ' a min and max of 20 become 20 to 30.
            If fdblValorMax = fdblValorMin Then fdblValorMax = fdblValorMin + 10
            primaryXAxis1.View = New NRangeAxisView(New NRange1DD(CType(fdblValorMin, Double), CType(fdblValorMax, Double)), True, True)
        End If

        ' Setting the box True and then False raises two CheckedChanged events. When the start
        ' button is enabled, these run ShowScale(True) and then ShowScale(False), leaving the
        ' colored axes hidden and the series on the red axis.
        If chkShowScale.Checked Then
            chkShowScale.Checked = False
        Else
            chkShowScale.Checked = True
            chkShowScale.Checked = False

        End If

        chartControl.Refresh()

        Application.UseWaitCursor = False

    End Sub

    Private Sub chartControl_PaddingChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chartControl.PaddingChanged

    End Sub
    ''' <summary>
    ''' Saves the chart as a 500 by 400 JPEG at screen resolution and puts the same image on the
    ''' clipboard. A failure shows a message.
    ''' </summary>
    Private Sub cmdSaveChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveChart.Click

        ' Export.
        Using dialog As New SaveFileDialog()
            Try
                dialog.InitialDirectory = gstrAppPath & "Working"
                dialog.Filter = ("(*.jpg)" & "|*.jpg")
                dialog.Title = "Salvar gráfico."
                If dialog.ShowDialog(Me) = DialogResult.OK Then
                    Dim fileName As String = dialog.FileName
                    chartControl.ImageExporter.SaveToFile(fileName, New NSize(500, 400), NResolution.ScreenResolution, New NJpegImageFormat())
                    chartControl.ImageExporter.CopyToClipboard(New NJpegImageFormat())

                End If
            Catch ex As Exception
                MsgBox("Não foi possível salvar a figura.", MsgBoxStyle.Exclamation)

            End Try
        End Using


    End Sub

    Private Sub nUDDias_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDDias.ValueChanged

    End Sub

    Private Sub optHoras_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optHoras.CheckedChanged
        ' Delegates to the handler shared by the three unit buttons.
        Call optMinutos_CheckedChanged(sender, e)
    End Sub



    Private Sub optDias_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDias.CheckedChanged
        Call optMinutos_CheckedChanged(sender, e)
    End Sub

    Private Sub dtpDataFinal_CausesValidationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataFinal.CausesValidationChanged

    End Sub

    ''' <summary>
    ''' Draws one page: the header at the top of the margin box, the footer at its bottom and the
    ''' chart in between. For example, a margin box 1000 units tall with a 23-unit header and footer
    ''' leaves 954 units for the chart, starting 23 below the top.
    ''' </summary>
    Private Sub OnPrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        ' text to be printed as header or footer

        ' size of the page without the margins
        Dim pageSize As New RectangleF(ev.MarginBounds.Left, ev.MarginBounds.Top, ev.MarginBounds.Width, ev.MarginBounds.Height)

        ' print the header
        Dim myHeaderText As String = "Custom Header"
        Dim myFooterText As String = "Custom Footer"
        Dim font As New Font("Arial", 15)
        Dim brush As Brush = New SolidBrush(Color.Black)

        Dim headerTextSize As SizeF = ev.Graphics.MeasureString(myHeaderText, font)
        Dim footerTextSize As SizeF = ev.Graphics.MeasureString(myFooterText, font)

        Dim headerRect As New RectangleF(pageSize.Left, pageSize.Top, pageSize.Width, headerTextSize.Height)
        ev.Graphics.DrawString(myHeaderText, font, brush, headerRect)

        ' Print the chart
        Dim chartRect As New NRectangleF(pageSize.Left, headerRect.Bottom, pageSize.Width, pageSize.Height - headerTextSize.Height - footerTextSize.Height)

        Dim view As New NChartPrintView(chartControl.Document, ev.Graphics)
        view.Print(chartRect)
        view.Dispose()

        ' print the footer
        Dim footerRect As New RectangleF(pageSize.Left, pageSize.Bottom - footerTextSize.Height, pageSize.Width, footerTextSize.Height)
        ev.Graphics.DrawString(myFooterText, font, brush, footerRect)

        ' clean up
        font.Dispose()
        brush.Dispose()


    End Sub

    ''' <summary>
    ''' Shows page setup and, unless it is cancelled, copies its settings into m_PrintDocument. It
    ''' then opens a print preview that renders through OnPrintPage.
    ''' </summary>
    Private Sub NButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButton1.Click
        Try


            Using pageDlg As New PageSetupDialog()
                pageDlg.PrinterSettings = Me.m_PrintDocument.PrinterSettings
                pageDlg.PageSettings = Me.m_PrintDocument.DefaultPageSettings

                If pageDlg.ShowDialog() = DialogResult.Cancel Then
                    Return
                End If

                Me.m_PrintDocument.PrinterSettings = pageDlg.PrinterSettings
                Me.m_PrintDocument.DefaultPageSettings = pageDlg.PageSettings
            End Using

            Using ppvDlg As New System.Windows.Forms.PrintPreviewDialog()
                ppvDlg.Document = Me.m_PrintDocument
                ppvDlg.ShowDialog()
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
End Class
