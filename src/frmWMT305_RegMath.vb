' Shows two linearization tables, XS and RS, as line charts with draggable points, and lets the
' user edit a sub-range of each before writing it back to the grids of frmWBT306_Config. The
' constructor fills each local grid from the config rows picked by the initial and final spin
' boxes, then builds each chart from its local grid. ChangeData_XS/RS redraw only from the local
' grid. Dragging a point, editing a cell or moving a spin box each changes the local grid first
' and then redraws. Load records the spin range in the m_min/m_max fields and enables the spin
' handlers, which keep the grid rows and that range in step. Validar copies the values back by
' point number, and Cancelar discards them.
Imports MathNet
Imports Nevron.Chart.WinForm
Imports Nevron.Chart
Imports Nevron.GraphicsCore
Imports System.Drawing
Imports MathNet.Numerics.Differentiation
Imports MathNet.Numerics.Integration
Imports System

''' <summary>
''' The form holds two parallel sets of grid, chart, spin boxes and handlers, one for XS and one for
''' RS. Each handler and helper reads and writes only its own side's controls and fields.
''' </summary>
Public Class frmWMT305_RegMath

    ''' <summary>
    ''' Kept as fields so InitializarGraficos can configure each tool, plot the data, and only then
    ''' attach the EndDrag handler.
    ''' </summary>
    Dim m_DataPointDragTool_XS As NDataPointDragTool
    Dim m_DataPointDragTool_RS As NDataPointDragTool

    ''' <summary>
    ''' These hold the 1-based, inclusive range of points currently in the local XS grid. The spin
    ''' handlers compare a new spin value against them to count how many rows to add or remove, then
    ''' update them one step per row.
    ''' </summary>
    Private m_maxData_XS As Decimal
    Private m_minData_XS As Decimal
    ''' <summary>
    ''' This is the same range bookkeeping for the RS grid and its two spin boxes.
    ''' </summary>
    Private m_maxData_RS As Decimal
    Private m_minData_RS As Decimal
    ''' <summary>
    ''' The flag is False until Load runs and False again after FormClosed. While it is False, a
    ''' valid spin change adds and removes no rows and leaves the m_min/m_max fields unchanged.
    ''' </summary>
    Private m_bInitOk As Boolean = False

    ''' <summary>
    ''' Clearing the flag before disposing means the spin handlers move no rows during or after
    ''' teardown.
    ''' </summary>
    Private Sub frmWBT306_RepGrafLin_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        m_bInitOk = False
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Captures the spin range the constructor already used to fill both grids. The handlers assume
    ''' these starting values match the rows in the grids. Setting the flag afterwards lets them
    ''' start reacting.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        m_maxData_XS = nUDNumFinalRegXS.Value
        m_minData_XS = nUDNumInicialRegXS.Value

        m_maxData_RS = nUDNumFinalRegRS.Value
        m_minData_RS = nUDNumInicialRegRS.Value

        m_bInitOk = True

        If sender Is Nothing OrElse e Is Nothing Then Exit Sub

    End Sub


    ''' <summary>
    ''' Runs once from the constructor. It copies the chosen config rows into both local grids, then
    ''' configures each chart, plots it and hooks its drag tool.
    ''' </summary>
    Private Sub InitializarGraficos()
        Dim m_chart As NChart
        Dim m_header As NLabel
        ' The grid is emptied first so that the copy below leaves exactly Final - Initial + 1
        ' rows, which ChangeData_XS expects.
        dgViewLinXS.Rows.Clear()
        With frmWBT306_Config.dgViewLinXS
            ' Spin values are 1-based point numbers and config rows are 0-based, so a range of
            ' 3..7 copies config rows 2..6. Columns 0, 1 and 2 are read by ChangeData_XS as label,
            ' X and Y.
            For k As Integer = Convert.ToInt32(nUDNumInicialRegXS.Value - 1) To Convert.ToInt32(nUDNumFinalRegXS.Value - 1)
                ' A start of 0 makes the first k equal -1. Exit Sub then leaves the whole method,
                ' so the RS grid and both charts are not set up.
                If k > -1 Then
                    Dim row = New String() {.Rows(k).Cells(0).Value, .Rows(k).Cells(1).Value, .Rows(k).Cells(2).Value}
                    dgViewLinXS.Rows.Add(row)
                Else
                    Exit Sub
                End If
            Next k
        End With
        ' The RS grid is filled the same way from the config RS grid, with the same 1-based to
        ' 0-based shift.
        dgViewLinRS.Rows.Clear()
        With frmWBT306_Config.dgViewLinRS
            For k As Integer = Convert.ToInt32(nUDNumInicialRegRS.Value - 1) To Convert.ToInt32(nUDNumFinalRegRS.Value - 1)
                If k > -1 Then
                    ' The same three columns (label, X, Y) are copied, in the order ChangeData_RS
                    ' reads them.
                    Dim row = New String() {.Rows(k).Cells(0).Value, .Rows(k).Cells(1).Value, .Rows(k).Cells(2).Value}
                    dgViewLinRS.Rows.Add(row)
                Else
                    Exit Sub
                End If
            Next k
        End With

        ' Chart 0 is the chart that ChangeData_XS and NovoXY_XS also use.
        m_chart = m_ChartControlXS.Charts(0)
        m_ChartControlXS.Settings.RenderDevice = RenderDevice.GDI
        m_ChartControlXS.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, Drawing.Color.White, Drawing.Color.FromArgb(234, 234, 244))
        m_chart.Width = 700
        m_chart.Height = 400

        '////////////////////////////////////////////////////////////////////////////////
        '// Create a header
        '////////////////////////////////////////////////////////////////////////////////
        m_header = m_ChartControlXS.Labels.AddHeader("Valor XS x BRIX")
        m_header.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 12, FontStyle.Italic)
        m_header.TextStyle.FillStyle = New NColorFillStyle(Drawing.Color.MidnightBlue)
        m_header.TextStyle.ShadowStyle.Type = ShadowType.Solid
        m_header.TextStyle.ShadowStyle.Color = Drawing.Color.White
        m_header.ContentAlignment = System.Drawing.ContentAlignment.BottomRight
        m_header.Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))


        '////////////////////////////////////////////////////////////////////////////////
        '// Add tools
        '////////////////////////////////////////////////////////////////////////////////

        'Add selector tool
        m_ChartControlXS.Controller.Tools.Add(New NSelectorTool())

        'Add data point drag tool
        m_DataPointDragTool_XS = New NDataPointDragTool()
        ' Both steps are 1, so drags move in whole units on each axis. Both directions are
        ' allowed, so a point's X and Y can both change.
        m_DataPointDragTool_XS.DepthAxisValue = 0
        m_DataPointDragTool_XS.HorizontalStep = 1
        m_DataPointDragTool_XS.VerticalStep = 1
        m_DataPointDragTool_XS.AllowHorizontalDragging = True
        m_DataPointDragTool_XS.AllowVerticalDragging = True

        m_ChartControlXS.Controller.Tools.Add(m_DataPointDragTool_XS)

        '////////////////////////////////////////////////////////////////////////////////
        '// Select the Chart object
        '////////////////////////////////////////////////////////////////////////////////
        m_ChartControlXS.Controller.Selection.Add(m_chart)

        '////////////////////////////////////////////////////////////////////////////////
        '// Configure scales
        '////////////////////////////////////////////////////////////////////////////////
        Dim scaleConfigurator As NStandardScaleConfigurator

        ' The X axis gets a new linear configurator before its title is set. The cast at the XS
        ' title lines reads this new object back, so this order is needed for the title to land on
        ' the configurator in use.
        m_chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = New NLinearScaleConfigurator()

        ' The Y axis keeps its existing configurator. The cast requires it to be an
        ' NStandardScaleConfigurator.
        scaleConfigurator = CType(m_chart.Axis(StandardAxis.PrimaryY).ScaleConfigurator, NStandardScaleConfigurator)
        scaleConfigurator.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270)
        scaleConfigurator.Title.Text = "BRIX"


        scaleConfigurator = CType(m_chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator, NStandardScaleConfigurator)
        scaleConfigurator.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 0)
        scaleConfigurator.Title.Text = "VALOR XS"

        ' The plot needs the grid filled above, because ChangeData_XS reads only from dgViewLinXS.
        ChangeData_XS()

        ' The handler is attached after the first plot, so each finished drag on the XS chart runs
        ' NovoXY_XS.
        AddHandler m_DataPointDragTool_XS.EndDrag, (Sub() NovoXY_XS())

        ' m_chart and m_header are reused here. From this point on they refer to the RS control's
        ' objects.
        m_chart = m_ChartControlRS.Charts(0)
        m_ChartControlRS.Settings.RenderDevice = RenderDevice.GDI
        m_ChartControlRS.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, Drawing.Color.White, Drawing.Color.FromArgb(234, 234, 244))
        m_chart.Width = 700
        m_chart.Height = 400

        '////////////////////////////////////////////////////////////////////////////////
        '// Create a header
        '////////////////////////////////////////////////////////////////////////////////
        m_header = m_ChartControlRS.Labels.AddHeader("Valor RS x BRIX")
        m_header.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 12, FontStyle.Italic)
        m_header.TextStyle.FillStyle = New NColorFillStyle(Drawing.Color.MidnightBlue)
        m_header.TextStyle.ShadowStyle.Type = ShadowType.Solid
        m_header.TextStyle.ShadowStyle.Color = Drawing.Color.White
        m_header.ContentAlignment = System.Drawing.ContentAlignment.BottomRight
        m_header.Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))


        '////////////////////////////////////////////////////////////////////////////////
        '// Add tools
        '////////////////////////////////////////////////////////////////////////////////

        'Add selector tool
        m_ChartControlRS.Controller.Tools.Add(New NSelectorTool())

        'Add data point drag tool
        m_DataPointDragTool_RS = New NDataPointDragTool()
        ' The RS drag tool uses the same whole-unit steps on both axes as the XS tool.
        m_DataPointDragTool_RS.DepthAxisValue = 0
        m_DataPointDragTool_RS.HorizontalStep = 1
        m_DataPointDragTool_RS.VerticalStep = 1
        m_DataPointDragTool_RS.AllowHorizontalDragging = True
        m_DataPointDragTool_RS.AllowVerticalDragging = True

        m_ChartControlRS.Controller.Tools.Add(m_DataPointDragTool_RS)

        '////////////////////////////////////////////////////////////////////////////////
        '// Select the Chart object
        '////////////////////////////////////////////////////////////////////////////////
        m_ChartControlRS.Controller.Selection.Add(m_chart)

        '////////////////////////////////////////////////////////////////////////////////
        '// Configure scales
        '////////////////////////////////////////////////////////////////////////////////

        m_chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = New NLinearScaleConfigurator()


        ' As on the XS side, the X configurator is replaced above, before it is read back for its
        ' title.
        scaleConfigurator = CType(m_chart.Axis(StandardAxis.PrimaryY).ScaleConfigurator, NStandardScaleConfigurator)
        scaleConfigurator.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270)
        scaleConfigurator.Title.Text = "BRIX"


        scaleConfigurator = CType(m_chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator, NStandardScaleConfigurator)
        scaleConfigurator.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 0)
        scaleConfigurator.Title.Text = "VALOR RS"

        ' The RS chart is plotted from the RS grid filled earlier, before its drag handler is
        ' attached.
        ChangeData_RS()

        AddHandler m_DataPointDragTool_RS.EndDrag, (Sub() NovoXY_RS())

    End Sub


    ''' <summary>
    ''' Rebuilds the XS chart from scratch from the local grid: it clears every series, adds one
    ''' line series and appends one point per grid row. The edit paths call it after changing the
    ''' grid, so the grid is the source and the chart follows it.
    ''' </summary>
    Private Sub ChangeData_XS()
        Dim m_chart As NChart

        m_chart = m_ChartControlXS.Charts(0)

        m_chart.Series.Clear()

        Dim m_series As NXYScatterSeries = Nothing
        ' The series is added as a line type and used as NXYScatterSeries, which allows an X value
        ' per point.
        m_series = CType(m_chart.Series.Add(SeriesType.Line), NXYScatterSeries)
        m_series.Name = "LINXS"
        m_series.MarkerStyle.Visible = True
        m_series.DataLabelStyle.Visible = True
        m_series.DataLabelStyle.Format = ("<label>")
        ' A single NDataPoint is refilled on each pass and handed to AddDataPoint.
        Dim datapoint As NDataPoint = New NDataPoint()

        ' With UseXValues on, the X entries set in the loop give each point its horizontal
        ' position.
        m_series.UseXValues = True

        With dgViewLinXS
            ' The loop reads Final - Initial + 1 rows, so a range of 3..7 reads grid rows 0..4.
            ' The grid must hold at least that many rows, or .Rows(k) throws.
            For k As Integer = 0 To Convert.ToInt32(nUDNumFinalRegXS.Value - nUDNumInicialRegXS.Value)
                ' Column 2 becomes the Y value (the BRIX axis), column 1 becomes X, and column 0
                ' becomes the label shown through the <label> format.
                datapoint(DataPointValue.Value) = .Rows(k).Cells(2).Value
                datapoint(DataPointValue.X) = .Rows(k).Cells(1).Value
                datapoint(DataPointValue.Label) = .Rows(k).Cells(0).Value
                m_series.AddDataPoint(datapoint)
            Next k
        End With

        m_ChartControlXS.Refresh()
    End Sub

    ''' <summary>
    ''' Same rebuild for the RS chart, reading dgViewLinRS with the RS spin range.
    ''' </summary>
    Private Sub ChangeData_RS()
        Dim m_chart As NChart

        m_chart = m_ChartControlRS.Charts(0)

        m_chart.Series.Clear()

        Dim m_series As NXYScatterSeries = Nothing
        m_series = CType(m_chart.Series.Add(SeriesType.Line), NXYScatterSeries)
        m_series.Name = "LINRS"
        m_series.MarkerStyle.Visible = True
        m_series.DataLabelStyle.Visible = True
        m_series.DataLabelStyle.Format = ("<label>")
        Dim datapoint As NDataPoint = New NDataPoint()

        m_series.UseXValues = True

        With dgViewLinRS
            ' The loop reads Final - Initial + 1 rows of the RS grid, with the same column mapping
            ' as the XS side.
            For k As Integer = 0 To Convert.ToInt32(nUDNumFinalRegRS.Value - nUDNumInicialRegRS.Value)
                datapoint(DataPointValue.Value) = .Rows(k).Cells(2).Value
                datapoint(DataPointValue.X) = .Rows(k).Cells(1).Value
                datapoint(DataPointValue.Label) = .Rows(k).Cells(0).Value
                m_series.AddDataPoint(datapoint)
            Next k
        End With

        m_ChartControlRS.Refresh()
    End Sub


    ''' <summary>
    ''' InitializarGraficos must come after InitializeComponent because it uses the designer-created
    ''' controls. It also reads the grids of frmWBT306_Config, which must already hold rows for the
    ''' spin range.
    ''' </summary>
    Public Sub New()

        InitializeComponent()
        InitializarGraficos()

    End Sub

    ''' <summary>
    ''' Runs at the end of each drag on the XS chart. It rewrites the local grid from the series'
    ''' current points, rounded to whole numbers, then redraws from the grid, which snaps the chart
    ''' to the rounded values.
    ''' </summary>
    Public Sub NovoXY_XS()
        Dim ua() As NDataPointDragTool
        '* recebe a posicao do mouse 
        Dim screenCoord As System.Drawing.Point
        screenCoord = Cursor.Position
        Dim X = screenCoord.X
        Dim series As NSeries
        Dim scattersrs As NDataSeriesCollection
        Dim graphser As NLineSeries

        If m_ChartControlXS.Controller.Selection.SelectedObjects.Count = 1 AndAlso TypeOf m_ChartControlXS.Controller.Selection.SelectedObjects(0) Is NDataPoint Then
            Dim selectedDataPoint As NDataPoint = CType(m_ChartControlXS.Controller.Selection.SelectedObjects(0), NDataPoint)
            Dim selectedDataPointIndex As Short = selectedDataPoint.IndexInSeries
            System.Diagnostics.Debug.WriteLine(String.Format("X:{0} Y:{1}", selectedDataPoint(DataPointValue.X), _
                selectedDataPoint(DataPointValue.Value)))
        End If

        ' Series(0) is the only series, because ChangeData_XS clears the chart before adding one.
        series = m_ChartControlXS.Charts(0).Series(0)
        Dim k As Single
        For j As Short = 0 To series.GetDataPointCount - 1
            k = series.Values(j)
        Next

        '*  data series for dragging
        scattersrs = New NDataSeriesCollection()
        ' The same series object is cast to different series types below to reach its Values,
        ' XValues and Labels.
        graphser = CType(series, NLineSeries)
        scattersrs.Add(graphser.Values, DataSeriesMask.Values)
        scattersrs.Add(CType(graphser, NXYScatterSeries).XValues, DataSeriesMask.XValues)
        scattersrs.Add(graphser.Labels, DataSeriesMask.Labels)

        '* running the series data points to write on data grid
        dgViewLinXS.Rows.Clear()
        For p As Short = 0 To CType(graphser, NXYZScatterSeries).GetDataPointCount - 1
            ' Math.Round with 0 digits rounds halves to even, so 152.5 becomes 152 and 153.5
            ' becomes 154. Here Y holds the X value and X1 holds the Y value.
            Dim Y As Single = Math.Round(CType(graphser, NXYScatterSeries).XValues(p), 0)
            Dim X1 As Single = Math.Round(CType(graphser, NSeries).Values(p), 0)
            Dim Label As String = CType(graphser, NSeries).Labels(p)
            ' The row order {label, X, Y} is the column order ChangeData_XS reads. For example, a
            ' point dropped at X 152.6, Y 40.4 becomes the row {label, 153, 40}.
            Dim row = New String() {Label, Y, X1}
            dgViewLinXS.Rows.Add(row)
        Next

        ' Redrawing from the rewritten grid replaces the dragged series with points at the rounded
        ' positions.
        ChangeData_XS()

    End Sub
    ''' <summary>
    ''' Does the same as NovoXY_XS for the RS chart and dgViewLinRS, and is run at the end of each
    ''' RS drag.
    ''' </summary>
    Public Sub NovoXY_RS()
        Dim ua() As NDataPointDragTool
        '* recebe a posicao do mouse 
        Dim screenCoord As System.Drawing.Point
        screenCoord = Cursor.Position
        Dim X = screenCoord.X
        Dim series As NSeries
        Dim scattersrs As NDataSeriesCollection
        Dim graphser As NLineSeries

        If m_ChartControlRS.Controller.Selection.SelectedObjects.Count = 1 AndAlso TypeOf m_ChartControlRS.Controller.Selection.SelectedObjects(0) Is NDataPoint Then
            Dim selectedDataPoint As NDataPoint = CType(m_ChartControlRS.Controller.Selection.SelectedObjects(0), NDataPoint)
            Dim selectedDataPointIndex As Short = selectedDataPoint.IndexInSeries
            System.Diagnostics.Debug.WriteLine(String.Format("X:{0} Y:{1}", selectedDataPoint(DataPointValue.X), _
                selectedDataPoint(DataPointValue.Value)))
        End If

        series = m_ChartControlRS.Charts(0).Series(0)
        Dim k As Single
        For j As Short = 0 To series.GetDataPointCount - 1
            k = series.Values(j)
        Next

        '*  data series for dragging
        scattersrs = New NDataSeriesCollection()
        graphser = CType(series, NLineSeries)
        scattersrs.Add(graphser.Values, DataSeriesMask.Values)
        scattersrs.Add(CType(graphser, NXYScatterSeries).XValues, DataSeriesMask.XValues)
        scattersrs.Add(graphser.Labels, DataSeriesMask.Labels)

        '* running the series data points to write on data grid
        dgViewLinRS.Rows.Clear()
        For p As Short = 0 To CType(graphser, NXYZScatterSeries).GetDataPointCount - 1
            Dim Y As Single = Math.Round(CType(graphser, NXYScatterSeries).XValues(p), 0)
            Dim X1 As Single = Math.Round(CType(graphser, NSeries).Values(p), 0)
            Dim Label As String = CType(graphser, NSeries).Labels(p)
            Dim row = New String() {Label, Y, X1}
            dgViewLinRS.Rows.Add(row)
        Next

        ' Redrawing makes the RS chart match the rounded grid values.
        ChangeData_RS()

    End Sub

    ''' <summary>
    ''' Validates an edited X or Y cell in the XS grid, then redraws. The header row (-1) and the
    ''' label column 0 are skipped.
    ''' </summary>
    Private Sub dgViewLinXS_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgViewLinXS.CellValueChanged

        If e.RowIndex > -1 And e.ColumnIndex > 0 Then
            Dim m_fValorTmp, m_fValorTmp1, m_fValorTmp2 As Single

            dgViewLinXS.Refresh()

            'Validate entry
            If Not (IsNumeric(dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)) Then
                ' Non-numeric input is replaced with 0 and its cell selected, and the method
                ' returns before the redraw.
                MsgBox("Valor não válido.", MsgBoxStyle.Critical)
                dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
                Exit Sub
            End If

            ' The value is stored in a Single, so what is kept is the Single nearest to the typed
            ' number.
            m_fValorTmp = dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            m_fValorTmp1 = 0
            m_fValorTmp2 = 0
            ' Both columns share the bounds -30000 to 30000, inclusive. For example, 30000 is kept
            ' while 30000.5 is replaced with 0.
            If (e.ColumnIndex = 1) Then
                m_fValorTmp1 = -30000
                m_fValorTmp2 = 30000

            Else
                m_fValorTmp1 = -30000
                m_fValorTmp2 = 30000
            End If

            ' An out-of-range value is replaced with 0, and the message names the point from
            ' column 0. Both outcomes of this check go on to the redraw.
            If (m_fValorTmp > m_fValorTmp2) Or (m_fValorTmp < m_fValorTmp1) Then
                MsgBox("O Parâmetro da Linearização: " & dgViewLinXS.Rows(e.RowIndex).Cells(0).Value & " não esta dentro da faixa permitida.", MsgBoxStyle.Critical)
                dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
            Else
                dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = m_fValorTmp
            End If

            '////////////////////////////////////////////////////////////////////////////////
            '// Create the scatter series
            '////////////////////////////////////////////////////////////////////////////////
            ChangeData_XS()

        End If

    End Sub
    ''' <summary>
    ''' Performs the same validation and redraw for the RS grid, with the same ±30000 bounds on
    ''' columns 1 and 2.
    ''' </summary>
    Private Sub dgViewLinRS_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgViewLinRS.CellValueChanged

        If e.RowIndex > -1 And e.ColumnIndex > 0 Then
            Dim fValorTmp, fValorTmp1, fValorTmp2 As Single

            dgViewLinRS.Refresh()

            'Validate entry
            If Not (IsNumeric(dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)) Then
                ' As on the XS side, non-numeric input becomes 0 and the method returns without
                ' redrawing the RS chart.
                MsgBox("Valor não válido.", MsgBoxStyle.Critical)
                dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
                Exit Sub
            End If

            fValorTmp = dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            fValorTmp1 = 0
            fValorTmp2 = 0
            If (e.ColumnIndex = 1) Then
                fValorTmp1 = -30000
                fValorTmp2 = 30000

            Else
                fValorTmp1 = -30000
                fValorTmp2 = 30000
            End If

            ' An out-of-range RS value is replaced with 0. The in-range value is written back as a
            ' Single, then the chart is redrawn.
            If (fValorTmp > fValorTmp2) Or (fValorTmp < fValorTmp1) Then
                MsgBox("O Parâmetro da Linearização: " & dgViewLinRS.Rows(e.RowIndex).Cells(0).Value & " não esta dentro da faixa permitida.", MsgBoxStyle.Critical)
                dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
            Else
                dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = fValorTmp
            End If

            '////////////////////////////////////////////////////////////////////////////////
            '// Create the scatter series
            '////////////////////////////////////////////////////////////////////////////////
            ChangeData_RS()


        End If

    End Sub

    ''' <summary>
    ''' Closes the form without writing anything back, so the config grids keep their values.
    ''' </summary>
    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        Me.Dispose()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies the edited X and Y values of both local grids back into the config form's grids, then
    ''' closes this form.
    ''' </summary>
    Private Sub cmdValidar_Click(sender As System.Object, e As System.EventArgs) Handles cmdValidar.Click
        ' Nothing is written when MGE_CheckIsFormOpened returns False for the config form.
        If MGE_CheckIsFormOpened("frmWBT306_Config") = False Then Exit Sub

        With dgViewLinXS
            For k As Integer = 0 To .RowCount - 1
                ' Column 0 holds the 1-based point number, so the row labelled 5 is written to
                ' config row 4. Only columns 1 and 2 are copied. The label must convert to a
                ' number for the subtraction.
                frmWBT306_Config.dgViewLinXS.Rows(.Rows(k).Cells(0).Value - 1).Cells(1).Value = .Rows(k).Cells(1).Value
                frmWBT306_Config.dgViewLinXS.Rows(.Rows(k).Cells(0).Value - 1).Cells(2).Value = .Rows(k).Cells(2).Value
            Next k
        End With

        With dgViewLinRS
            For k As Integer = 0 To .RowCount - 1
                ' The RS rows are mapped back by point number in the same way.
                frmWBT306_Config.dgViewLinRS.Rows(.Rows(k).Cells(0).Value - 1).Cells(1).Value = .Rows(k).Cells(1).Value
                frmWBT306_Config.dgViewLinRS.Rows(.Rows(k).Cells(0).Value - 1).Cells(2).Value = .Rows(k).Cells(2).Value
            Next k
        End With

        Me.Dispose()
        Me.Close()

    End Sub

    ''' <summary>
    ''' Moves the end of the XS range. Only the difference from m_maxData_XS matters, so going from
    ''' 10 to 7 runs three removals and going from 7 to 9 runs two additions.
    ''' </summary>
    Private Sub nUDNumRegXS_ValueChanged(sender As Object, e As EventArgs) Handles nUDNumFinalRegXS.ValueChanged
        Dim val As Decimal = nUDNumFinalRegXS.Value

        If val >= nUDNumInicialRegXS.Value Then
            If m_bInitOk Then
                If val < m_maxData_XS Then
                    ' Each row removed is the last one. Its index is m_maxData_XS - m_minData_XS,
                    ' because the grid holds points m_minData_XS..m_maxData_XS. Example: 1..10
                    ' removes index 9. A change may add or remove several rows.
                    Do While m_maxData_XS > val
                        dgViewLinXS.Rows.RemoveAt(Convert.ToInt32(m_maxData_XS - m_minData_XS))
                        m_maxData_XS -= 1
                    Loop
                    ' The chart is redrawn once after all removals, when the grid again holds
                    ' Final - Initial + 1 rows.
                    ChangeData_XS()
                ElseIf val > m_maxData_XS Then

                    ' Each added row is copied from the config grid at the new point - 1, since the spin
                    ' box is 1-based. Example: going to 11 copies config row 10 to the end of the
                    ' local grid.
                    With frmWBT306_Config.dgViewLinXS()
                        Do While m_maxData_XS < val
                            Dim row = New String() {
                                .Rows(Convert.ToInt32(m_maxData_XS)).Cells(0).Value,
                                .Rows(Convert.ToInt32(m_maxData_XS)).Cells(1).Value,
                                .Rows(Convert.ToInt32(m_maxData_XS)).Cells(2).Value
                            }
                            dgViewLinXS.Rows.Add(row)
                            m_maxData_XS += 1
                        Loop
                        ' The redraw comes after the loop, so ChangeData_XS reads the full new row
                        ' count.
                        ChangeData_XS()
                    End With
                End If
            End If
        Else
            ' An end below the start is undone by restoring m_maxData_XS. This raises ValueChanged
            ' again with a value equal to m_maxData_XS, so neither branch runs.
            nUDNumFinalRegXS.Value = m_maxData_XS
        End If
    End Sub

    ''' <summary>
    ''' Moves the end of the RS range with the same steps as the XS end handler, on the RS grid and
    ''' fields.
    ''' </summary>
    Private Sub nUDNumRegRS_ValueChanged(sender As Object, e As EventArgs) Handles nUDNumFinalRegRS.ValueChanged
        Dim val As Decimal = nUDNumFinalRegRS.Value

        If val >= nUDNumInicialRegRS.Value Then
            If m_bInitOk Then
                If val < m_maxData_RS Then
                    Do While m_maxData_RS > val
                        ' Removes the last RS row on each step. For example, a range of 2..8
                        ' removes index 6, then index 5 if the end drops to 6.
                        dgViewLinRS.Rows.RemoveAt(Convert.ToInt32(m_maxData_RS - m_minData_RS))
                        m_maxData_RS -= 1
                    Loop
                    ChangeData_RS()
                ElseIf val > m_maxData_RS Then

                    With frmWBT306_Config.dgViewLinRS()
                        Do While m_maxData_RS < val
                            ' Config row m_maxData_RS (0-based) is the point just past the current
                            ' end. For example, moving the end from 8 to 9 copies config row 8.
                            Dim row = New String() {
                                .Rows(Convert.ToInt32(m_maxData_RS)).Cells(0).Value,
                                .Rows(Convert.ToInt32(m_maxData_RS)).Cells(1).Value,
                                .Rows(Convert.ToInt32(m_maxData_RS)).Cells(2).Value
                            }
                            dgViewLinRS.Rows.Add(row)
                            m_maxData_RS += 1
                        Loop
                        ChangeData_RS()
                    End With
                End If
            End If
        Else
            ' Restoring the old end re-raises ValueChanged with a value equal to m_maxData_RS, so
            ' no rows move.
            nUDNumFinalRegRS.Value = m_maxData_RS
        End If
    End Sub

    ''' <summary>
    ''' Moves the start of the RS range. Raising it drops leading rows. Lowering it appends earlier
    ''' points from the config grid and reorders the rows so those points come first.
    ''' </summary>
    Private Sub nUDNumInicialRegRS_ValueChanged(sender As Object, e As EventArgs) Handles nUDNumInicialRegRS.ValueChanged
        Dim val As Decimal = nUDNumInicialRegRS.Value

        If val <= nUDNumFinalRegRS.Value Then
            If m_bInitOk Then
                If val > m_minData_RS Then
                    ' Raising "De" drops the first row once per step, which holds the lowest shown
                    ' point.
                    Do While m_minData_RS < val
                        dgViewLinRS.Rows.RemoveAt(0)
                        m_minData_RS += 1
                    Loop
                    ChangeData_RS()

                ElseIf val < m_minData_RS Then
                    With frmWBT306_Config.dgViewLinRS()
                        Dim row As String()
                        ' Copies config rows val-1 to m_minData_RS-2, which are the points from
                        ' the new start up to just before the old one. For example, lowering the
                        ' start from 5 to 2 copies config rows 1..3 (points 2, 3, 4).
                        For n As Integer = Convert.ToInt32(val - 1) To Convert.ToInt32(m_minData_RS - 2)
                            row = New String() {
                                .Rows(n).Cells(0).Value,
                                .Rows(n).Cells(1).Value,
                                .Rows(n).Cells(2).Value
                            }
                            dgViewLinRS.Rows.Add(row)
                        Next n

                        ' Same rotation as the XS handler. The rows for the new first points are
                        ' appended, then the old rows 3..7 (for example) are cycled behind them so
                        ' the grid stays in point order.
                        For k As Integer = Convert.ToInt32(m_minData_RS - 1) To Convert.ToInt32(nUDNumFinalRegRS.Value - 1)
                            row = New String() {
                                    dgViewLinRS.Rows(0).Cells(0).Value,
                                    dgViewLinRS.Rows(0).Cells(1).Value,
                                    dgViewLinRS.Rows(0).Cells(2).Value
                                }
                            ' Row 0 is read and appended before it is removed. The number of
                            ' passes is taken from the final spin box, so the grid's last old row
                            ' must match that value.
                            dgViewLinRS.Rows.Add(row)
                            dgViewLinRS.Rows.RemoveAt(0)
                        Next k

                        ' The start is recorded only after the rows are in place, because the
                        ' rotation bounds use the old m_minData_RS. For example, a jump from 5 to
                        ' 2 sets it straight to 2.
                        m_minData_RS = val
                        ChangeData_RS()
                    End With
                End If
            End If
        Else
            ' A start above the end is undone by restoring m_minData_RS. The re-raised event then
            ' moves no rows.
            nUDNumInicialRegRS.Value = m_minData_RS
        End If
    End Sub

    ''' <summary>
    ''' Moves the start of the XS range, with the same steps as the RS start handler on the XS grid
    ''' and fields.
    ''' </summary>
    Private Sub nUDNumInicialRegXS_ValueChanged(sender As Object, e As EventArgs) Handles nUDNumInicialRegXS.ValueChanged
        Dim val As Decimal = nUDNumInicialRegXS.Value


        If val <= nUDNumFinalRegXS.Value Then

            If m_bInitOk Then
                If val > m_minData_XS Then
                    ' Raising "De" drops the first row once per step, which always holds the lowest
                    ' shown point.
                    Do While m_minData_XS < val
                        dgViewLinXS.Rows.RemoveAt(0)
                        m_minData_XS += 1
                    Loop
                    ChangeData_XS()

                ElseIf val < m_minData_XS Then
                    With frmWBT306_Config.dgViewLinXS()
                        Dim row As String()
                        ' Appends config rows for the points from the new start up to the old
                        ' start minus 1. For example, moving the start from 3 to 1 copies config
                        ' rows 0 and 1.
                        For n As Integer = Convert.ToInt32(val - 1) To Convert.ToInt32(m_minData_XS - 2)
                            row = New String() {
                                .Rows(n).Cells(0).Value,
                                .Rows(n).Cells(1).Value,
                                .Rows(n).Cells(2).Value
                            }
                            dgViewLinXS.Rows.Add(row)
                        Next n

                        ' Lowering "De" adds one row per step. The new points' rows are first appended
                        ' at the end in order, then each pass moves row 0 to the end. That is Final - oldMin + 1
                        ' passes, which brings the new rows to the front. Example: rows 3..7 with
                        ' De going 3→2 gives [3,4,5,6,7,2], and passes k=2..6 yield [2,3,4,5,6,7].
                        For k As Integer = Convert.ToInt32(m_minData_XS - 1) To Convert.ToInt32(nUDNumFinalRegXS.Value - 1)
                            row = New String() {
                                    dgViewLinXS.Rows(0).Cells(0).Value,
                                    dgViewLinXS.Rows(0).Cells(1).Value,
                                    dgViewLinXS.Rows(0).Cells(2).Value
                                }
                            dgViewLinXS.Rows.Add(row)
                            dgViewLinXS.Rows.RemoveAt(0)
                        Next k

                        ' Set after the rotation, because that loop's pass count depends on the
                        ' old m_minData_XS.
                        m_minData_XS = val
                        ChangeData_XS()
                    End With
                End If
            End If
        Else
            ' A start above the end is reverted to m_minData_XS. The resulting ValueChanged finds
            ' no difference, so no rows move.
            nUDNumInicialRegXS.Value = m_minData_XS
        End If
    End Sub

End Class
