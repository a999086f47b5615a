Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
''' <summary>
''' Shows a range of the linearization rows from frmWBT306_Config as two editable grids and two
''' charts. On Validar it copies the edited values back into the config grids, matched by point
''' number.
''' </summary>
Public Class frmWMT305_RegMath

    ''' <summary>
    ''' Each drag tool is kept in a field so that its EndDrag handler can be attached after the
    ''' chart data is first built.
    ''' </summary>
    Private m_DataPointDragTool_XS, m_DataPointDragTool_RS As NDataPointDragTool
    ''' <summary>
    ''' Last accepted 1-based end and start of the XS range. The XS grid always holds points
    ''' min..max, so it should have max - min + 1 rows; the range handlers depend on this.
    ''' </summary>
    Private m_maxData_XS As Decimal
    Private m_minData_XS As Decimal
    Private m_maxData_RS As Decimal
    Private m_minData_RS As Decimal
    ''' <summary>
    ''' Stays False until Load has stored the bounds. The range handlers only check start against
    ''' end before then, and leave the grids alone.
    ''' </summary>
    Private m_bInitOk As Boolean = False

    Public Sub New()
        InitializeComponent()
        ' Runs before Load, so it uses the designer values of the spin boxes (1 to 10). The config
        ' grids must therefore have at least 10 rows already filled.
        InitializarGraficos()
    End Sub

    Private Sub frmWBT306_RepGrafLin_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        m_bInitOk = False
        Dispose()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_maxData_XS = nUDNumFinalRegXS.Value
        m_minData_XS = nUDNumInicialRegXS.Value

        m_maxData_RS = nUDNumFinalRegRS.Value
        m_minData_RS = nUDNumInicialRegRS.Value

        ' Set last, so that any spin box changes made before the bounds are stored do not add or
        ' remove grid rows.
        m_bInitOk = True

    End Sub

    Private Sub InitializarGraficos()

        Dim gdViewParamTmp As DataGridView
        Dim Param() As String
        Dim ch As NChart
        Dim ch1 As NChart

        '################### XS X BRIX

        dgViewLinXS.Rows.Clear()

        gdViewParamTmp = frmWBT306_Config.dgViewLinXS
        ' Turns the 1-based point range into 0-based source rows, e.g. points 1..10 read rows
        ' 0..9.
        For i As Integer = CInt(nUDNumInicialRegXS.Value - 1) To CInt(nUDNumFinalRegXS.Value - 1) Step 1
            If i > -1 Then
                ' Source columns: 0 is the point number, 1 is the sensor reading, 2 is Brix. The
                ' charts and the write-back depend on this order.
                Param = {gdViewParamTmp.Rows(i).Cells(0).Value, gdViewParamTmp.Rows(i).Cells(1).Value, gdViewParamTmp.Rows(i).Cells(2).Value}
                dgViewLinXS.Rows.Add(Param)
            Else
                ' Leaving here also skips the RS grid and both charts. The spin box minimum of 1
                ' keeps i at 0 or above.
                Exit Sub
            End If

        Next

        gdViewParamTmp = Nothing

        '################### RS X BRIX
        dgViewLinRS.Rows.Clear()
        gdViewParamTmp = frmWBT306_Config.dgViewLinRS
        For i As Integer = CInt(nUDNumInicialRegRS.Value - 1) To CInt(nUDNumFinalRegRS.Value - 1) Step 1
            If i > -1 Then
                Param = {gdViewParamTmp.Rows(i).Cells(0).Value, gdViewParamTmp.Rows(i).Cells(1).Value, gdViewParamTmp.Rows(i).Cells(2).Value}
                dgViewLinRS.Rows.Add(Param)
            Else
                Exit Sub
            End If
        Next
        gdViewParamTmp = Nothing

        '################### LEITURA X BRIX

        ' Get the first chart and set its bounds
        ch = m_ChartControlXS.Charts(0)

        ' Set a background style for the chart control
        m_ChartControlXS.Settings.RenderDevice = RenderDevice.GDI
        m_ChartControlXS.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

        ' Set an INITIAL size for the chart  % w.r.t. chart control
        ch.Width = 700
        ch.Height = 400

        ' Add a LABEL and align it bottom right
        Dim label As NLabel = m_ChartControlXS.Labels.AddHeader("Valor XS x BRIX")
        label.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 12, FontStyle.Italic)
        label.TextStyle.FillStyle = New NColorFillStyle(Color.MidnightBlue)
        label.TextStyle.ShadowStyle.Type = ShadowType.Solid
        label.TextStyle.ShadowStyle.Color = Color.White
        label.ContentAlignment = ContentAlignment.BottomRight
        label.Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))

        ' Add a SELECTOR TOOL
        m_ChartControlXS.Controller.Tools.Add(New NSelectorTool())

        ' Add a DATA POINT DRAG TOOL
        m_DataPointDragTool_XS = New NDataPointDragTool()

        ' The depth axis value is needed only for the 3d charts (this is a 2d chart)
        m_DataPointDragTool_XS.DepthAxisValue = 0

        ' Enable both horizontal and vertical dragging with a step of 1
        m_DataPointDragTool_XS.HorizontalStep = 1
        m_DataPointDragTool_XS.VerticalStep = 1
        m_DataPointDragTool_XS.AllowHorizontalDragging = True
        m_DataPointDragTool_XS.AllowVerticalDragging = True

        m_ChartControlXS.Controller.Tools.Add(m_DataPointDragTool_XS)


        ' Select the chart so that the user sees the selection indicators
        m_ChartControlXS.Controller.Selection.Add(ch)

        ' Configure the axes

        ' Use linear X scale configurator for the bottom axis
        ch.Axis(StandardAxis.PrimaryX).ScaleConfigurator = New NLinearScaleConfigurator()

        ' Get the left standard scale configurator
        Dim sc As NStandardScaleConfigurator = ch.Axis(StandardAxis.PrimaryY).ScaleConfigurator

        ' Set a rotated Y title
        sc.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270)
        ' Add a title
        sc.Title.Text = "BRIX"

        ' Get the bottom standard scale configurator
        sc = ch.Axis(StandardAxis.PrimaryX).ScaleConfigurator

        ' Set a horizontal bottom scale title
        sc.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 0)

        ' Add a title
        sc.Title.Text = "VALOR XS"

        ' Create the initial data
        ChangeData_XS()

        ' EndDrag is raised when the user drops a dragged point. NovoXY_XS then refills the grid
        ' from the series.
        AddHandler m_DataPointDragTool_XS.EndDrag, AddressOf Me.NovoXY_XS

        '################### RS X BRIX

        ' Get the first chart and set its bounds
        ch1 = m_ChartControlRS.Charts(0)

        ' Set a background style for the chart control
        m_ChartControlRS.Settings.RenderDevice = RenderDevice.GDI
        m_ChartControlRS.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

        ' Set an INITIAL size for the chart  % w.r.t. chart control
        ch1.Width = 700
        ch1.Height = 400

        ' Add a LABEL and align it bottom right
        Dim label1 As NLabel = m_ChartControlRS.Labels.AddHeader("Valor RS x BRIX")
        label1.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 12, FontStyle.Italic)
        label1.TextStyle.FillStyle = New NColorFillStyle(Color.MidnightBlue)
        label1.TextStyle.ShadowStyle.Type = ShadowType.Solid
        label1.TextStyle.ShadowStyle.Color = Color.White
        label1.ContentAlignment = ContentAlignment.BottomRight
        label1.Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))

        ' Add a SELECTOR TOOL
        m_ChartControlRS.Controller.Tools.Add(New NSelectorTool())

        ' Add a DATA POINT DRAG TOOL
        m_DataPointDragTool_RS = New NDataPointDragTool()

        ' The depth axis value is needed only for the 3d charts (this is a 2d chart)
        m_DataPointDragTool_RS.DepthAxisValue = 0

        ' Enable both horizontal and vertical dragging with a step of 1
        m_DataPointDragTool_RS.HorizontalStep = 1
        m_DataPointDragTool_RS.VerticalStep = 1
        m_DataPointDragTool_RS.AllowHorizontalDragging = True
        m_DataPointDragTool_RS.AllowVerticalDragging = True

        m_ChartControlRS.Controller.Tools.Add(m_DataPointDragTool_RS)

        ' Select the chart so that the user sees the selection indicators
        m_ChartControlRS.Controller.Selection.Add(ch1)

        ' Configure the axes

        ' Use linear X scale configurator for the bottom axis
        ch1.Axis(StandardAxis.PrimaryX).ScaleConfigurator = New NLinearScaleConfigurator()

        ' Get the left standard scale configurator
        Dim sc1 As NStandardScaleConfigurator = ch1.Axis(StandardAxis.PrimaryY).ScaleConfigurator

        ' Set a rotated Y title
        sc1.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270)

        ' Add a title
        sc1.Title.Text = "BRIX"

        ' Get the bottom standard scale configurator
        Dim sc11 As NStandardScaleConfigurator = ch1.Axis(StandardAxis.PrimaryX).ScaleConfigurator

        ' Set a horizontal bottom scale title
        sc11.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 0)

        ' Add a title
        sc11.Title.Text = "VALOR RS"

        ' Create the initial data
        ChangeData_RS()
        AddHandler m_DataPointDragTool_RS.EndDrag, AddressOf Me.NovoXY_RS

    End Sub

    Private Sub ChangeData_XS()

        Dim indice As Integer

        Dim gdViewParamTmp As DataGridView

        Dim ch As NChart = m_ChartControlXS.Charts(0)

        ' Remove all series from the chart
        ch.Series.Clear()

        ' Create a LINE SERIES
        Dim series As NXYScatterSeries = Nothing
        ' The series is added as a line type but used as XY scatter. With UseXValues set, the
        ' sensor reading is the X position instead of the point's index.
        series = CType(ch.Series.Add(SeriesType.Line), NXYScatterSeries)

        ' Set the name
        series.Name = "LINXS"

        ' Show markers and data labels
        series.MarkerStyle.Visible = True
        series.DataLabelStyle.Visible = True

        ' Set the data label format
        series.DataLabelStyle.Format = "<label>"

        Dim dataPoint As NDataPoint = New NDataPoint()

        series.UseXValues = True

        gdViewParamTmp = dgViewLinXS

        ' Row count comes from the spin boxes, not from the grid. For example, 3..7 gives i =
        ' 0..4, five rows. The grid must hold exactly that many rows or Rows(i) fails.
        For i As Integer = 0 To CInt(nUDNumFinalRegXS.Value - nUDNumInicialRegXS.Value) Step 1
            indice = i + 1
            ' Brix goes on Y, the sensor value on X, and the point number becomes the label shown
            ' by the "<label>" format.
            dataPoint(DataPointValue.YValue) = gdViewParamTmp.Rows(i).Cells(2).Value
            dataPoint(DataPointValue.XValue) = gdViewParamTmp.Rows(i).Cells(1).Value
            dataPoint(DataPointValue.Label) = gdViewParamTmp.Rows(i).Cells(0).Value
            series.AddDataPoint(dataPoint)
        Next
        gdViewParamTmp = Nothing

        m_ChartControlXS.Refresh()

    End Sub

    Private Sub ChangeData_RS()

        Dim indice As Integer

        Dim gdViewParamTmp As DataGridView

        Dim ch As NChart = m_ChartControlRS.Charts(0)

        ' Remove all series from the chart
        ch.Series.Clear()

        ' Create a LINE SERIES
        Dim series As NXYScatterSeries = Nothing
        series = CType(ch.Series.Add(SeriesType.Line), NXYScatterSeries)

        ' Set the name
        series.Name = "LINRS"

        ' Show markers and data labels
        series.MarkerStyle.Visible = True
        series.DataLabelStyle.Visible = True

        ' Set the data label format
        series.DataLabelStyle.Format = "<label>"

        Dim dataPoint As NDataPoint = New NDataPoint()

        series.UseXValues = True

        gdViewParamTmp = dgViewLinRS
        For i As Integer = 0 To CInt(nUDNumFinalRegRS.Value - nUDNumInicialRegRS.Value) Step 1
            indice = i + 1
            dataPoint(DataPointValue.YValue) = gdViewParamTmp.Rows(i).Cells(2).Value
            dataPoint(DataPointValue.XValue) = gdViewParamTmp.Rows(i).Cells(1).Value
            dataPoint(DataPointValue.Label) = gdViewParamTmp.Rows(i).Cells(0).Value
            series.AddDataPoint(dataPoint)
        Next
        gdViewParamTmp = Nothing

        m_ChartControlRS.Refresh()

    End Sub

    Public Sub NovoXY_XS()
        Dim MousePos As Integer
        MousePos = Cursor.Position.X

        Dim indice As Short

        If m_ChartControlXS.Controller.Selection.SelectedObjects.Count = 1 AndAlso TypeOf m_ChartControlXS.Controller.Selection.SelectedObjects(0) Is NDataPoint Then
            'Get the index of the selected Data Point
            indice = CType(m_ChartControlXS.Controller.Selection.SelectedObjects(0), NDataPoint).IndexInSeries
        End If

        Dim series As NSeries = CType(m_ChartControlXS.Charts(0).Series(0), NSeries)

        Dim valorY As Single
        For j As Short = 0 To CShort(series.GetDataPointCount() - 1) Step 1
            valorY = CSng(series.Values(j))
        Next


        Dim ds As NDataSeriesCollection = New NDataSeriesCollection()
        Dim xySeries As NLineSeries = CType(series, NLineSeries)
        ds.Add(CType(xySeries, NSeries).Values, DataSeriesMask.YValue)
        ds.Add(CType(xySeries, NXYScatterSeries).XValues, DataSeriesMask.XValue)
        ds.Add(CType(xySeries, NSeries).Labels, DataSeriesMask.Labels)

        dgViewLinXS.Rows.Clear()
        Dim X1, Y1, ErroMin, ErroMax As Single
        Dim ErroMed As Single
        Dim IndVal As String
        ' Rebuilds the grid from the series after a drag. The point number comes from the label,
        ' and X and Y are read from the series values.
        For j As Short = 0 To CShort(CType(xySeries, NXYZScatterSeries).GetDataPointCount() - 1) Step 1
            ' Math.Round to 0 digits rounds halves to even, e.g. 2.5 becomes 2 and 3.5 becomes 4.
            X1 = Math.Round(CType(xySeries, NXYScatterSeries).XValues(j), 0)
            Y1 = Math.Round(CType(xySeries, NSeries).Values(j), 0)
            IndVal = CStr(CType(xySeries, NSeries).Labels(j))
            Dim values As String() = {IndVal, X1, Y1}
            dgViewLinXS.Rows.Add(values)
        Next

        ' Rebuilds the series from the refilled grid, so the chart shows the rounded values.
        ChangeData_XS()
    End Sub
    Public Sub NovoXY_RS()
        Dim MousePos As Integer
        MousePos = Cursor.Position.X
        Dim indice As Short

        If m_ChartControlRS.Controller.Selection.SelectedObjects.Count = 1 AndAlso TypeOf m_ChartControlRS.Controller.Selection.SelectedObjects(0) Is NDataPoint Then
            'Get the index of the selected Data Point
            indice = CType(m_ChartControlRS.Controller.Selection.SelectedObjects(0), NDataPoint).IndexInSeries
        End If

        Dim series As NSeries = CType(m_ChartControlRS.Charts(0).Series(0), NSeries)

        Dim valorY As Single
        For j As Short = 0 To CShort(series.GetDataPointCount() - 1) Step 1
            valorY = CSng(series.Values(j))
        Next

        Dim ds As NDataSeriesCollection = New NDataSeriesCollection()
        Dim xySeries As NLineSeries = CType(series, NLineSeries)
        ds.Add(CType(xySeries, NSeries).Values, DataSeriesMask.YValue)
        ds.Add(CType(xySeries, NXYScatterSeries).XValues, DataSeriesMask.XValue)
        ds.Add(CType(xySeries, NSeries).Labels, DataSeriesMask.Labels)

        dgViewLinRS.Rows.Clear()
        Dim X1, Y1, ErroMin, ErroMax As Single
        Dim ErroMed As Single
        Dim IndVal As String
        For j As Short = 0 To CShort(CType(xySeries, NXYZScatterSeries).GetDataPointCount() - 1) Step 1
            X1 = Math.Round(CType(xySeries, NXYScatterSeries).XValues(j), 0)
            Y1 = Math.Round(CType(xySeries, NSeries).Values(j), 0)
            IndVal = CStr(CType(xySeries, NSeries).Labels(j))
            Dim values As String() = {IndVal, X1, Y1}
            dgViewLinRS.Rows.Add(values)
        Next

        ChangeData_RS()
    End Sub
    Private Sub dgViewLinXS_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewLinXS.CellValueChanged

        ' Skips header cells and the read-only Ponto column. Only the sensor and Brix columns are
        ' checked.
        If (e.RowIndex > -1) And (e.ColumnIndex > 0) Then

            Dim valorParam_XS As Single
            Dim minParam_XS, maxParam_XS As Single

            dgViewLinXS.Refresh()

            'Verifica se o valor é numérico
            If Not IsNumeric(dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                MsgBox("Valor não válido.", MsgBoxStyle.Critical)
                ' A non-numeric entry is replaced by 0 and the cell is selected again. The chart
                ' is not redrawn on this path.
                dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
                Exit Sub
            End If

            valorParam_XS = CSng(dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)

            ' Both columns currently accept the same range, -30000 to 30000. This branch is where
            ' a column would get its own limits.
            If e.ColumnIndex = 1 Then
                minParam_XS = -30000
                maxParam_XS = 30000
            Else
                minParam_XS = -30000
                maxParam_XS = 30000
            End If

            'Verifica se o valor esta dentro da faixa apropriada
            If valorParam_XS > maxParam_XS Or valorParam_XS < minParam_XS Then

                ' An out-of-range value is replaced by 0. The message names the point taken from
                ' column 0.
                MsgBox("O Parâmetro da Linearização: " & dgViewLinXS.Rows(e.RowIndex).Cells(0).Value & " não esta dentro da faixa permitida.", MsgBoxStyle.Critical)
                dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0

            Else
                ' Stores the value as a Single in place of the edited text.
                dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = valorParam_XS
            End If

            ' Redraws after every checked edit, so the chart always follows the grid.
            ChangeData_XS()

        End If

    End Sub
    Private Sub dgViewLinRS_CellValueChanged(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewLinRS.CellValueChanged

        If (e.RowIndex > -1) And (e.ColumnIndex > 0) Then

            Dim valorParam_RS As Single
            Dim minParam_RS, maxParam_RS As Single

            dgViewLinRS.Refresh()

            'Verifica se o valor é numérico
            If Not IsNumeric(dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                MsgBox("Valor não válido.", MsgBoxStyle.Critical)
                dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
                Exit Sub
            End If

            valorParam_RS = CSng(dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)

            If e.ColumnIndex = 1 Then
                minParam_RS = -30000
                maxParam_RS = 30000
            Else
                minParam_RS = -30000
                maxParam_RS = 30000
            End If

            'Verifica se o valor esta dentro da faixa apropriada
            If valorParam_RS > maxParam_RS Or valorParam_RS < minParam_RS Then
                MsgBox("O Parâmetro da Linearização: " & dgViewLinRS.Rows(e.RowIndex).Cells(0).Value & " não esta dentro da faixa permitida.", MsgBoxStyle.Critical)
                dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
            Else
                dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = valorParam_RS
            End If

            ChangeData_RS()
        End If

    End Sub

    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click

        Me.Dispose()
        Me.Close()

    End Sub

    Private Sub cmdValidar_Click(sender As System.Object, e As System.EventArgs) Handles cmdValidar.Click

        Dim gdViewParamTemp_XS As DataGridView
        Dim gdViewParamTemp_RS As DataGridView

        'Verifica se foi carregada a configuração de leitura (tela anterior)
        If Not MGE_CheckIsFormOpened("frmWBT306_Config") Then
            'MGE_CheckIsFormOpened retorna -> False: se a tela ainda não esta aberta ;  True: se a tela que foi aberta
            Exit Sub
        End If

        gdViewParamTemp_XS = Me.dgViewLinXS

        For j As Integer = 0 To (gdViewParamTemp_XS.RowCount - 1)

            ' The target row is point number - 1, e.g. point 7 writes row 6 of the config grid.
            ' Column 0 must hold a number. Config rows outside the shown range are left unchanged.
            frmWBT306_Config.dgViewLinXS.Rows(gdViewParamTemp_XS.Rows(j).Cells(0).Value - 1).Cells(1).Value = gdViewParamTemp_XS.Rows(j).Cells(1).Value
            frmWBT306_Config.dgViewLinXS.Rows(gdViewParamTemp_XS.Rows(j).Cells(0).Value - 1).Cells(2).Value = gdViewParamTemp_XS.Rows(j).Cells(2).Value

        Next

        gdViewParamTemp_XS = Nothing
        gdViewParamTemp_RS = Me.dgViewLinRS

        For j As Integer = 0 To (gdViewParamTemp_RS.RowCount - 1)

            frmWBT306_Config.dgViewLinRS.Rows(gdViewParamTemp_RS.Rows(j).Cells(0).Value - 1).Cells(1).Value = gdViewParamTemp_RS.Rows(j).Cells(1).Value

            frmWBT306_Config.dgViewLinRS.Rows(gdViewParamTemp_RS.Rows(j).Cells(0).Value - 1).Cells(2).Value = gdViewParamTemp_RS.Rows(j).Cells(2).Value

        Next

        gdViewParamTemp_RS = Nothing

        Me.Dispose()
        Me.Close()

    End Sub

    Private Sub nUDNumRegXS_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nUDNumFinalRegXS.ValueChanged
        Dim maxParam_recente As Decimal = Me.nUDNumFinalRegXS.Value

        ' An end below the start is reverted to the last accepted end. That assignment raises
        ' ValueChanged again with a value that passes this check.
        If maxParam_recente < nUDNumInicialRegXS.Value Then
            nUDNumFinalRegXS.Value = m_maxData_XS
            Exit Sub
        End If

        If m_bInitOk Then

            ' Grid rows are changed first, then the stored end, then the chart. ChangeData_XS
            ' reads its row count from the spin boxes.
            If maxParam_recente < m_maxData_XS Then
                ' Removes grid rows from the last, whose index is max - min (e.g. 3..7 has rows
                ' 0..4), down to the row just after the new end.
                For r As Integer = CInt(m_maxData_XS - m_minData_XS) To CInt(maxParam_recente - m_minData_XS + 1) Step -1
                    dgViewLinXS.Rows.RemoveAt(r)
                Next
                m_maxData_XS = maxParam_recente
                ChangeData_XS()

                Exit Sub
            End If


            If maxParam_recente > m_maxData_XS Then
                Dim stf() As String
                Dim gdViewParamTemp As DataGridView

                gdViewParamTemp = frmWBT306_Config.dgViewLinXS
                ' Appends each point after the old end up to maxParam_recente, read from config
                ' row point - 1, to the end of the grid.
                For p As Integer = CInt(m_maxData_XS + 1) To CInt(maxParam_recente)
                    stf = {gdViewParamTemp.Rows((p - 1)).Cells(0).Value, gdViewParamTemp.Rows((p - 1)).Cells(1).Value, gdViewParamTemp.Rows((p - 1)).Cells(2).Value}
                    dgViewLinXS.Rows.Add(stf)
                Next

                m_maxData_XS = maxParam_recente
                ChangeData_XS()

                gdViewParamTemp = Nothing

                Exit Sub
            End If

        Else
            Exit Sub
        End If

    End Sub
    Private Sub nUDNumRegRS_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nUDNumFinalRegRS.ValueChanged
        Dim maxParam_recente As Decimal = Me.nUDNumFinalRegRS.Value

        ' Same rules as the XS end handler, applied to the RS grid.
        If maxParam_recente < nUDNumInicialRegRS.Value Then
            nUDNumFinalRegRS.Value = m_maxData_RS
            Exit Sub
        End If

        If m_bInitOk Then

            If maxParam_recente < m_maxData_RS Then

                For r As Integer = CInt(m_maxData_RS - m_minData_RS) To CInt(maxParam_recente - m_minData_RS + 1) Step -1
                    dgViewLinRS.Rows.RemoveAt(r)
                Next
                m_maxData_RS = maxParam_recente
                ChangeData_RS()
                Exit Sub
            End If


            If maxParam_recente > m_maxData_RS Then
                Dim stf() As String
                Dim gdViewParamTemp As DataGridView

                gdViewParamTemp = frmWBT306_Config.dgViewLinRS
                For p As Integer = CInt(m_maxData_RS + 1) To CInt(maxParam_recente)
                    stf = {gdViewParamTemp.Rows((p - 1)).Cells(0).Value, gdViewParamTemp.Rows((p - 1)).Cells(1).Value, gdViewParamTemp.Rows((p - 1)).Cells(2).Value}
                    dgViewLinRS.Rows.Add(stf)
                Next
                m_maxData_RS = maxParam_recente
                ChangeData_RS()

                gdViewParamTemp = Nothing

                Exit Sub
            End If

        Else
            Exit Sub
        End If

    End Sub

    Private Sub nUDNumInicialRegRS_ValueChanged(sender As Object, e As System.EventArgs) Handles nUDNumInicialRegRS.ValueChanged

        Dim minParam_recente As Decimal = nUDNumInicialRegRS.Value

        ' A start above the end is reverted to the last accepted start.
        If minParam_recente > Me.nUDNumFinalRegRS.Value Then
            nUDNumInicialRegRS.Value = m_minData_RS
            Exit Sub
        End If

        If m_bInitOk Then

            If minParam_recente > m_minData_RS Then

                ' Raising the start drops the first row once per step, which holds the old lowest
                ' point.
                For r As Integer = CInt(m_minData_RS) To CInt(minParam_recente - 1)
                    dgViewLinRS.Rows.RemoveAt(0)
                Next
                m_minData_RS = minParam_recente
                ChangeData_RS()

                Exit Sub
            End If

            If minParam_recente < m_minData_RS Then

                Dim gdViewParamTemp As DataGridView
                gdViewParamTemp = frmWBT306_Config.dgViewLinRS

                Dim stf() As String
                ' The new lowest points are appended at the bottom in order and then moved to the
                ' top by rotating the older rows past them.
                For p As Integer = CInt(minParam_recente) To CInt(m_minData_RS - 1)
                    stf = {gdViewParamTemp.Rows((p - 1)).Cells(0).Value, gdViewParamTemp.Rows((p - 1)).Cells(1).Value, gdViewParamTemp.Rows((p - 1)).Cells(2).Value}
                    dgViewLinRS.Rows.Add(stf)
                Next

                With dgViewLinRS
                    ' The loop runs max - old min + 1 times, once per older row, and each pass
                    ' moves row 0 to the end. For example, old range 3..7 with new start 2: rows
                    ' 3,4,5,6,7,2 become 2,3,4,5,6,7 after five passes.
                    For k As Integer = CInt(m_minData_RS - 1) To CInt(nUDNumFinalRegRS.Value - 1) Step 1
                        stf = {.Rows(0).Cells(0).Value, .Rows(0).Cells(1).Value, .Rows(0).Cells(2).Value}
                        dgViewLinRS.Rows.Add(stf)
                        dgViewLinRS.Rows.RemoveAt(0)
                    Next
                End With

                ' Updated only after the rotation, because the loop bound uses the old start.
                m_minData_RS = minParam_recente
                ChangeData_RS()

                gdViewParamTemp = Nothing

                Exit Sub
            End If

        Else
            Exit Sub
        End If

    End Sub

    Private Sub nUDNumInicialRegXS_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nUDNumInicialRegXS.ValueChanged
        Dim minParam_recente As Decimal = Me.nUDNumInicialRegXS.Value

        If minParam_recente > nUDNumFinalRegXS.Value Then
            nUDNumInicialRegXS.Value = m_minData_XS
            Exit Sub
        End If

        If m_bInitOk Then

            If minParam_recente > m_minData_XS Then

                For r As Integer = CInt(m_minData_XS) To CInt(minParam_recente - 1)
                    dgViewLinXS.Rows.RemoveAt(0)
                Next
                m_minData_XS = minParam_recente
                ChangeData_XS()
                Exit Sub
            End If

            ' Same rotation as the RS start handler, after every new lower point has been
            ' appended in order.
            If minParam_recente < m_minData_XS Then

                Dim gdViewParamTemp As DataGridView
                gdViewParamTemp = frmWBT306_Config.dgViewLinXS

                Dim stf() As String
                For p As Integer = CInt(minParam_recente) To CInt(m_minData_XS - 1)
                    stf = {gdViewParamTemp.Rows((p - 1)).Cells(0).Value, gdViewParamTemp.Rows((p - 1)).Cells(1).Value, gdViewParamTemp.Rows((p - 1)).Cells(2).Value}
                    dgViewLinXS.Rows.Add(stf)
                Next

                With dgViewLinXS
                    For k As Integer = CInt(m_minData_XS - 1) To CInt(nUDNumFinalRegXS.Value - 1) Step 1
                        stf = {.Rows(0).Cells(0).Value, .Rows(0).Cells(1).Value, .Rows(0).Cells(2).Value}
                        dgViewLinXS.Rows.Add(stf)
                        dgViewLinXS.Rows.RemoveAt(0)
                    Next
                End With

                m_minData_XS = minParam_recente
                ChangeData_XS()

                gdViewParamTemp = Nothing

                Exit Sub
            End If

        Else
            Exit Sub
        End If

    End Sub

End Class
