' Shows two editable line charts, one for XS and one for RS, of points copied from the grids of
' frmWBT306_Config, limited to a start and end point number chosen with up-downs for each chart.
' Each local grid row holds a label, an X value and a Y value, and ChangeData_XS or ChangeData_RS
' rebuilds the chart series from that grid, so the grid is the source of truth. Typing in a grid,
' dragging a point on a chart (NovoXY_XS or NovoXY_RS) and moving the range up-downs all edit the
' grid first and then redraw. The constructor fills the grids and charts before Load runs, and
' Load then records the range and turns on the range handlers. Validar writes the X and Y values
' back to the config grids, using each label as the point number.
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports System.Windows.Forms

Public Class frmWBT306_RepGrafLin

    ' tools
    Private m_DataPointDragTool_XS As NDataPointDragTool
    ''' <summary>
    ''' Drag tools kept as fields so their EndDrag events can be wired to NovoXY_XS and NovoXY_RS
    ''' after the charts are loaded.
    ''' </summary>
    Private m_DataPointDragTool_RS As NDataPointDragTool

    ''' <summary>
    ''' Range last applied to each local grid, as 1-based point numbers. The up-down handlers
    ''' compare new values against these to work out which rows to add or remove. Load seeds them.
    ''' </summary>
    Private m_maxData_XS As Decimal
    Private m_minData_XS As Decimal
    Private m_maxData_RS As Decimal
    Private m_minData_RS As Decimal

    ''' <summary>
    ''' Gate for the range up-down handlers. While False, those handlers only check that start is
    ''' not above end and leave the grids alone. Load sets it True and FormClosed sets it back to
    ''' False.
    ''' </summary>
    Private m_bInitOk As Boolean = False
    Private Sub frmWBT306_RepGrafLin_FormClosed(ByVal sender As Object, _
                                                ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Clearing the flag means any ValueChanged raised while the form is torn down does no grid
        ' work.
        m_bInitOk = False
        MyBase.Dispose()

    End Sub

    ''' <summary>
    ''' Load runs after the constructor has already filled the grids, so the range recorded here
    ''' matches the rows that are in them.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        m_maxData_XS = Me.nUDNumFinalRegXS.Value
        m_minData_XS = Me.nUDNumInicialRegXS.Value
        m_maxData_RS = Me.nUDNumFinalRegRS.Value
        m_minData_RS = Me.nUDNumInicialRegRS.Value
        m_bInitOk = True
        If sender IsNot Nothing Then
        Else

        End If
    End Sub

    ''' <summary>
    ''' Copies the selected range of points from the config form into the local grids, then sets up
    ''' both charts and draws them. It runs from the constructor, so it uses the up-down values the
    ''' designer set.
    ''' </summary>
    Private Sub InitializarGraficos()
        ' fill the grids with the selected points
        Dim row As String()


        dgViewLinXS.Rows.Clear()
        With frmWBT306_Config.dgViewLinXS
            ' Point numbers are 1-based and config rows are 0-based. For example, a range of 3 to
            ' 7 copies config rows 2 to 6, giving five rows.
            For i As Integer = CInt(Me.nUDNumInicialRegXS.Value - 1) To CInt(Me.nUDNumFinalRegXS.Value - 1)
                ' When the start value is 0, the first index is -1 and the method returns here,
                ' before either chart is configured or the RS grid is filled.
                If i > -1 Then
                    ' Column order is label, X, Y, which is the order ChangeData_XS and NovoXY_XS
                    ' read and write.
                    row = New String() {.Rows(i).Cells(0).Value, .Rows(i).Cells(1).Value, .Rows(i).Cells(2).Value}
                    dgViewLinXS.Rows.Add(row)
                Else
                    Exit Sub
                End If
            Next
        End With

        dgViewLinRS.Rows.Clear()
        With frmWBT306_Config.dgViewLinRS
            For i As Integer = CInt(Me.nUDNumInicialRegRS.Value - 1) To CInt(Me.nUDNumFinalRegRS.Value - 1)
                If i > -1 Then
                    row = New String() {.Rows(i).Cells(0).Value, .Rows(i).Cells(1).Value, .Rows(i).Cells(2).Value}
                    dgViewLinRS.Rows.Add(row)
                Else
                    Exit Sub
                End If
            Next
        End With


        Dim chart As NChart = m_ChartControlXS.Charts(0)

        ' set the render device to GDI
        m_ChartControlXS.Settings.RenderDevice = RenderDevice.GDI

        ' change the inherited background color
        m_ChartControlXS.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, _
            GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

        ' add a header label
        chart.Width = 700
        ' The XS and RS charts get the same setup, differing only in header text, axis title and
        ' which grid and handler they use.
        chart.Height = 400

        Dim headerLabel As NLabel = m_ChartControlXS.Labels.AddHeader("Valor XS x BRIX")
        headerLabel.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 12, FontStyle.Italic)
        headerLabel.TextStyle.FillStyle = New NColorFillStyle(Color.MidnightBlue)
        headerLabel.TextStyle.ShadowStyle.Type = Nevron.GraphicsCore.ShadowType.Solid
        headerLabel.TextStyle.ShadowStyle.Color = Color.White
        headerLabel.ContentAlignment = ContentAlignment.BottomRight
        headerLabel.Location = New Nevron.GraphicsCore.NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))

        ' add a selector tool
        m_ChartControlXS.Controller.Tools.Add(New NSelectorTool())

        '' add an graph drag tool
        m_DataPointDragTool_XS = New NDataPointDragTool()
        m_DataPointDragTool_XS.DepthAxisValue = 0
        ' Dragged points move in whole steps of 1 on both axes. NovoXY_XS also rounds the values
        ' when it copies them back.
        m_DataPointDragTool_XS.HorizontalStep = 1.0!
        m_DataPointDragTool_XS.VerticalStep = 1.0!
        m_DataPointDragTool_XS.AllowHorizontalDragging = True
        m_DataPointDragTool_XS.AllowVerticalDragging = True

        '' add the tool to the controller
        m_ChartControlXS.Controller.Tools.Add(m_DataPointDragTool_XS)
        ' The plot area is put into the controller's selection when the chart is set up.
        m_ChartControlXS.Controller.Selection.Add(chart)

        ' The series plots its own X values (UseXValues), so the X axis gets a linear numeric
        ' scale that places points by value.
        chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = New NLinearScaleConfigurator()

        ' the primary y axis
        Dim scaleConfigurator As NStandardScaleConfigurator = chart.Axis(StandardAxis.PrimaryY).ScaleConfigurator
        scaleConfigurator.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270)
        scaleConfigurator.Title.Text = "BRIX"

        ' the primary x axis
        Dim scaleConfiguratorX As NStandardScaleConfigurator = chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator
        scaleConfiguratorX.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 0)
        scaleConfiguratorX.Title.Text = "VALOR XS"

        'Load the data
        ChangeData_XS()

        ' Attached after the first ChangeData_XS, so each finished drag copies the chart's point
        ' positions back into dgViewLinXS.
        AddHandler m_DataPointDragTool_XS.EndDrag, AddressOf NovoXY_XS


        ' Same setup as the XS chart, applied to the RS chart control and dgViewLinRS.
        Dim chart_rs As NChart = m_ChartControlRS.Charts(0)

        ' set the render device to GDI
        m_ChartControlRS.Settings.RenderDevice = RenderDevice.GDI

        ' change the inherited background color
        m_ChartControlRS.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, _
            GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

        ' add a header label
        chart_rs.Width = 700
        chart_rs.Height = 400

        Dim headerLabel_rs As NLabel = m_ChartControlRS.Labels.AddHeader("Valor RS x BRIX")
        headerLabel_rs.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 12, FontStyle.Italic)
        headerLabel_rs.TextStyle.FillStyle = New NColorFillStyle(Color.MidnightBlue)
        headerLabel_rs.TextStyle.ShadowStyle.Type = Nevron.GraphicsCore.ShadowType.Solid
        headerLabel_rs.TextStyle.ShadowStyle.Color = Color.White
        headerLabel_rs.ContentAlignment = ContentAlignment.BottomRight
        headerLabel_rs.Location = New Nevron.GraphicsCore.NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))

        ' add a selector tool
        m_ChartControlRS.Controller.Tools.Add(New NSelectorTool())

        '' add an graph drag tool
        m_DataPointDragTool_RS = New NDataPointDragTool()
        m_DataPointDragTool_RS.DepthAxisValue = 0
        m_DataPointDragTool_RS.HorizontalStep = 1.0!
        m_DataPointDragTool_RS.VerticalStep = 1.0!
        m_DataPointDragTool_RS.AllowHorizontalDragging = True
        m_DataPointDragTool_RS.AllowVerticalDragging = True

        '' add the tool to the controller
        m_ChartControlRS.Controller.Tools.Add(m_DataPointDragTool_RS)
        m_ChartControlRS.Controller.Selection.Add(chart_rs)

        chart_rs.Axis(StandardAxis.PrimaryX).ScaleConfigurator = New NLinearScaleConfigurator()

        ' the primary y axis
        Dim scaleConfigurator_rs As NStandardScaleConfigurator = chart_rs.Axis(StandardAxis.PrimaryY).ScaleConfigurator
        scaleConfigurator_rs.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270)
        scaleConfigurator_rs.Title.Text = "BRIX"

        ' the primary x axis
        Dim scaleConfiguratorX_rs As NStandardScaleConfigurator = chart_rs.Axis(StandardAxis.PrimaryX).ScaleConfigurator
        scaleConfiguratorX_rs.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 0)
        scaleConfiguratorX_rs.Title.Text = "VALOR RS"

        'Load the data
        ChangeData_RS()

        AddHandler m_DataPointDragTool_RS.EndDrag, AddressOf NovoXY_RS


    End Sub
    ''' <summary>
    ''' Throws away the XS chart's series and builds a new line series from every row of
    ''' dgViewLinXS. Any earlier drag position that was not copied into the grid is lost.
    ''' </summary>
    Private Sub ChangeData_XS()

        Dim chart As NChart = m_ChartControlXS.Charts(0)
        chart.Series.Clear()

        Dim xyzSeries1 As NXYScatterSeries = Nothing

        xyzSeries1 = chart.Series.Add(SeriesType.Line)
        xyzSeries1.Name = "LINXS"
        xyzSeries1.MarkerStyle.Visible = True
        xyzSeries1.DataLabelStyle.Visible = True
        ' Each point's data label shows its label text from grid column 0, not its value.
        xyzSeries1.DataLabelStyle.Format = "<label>"

        ' A single NDataPoint is filled and passed to AddDataPoint once per row.
        Dim dataValues As NDataPoint = New NDataPoint()
        xyzSeries1.UseXValues = True

        'Inicializa a serie
        With dgViewLinXS
            ' The loop runs final minus start plus one times, for example five rows for a range of
            ' 3 to 7, so the grid must hold exactly that many rows.
            For i As Integer = 0 To CInt(Me.nUDNumFinalRegXS.Value - Me.nUDNumInicialRegXS.Value)
                ' Column 2 becomes the Y value, column 1 the X position and column 0 the point
                ' label.
                dataValues(DataPointValue.Value) = .Rows(i).Cells(2).Value
                dataValues(DataPointValue.X) = .Rows(i).Cells(1).Value
                dataValues(DataPointValue.Label) = .Rows(i).Cells(0).Value

                xyzSeries1.AddDataPoint(dataValues)
            Next
        End With
        m_ChartControlXS.Refresh()

    End Sub
    ''' <summary>
    ''' RS counterpart of ChangeData_XS, building series LINRS from dgViewLinRS and the RS range
    ''' up-downs.
    ''' </summary>
    Private Sub ChangeData_RS()

        Dim chart As NChart = m_ChartControlRS.Charts(0)
        chart.Series.Clear()

        Dim xyzSeries1 As NXYScatterSeries = Nothing

        xyzSeries1 = chart.Series.Add(SeriesType.Line)
        xyzSeries1.Name = "LINRS"
        xyzSeries1.MarkerStyle.Visible = True
        xyzSeries1.DataLabelStyle.Visible = True
        xyzSeries1.DataLabelStyle.Format = "<label>"

        Dim dataValues As NDataPoint = New NDataPoint()
        xyzSeries1.UseXValues = True

        'Inicializa a serie
        With dgViewLinRS
            For i As Integer = 0 To CInt(Me.nUDNumFinalRegRS.Value - Me.nUDNumInicialRegRS.Value)
                dataValues(DataPointValue.Value) = .Rows(i).Cells(2).Value
                dataValues(DataPointValue.X) = .Rows(i).Cells(1).Value
                dataValues(DataPointValue.Label) = .Rows(i).Cells(0).Value

                xyzSeries1.AddDataPoint(dataValues)
            Next
        End With
        m_ChartControlRS.Refresh()

    End Sub
    ''' <summary>
    ''' The grids and charts are filled here, before Load, while m_bInitOk is still False.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' iniciaiza os graficos
        InitializarGraficos()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' EndDrag handler for the XS chart. It rebuilds dgViewLinXS from the dragged series, rounding
    ''' X and Y to whole numbers, then redraws from the grid.
    ''' </summary>
    Public Sub NovoXY_XS()

        Dim X_Mouse As Integer
        Dim Pnovo As Short

        X_Mouse = System.Windows.Forms.Cursor.Position.X

        If m_ChartControlXS.Controller.Selection.SelectedObjects.Count = 1 AndAlso TypeOf m_ChartControlXS.Controller.Selection.SelectedObjects(0) Is NDataPoint Then
            Pnovo = CShort(CType(m_ChartControlXS.Controller.Selection.SelectedObjects(0), NDataPoint).IndexInSeries)
        End If

        ' Series 0 is the line series that ChangeData_XS created, so the cast to NLineSeries holds
        ' as long as that method is the only one adding series.
        Dim serieSelecionada As NSeries = CType(m_ChartControlXS.Charts(0).Series(0), NSeries)
        Dim pointup As NDataPoint = New NDataPoint

        Dim solidSeries As NLineSeries = CType(serieSelecionada, NLineSeries)
        Dim y As Single

        For n As Short = 0 To CShort(serieSelecionada.GetDataPointCount() - 1)
            y = CType(serieSelecionada.Values(n), Single)
        Next
        Dim allVals As NDataSeriesCollection = New NDataSeriesCollection()
        allVals.Add(solidSeries.Values, DataSeriesMask.Values)
        allVals.Add(solidSeries.XValues, DataSeriesMask.XValues)
        allVals.Add(solidSeries.Labels, DataSeriesMask.Labels)

        ' The grid is cleared and refilled in series order, so row i always matches data point i.
        dgViewLinXS.Rows.Clear()
        Dim row As String()
        Dim Xxx As Single
        Dim Yyy As Single
        Dim Lbl As String

        For i As Short = 0 To CShort(solidSeries.GetDataPointCount() - 1)

            ' Math.Round with no mode rounds halves to even. A point dragged to 12.6 is stored as
            ' 13, while 12.5 becomes 12.
            Xxx = System.Math.Round(solidSeries.XValues(i), 0)
            Yyy = System.Math.Round(solidSeries.Values(i), 0)
            Lbl = CType(solidSeries.Labels(i), String)

            row = New String() {Lbl, CStr(Xxx), CStr(Yyy)}
            dgViewLinXS.Rows.Add(row)

        Next

        ' Redrawing from the grid replaces the dragged series, so the chart shows the rounded
        ' values that were stored.
        ChangeData_XS()
    End Sub
    ''' <summary>
    ''' EndDrag handler for the RS chart, working the same way as NovoXY_XS on dgViewLinRS.
    ''' </summary>
    Public Sub NovoXY_RS()

        Dim X_Mouse As Integer
        Dim Pnovo As Short

        X_Mouse = System.Windows.Forms.Cursor.Position.X

        If m_ChartControlRS.Controller.Selection.SelectedObjects.Count = 1 AndAlso TypeOf m_ChartControlRS.Controller.Selection.SelectedObjects(0) Is NDataPoint Then
            Pnovo = CShort(CType(m_ChartControlRS.Controller.Selection.SelectedObjects(0), NDataPoint).IndexInSeries)
        End If

        Dim serieSelecionada As NSeries = CType(m_ChartControlRS.Charts(0).Series(0), NSeries)
        Dim pointup As NDataPoint = New NDataPoint

        Dim solidSeries As NLineSeries = CType(serieSelecionada, NLineSeries)
        Dim y As Single

        For n As Short = 0 To CShort(serieSelecionada.GetDataPointCount() - 1)
            y = CType(serieSelecionada.Values(n), Single)
        Next
        Dim allVals As NDataSeriesCollection = New NDataSeriesCollection()
        allVals.Add(solidSeries.Values, DataSeriesMask.Values)
        allVals.Add(solidSeries.XValues, DataSeriesMask.XValues)
        allVals.Add(solidSeries.Labels, DataSeriesMask.Labels)

        dgViewLinRS.Rows.Clear()
        Dim row As String()
        Dim Xxx As Single
        Dim Yyy As Single
        Dim Lbl As String

        For i As Short = 0 To CShort(solidSeries.GetDataPointCount() - 1)

            Xxx = System.Math.Round(solidSeries.XValues(i), 0)
            Yyy = System.Math.Round(solidSeries.Values(i), 0)
            Lbl = CType(solidSeries.Labels(i), String)

            row = New String() {Lbl, CStr(Xxx), CStr(Yyy)}
            dgViewLinRS.Rows.Add(row)

        Next

        ChangeData_RS()
    End Sub

    ''' <summary>
    ''' Checks edits to the X and Y columns of dgViewLinXS and redraws the chart after each accepted
    ''' value. Edits to the label column skip both the check and the redraw.
    ''' </summary>
    Private Sub dgViewLinXS_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewLinXS.CellValueChanged

        If e.RowIndex > -1 And e.ColumnIndex > 0 Then
            dgViewLinXS.Refresh()

            ' Text that is not numeric is replaced by 0 and the cell is selected. The method
            ' returns without redrawing the chart.
            If Not IsNumeric(dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                MsgBox("Valor não válido.", MsgBoxStyle.Critical)
                dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
                Exit Sub
            End If

            Dim valor As Single = CType(dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, Single)

            Dim lngValMin As Single = 0
            Dim lngValMax As Single = 0

            ' Both columns use the same limits of -30000 to 30000. For example, 30001 is rejected
            ' and reset to 0, while 30000 is kept.
            If e.ColumnIndex = 1 Then
                lngValMin = -30000
                lngValMax = 30000
            Else
                lngValMin = -30000
                lngValMax = 30000
            End If

            If valor > lngValMax Or valor < lngValMin Then
                MsgBox("O Parâmetro da Linearização: " & dgViewLinXS.Rows(e.RowIndex).Cells(0).Value & " não esta dentro da faixa permitida.", MsgBoxStyle.Critical)
                dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
            Else
                ' Writing back the parsed value stores the cell as a Single instead of the text
                ' that was typed.
                dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = valor
            End If

            ChangeData_XS()
        End If

    End Sub

    ''' <summary>
    ''' RS counterpart of the XS cell check, with the same limits and the same reset to 0.
    ''' </summary>
    Private Sub dgViewLinRS_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewLinRS.CellValueChanged

        If e.RowIndex > -1 And e.ColumnIndex > 0 Then

            dgViewLinRS.Refresh()

            'Verifica o valor minimo e maximo permitido e não permite
            'que seja digitado um valor fora do especificado

            If Not IsNumeric(dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                MsgBox("Valor não válido.", MsgBoxStyle.Critical)
                dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
                Exit Sub
            End If

            Dim valor As Single = CType(dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, Single)

            Dim lngValMin As Single = 0
            Dim lngValMax As Single = 0

            If e.ColumnIndex = 1 Then
                lngValMin = -30000
                lngValMax = 30000
            Else
                lngValMin = -30000
                lngValMax = 30000
            End If

            If valor > lngValMax Or valor < lngValMin Then
                MsgBox("O Parâmetro da Linearização: " & dgViewLinRS.Rows(e.RowIndex).Cells(0).Value & " não esta dentro da faixa permitida.", MsgBoxStyle.Critical)
                dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
            Else
                dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = valor
            End If

            ChangeData_RS()
        End If

    End Sub

    ''' <summary>
    ''' Closes without writing anything back, so grid edits and drags made here do not reach
    ''' frmWBT306_Config.
    ''' </summary>
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        MyBase.Dispose()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies the X and Y values of every local row back into the config form's grids, then closes.
    ''' If the open-form check does not return True, nothing is written and the form stays open.
    ''' </summary>
    Private Sub cmdValidar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdValidar.Click
        If MGE_CheckIsFormOpened("frmWBT306_Config") = True Then
            With dgViewLinXS
                'importar os dados do grafico para o datagrid 
                For nLinha As Integer = 0 To .RowCount - 1
                    ' The label in column 0 is the 1-based point number, so label 5 updates config
                    ' row 4. This relies on labels never being edited into anything other than
                    ' their point number.
                    frmWBT306_Config.dgViewLinXS.Rows(.Rows(nLinha).Cells(0).Value - 1).Cells(1).Value = .Rows(nLinha).Cells(1).Value
                    frmWBT306_Config.dgViewLinXS.Rows(.Rows(nLinha).Cells(0).Value - 1).Cells(2).Value = .Rows(nLinha).Cells(2).Value
                Next
            End With
            With dgViewLinRS
                'importar os dados do grafico para o datagrid 
                For nLinha As Integer = 0 To .RowCount - 1
                    frmWBT306_Config.dgViewLinRS.Rows(.Rows(nLinha).Cells(0).Value - 1).Cells(1).Value = .Rows(nLinha).Cells(1).Value
                    frmWBT306_Config.dgViewLinRS.Rows(.Rows(nLinha).Cells(0).Value - 1).Cells(2).Value = .Rows(nLinha).Cells(2).Value
                Next
            End With


            MyBase.Dispose()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Handles the XS end up-down by trimming or extending dgViewLinXS so it always holds the
    ''' points from start to end.
    ''' </summary>
    Private Sub nUDNumRegXS_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDNumFinalRegXS.ValueChanged


        Dim val As Decimal
        val = Me.nUDNumFinalRegXS.Value

        'verificar se é menor q inicial
        If val >= Me.nUDNumInicialRegXS.Value Then
            If m_bInitOk = True Then

                ' Shrinking removes the last rows, from index max - min down to val - min + 1
                ' (range 1..10 set to 1..8 removes indexes 9 and 8).
                If val < m_maxData_XS Then
                    'intervalo diminuir
                    For k As Integer = CInt(m_maxData_XS - m_minData_XS) To CInt(val - m_minData_XS) + 1 Step -1
                        dgViewLinXS.Rows.RemoveAt(k)
                    Next
                    ' Recording the new end keeps later comparisons and ChangeData_XS's row count
                    ' consistent with the grid.
                    m_maxData_XS = val
                    ChangeData_XS()
                ElseIf val > m_maxData_XS Then
                    'intervalo aumentou
                    With frmWBT306_Config.dgViewLinXS

                        Dim row0 As String()
                        ' Growing appends config rows max .. val - 1. Going from 10 to 11 appends point 11
                        ' from config row 10, so the config grid must have at least val rows.
                        For k As Integer = CInt(m_maxData_XS) To CInt(val - 1)
                            row0 = New String() {.Rows(k).Cells(0).Value, .Rows(k).Cells(1).Value, .Rows(k).Cells(2).Value}
                            dgViewLinXS.Rows.Add(row0)
                        Next
                        m_maxData_XS = val
                        ChangeData_XS()
                    End With
                End If
            End If
        Else
            ' An end below the start is undone by restoring the last applied end. That raises this
            ' handler again with a value equal to m_maxData_XS, which changes nothing.
            Me.nUDNumFinalRegXS.Value = m_maxData_XS
        End If

    End Sub
    ''' <summary>
    ''' RS counterpart of the XS end handler. For example, going from 2 to 6 down to 2 to 4 removes
    ''' indexes 4 and 3. Going from 6 up to 8 appends config rows 6 and 7, which are points 7 and 8.
    ''' </summary>
    Private Sub nUDNumRegRS_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDNumFinalRegRS.ValueChanged


        Dim val As Decimal
        val = Me.nUDNumFinalRegRS.Value

        'verificar se é menor q inicial
        If val >= Me.nUDNumInicialRegRS.Value Then
            If m_bInitOk = True Then

                If val < m_maxData_RS Then
                    'intervalo diminuir
                    For k As Integer = CInt(m_maxData_RS - m_minData_RS) To CInt(val - m_minData_RS) + 1 Step -1
                        dgViewLinRS.Rows.RemoveAt(k)
                    Next
                    m_maxData_RS = val
                    ChangeData_RS()
                ElseIf val > m_maxData_RS Then
                    'intervalo aumentou
                    With frmWBT306_Config.dgViewLinRS

                        Dim row0 As String()
                        For k As Integer = CInt(m_maxData_RS) To CInt(val - 1)
                            row0 = New String() {.Rows(k).Cells(0).Value, .Rows(k).Cells(1).Value, .Rows(k).Cells(2).Value}
                            dgViewLinRS.Rows.Add(row0)
                        Next
                        m_maxData_RS = val
                        ChangeData_RS()
                    End With
                End If
            End If
        Else
            Me.nUDNumFinalRegRS.Value = m_maxData_RS
        End If

    End Sub
    ''' <summary>
    ''' Handles the RS start up-down, keeping dgViewLinRS ordered from the new start point to the
    ''' current end point.
    ''' </summary>
    Private Sub nUDNumInicialRegRS_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDNumInicialRegRS.ValueChanged
        Dim val As Decimal
        val = Me.nUDNumInicialRegRS.Value

        'verificar se é maior que o final
        If val <= Me.nUDNumFinalRegRS.Value Then
            If m_bInitOk = True Then
                ' Raising the start drops the first rows, one per point below the new start.
                If val > m_minData_RS Then
                    'intervalo diminuiu
                    For k As Integer = 1 To CInt(val - m_minData_RS)
                        dgViewLinRS.Rows.RemoveAt(0)
                    Next
                    m_minData_RS = val
                    ChangeData_RS()
                ElseIf val < m_minData_RS Then
                    'intervalo aumentou
                    With frmWBT306_Config.dgViewLinRS
                        Dim row0 As String()
                        ' The new lowest points are appended at the end first, then moved to the
                        ' front by the rotation below.
                        For k As Integer = CInt(val - 1) To CInt(m_minData_RS - 2)
                            row0 = New String() {.Rows(k).Cells(0).Value, .Rows(k).Cells(1).Value, .Rows(k).Cells(2).Value}
                            dgViewLinRS.Rows.Add(row0)
                        Next
                        With dgViewLinRS
                            ' The loop runs end minus old start plus one times, once per row that
                            ' was there before. Each pass moves the first row to the back. With an
                            ' end of 8, four passes turn 5, 6, 7, 8, 3, 4 into 3, 4, 5, 6, 7, 8.
                            For i As Integer = CInt(m_minData_RS - 1) To CInt(Me.nUDNumFinalRegRS.Value - 1)
                                row0 = New String() {.Rows(0).Cells(0).Value, .Rows(0).Cells(1).Value, .Rows(0).Cells(2).Value}
                                dgViewLinRS.Rows.Add(row0)
                                dgViewLinRS.Rows.RemoveAt(0)
                            Next
                        End With

                        m_minData_RS = val
                        ChangeData_RS()
                    End With

                End If

            End If

        Else
            ' A start above the end is undone by restoring the last applied start, which raises
            ' this handler again without changing the grid.
            Me.nUDNumInicialRegRS.Value = m_minData_RS
        End If
    End Sub
    ''' <summary>
    ''' XS counterpart of the RS start handler. It drops leading rows when the start rises, and
    ''' appends then rotates rows when the start falls.
    ''' </summary>
    Private Sub nUDNumInicialRegXS_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDNumInicialRegXS.ValueChanged
        Dim val As Decimal
        val = Me.nUDNumInicialRegXS.Value

        'verificar se é maior que o final
        If val <= Me.nUDNumFinalRegXS.Value Then
            If m_bInitOk = True Then
                If val > m_minData_XS Then
                    'intervalo diminuiu
                    For k As Integer = 1 To CInt(val - m_minData_XS)
                        dgViewLinXS.Rows.RemoveAt(0)
                    Next
                    m_minData_XS = val
                    ChangeData_XS()
                ElseIf val < m_minData_XS Then
                    'intervalo aumentou
                    With frmWBT306_Config.dgViewLinXS
                        Dim row0 As String()
                        ' Config rows val - 1 through old start - 2 are exactly the points from
                        ' the new start up to just below the old start.
                        For k As Integer = CInt(val - 1) To CInt(m_minData_XS - 2)
                            row0 = New String() {.Rows(k).Cells(0).Value, .Rows(k).Cells(1).Value, .Rows(k).Cells(2).Value}
                            dgViewLinXS.Rows.Add(row0)
                        Next
                        With dgViewLinXS
                            ' Same rotation as the RS grid: one pass per row that was there before
                            ' the new points were appended.
                            For i As Integer = CInt(m_minData_XS - 1) To CInt(Me.nUDNumFinalRegXS.Value - 1)
                                row0 = New String() {.Rows(0).Cells(0).Value, .Rows(0).Cells(1).Value, .Rows(0).Cells(2).Value}
                                dgViewLinXS.Rows.Add(row0)
                                dgViewLinXS.Rows.RemoveAt(0)
                            Next
                        End With

                        m_minData_XS = val
                        ChangeData_XS()
                    End With

                End If

            End If

        Else
            ' A start above the end is undone by restoring m_minData_XS.
            Me.nUDNumInicialRegXS.Value = m_minData_XS
        End If
    End Sub
End Class
