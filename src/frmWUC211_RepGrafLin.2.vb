' Shows a range of linearization points from the configuration form's grid as a Nevron line chart
' of LIN_IN against LIN_OUT, and lets the user change the points by typing in the local grid or by
' dragging them on the chart. ChangeData rebuilds the chart series from the local dgViewLin grid,
' and NovoXY writes dragged positions back into that grid before redrawing. The two up-down
' controls set the first and last 1-based point numbers, and their handlers add or remove grid
' rows relative to m_minData and m_maxData. Load records these only after the constructor has
' filled the grid. Validar copies the grid back to the configuration form by point number.
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore

Public Class frmWUC211_RepGrafLin
    ''' <summary>
    ''' Kept so InitializarGraficos can attach NovoXY to its EndDrag event after the tool is added
    ''' to the controller.
    ''' </summary>
    Private m_DataPointDragTool As NDataPointDragTool
    ''' <summary>
    ''' The 1-based first and last point numbers that dgViewLin currently holds. The up-down
    ''' handlers compare new values against these to decide how many rows to add or remove.
    ''' </summary>
    Private m_maxData, m_minData As Decimal
    ''' <summary>
    ''' Gates both up-down handlers. It stays False while InitializeComponent sets the controls'
    ''' values, so those early ValueChanged events do not touch the grid.
    ''' </summary>
    Private m_bInitOk As Boolean = False

    Private Sub frmWUC211_RepGrafLin_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Cleared before Dispose so any ValueChanged events raised during teardown are ignored.
        m_bInitOk = False
        Dispose()
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The constructor has already filled the grid from these same values, so the recorded
        ' range matches the rows present.
        m_maxData = nUDNumFinalReg.Value
        m_minData = nUDNumInicialReg.Value
        m_bInitOk = True
    End Sub
    ''' <summary>
    ''' Called from the constructor: fills the grid, configures the chart and drag tool, then draws.
    ''' Config row i holds point i+1, so points 3..5 copy config rows 2..4.
    ''' </summary>
    Private Sub InitializarGraficos()

        dgViewLin.Rows.Clear()

        Dim dgView As DataGridView = frmWUC211_Config.dgViewLin

        'Copiar todos os pontos da parametrização para este datagridview
        Dim nIndInicial As Integer = Convert.ToInt32(nUDNumInicialReg.Value - 1)
        Dim nIndFinal As Integer = Convert.ToInt32(nUDNumFinalReg.Value - 1)

        For i As Integer = nIndInicial To nIndFinal
            ' A first point of 0 gives index -1, which leaves the routine before any chart setup
            ' or the EndDrag subscription.
            If i <= -1 Then
                Exit Sub
            End If
            Dim lin(2) As String
            lin(0) = dgView.Rows(i).Cells(0).Value
            lin(1) = dgView.Rows(i).Cells(1).Value
            lin(2) = dgView.Rows(i).Cells(2).Value
            dgViewLin.Rows.Add(lin)
        Next

        dgView = Nothing
        Dim chart As NChart = m_ChartControl.Charts(0)

        m_ChartControl.Settings.RenderDevice = RenderDevice.GDI

        m_ChartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, _
         Color.White, Color.FromArgb(234, 234, 244))

        chart.Width = 700
        chart.Height = 400

        ' Create Header
        Dim header As NLabel = m_ChartControl.Labels.AddHeader("LIN_IN x LIN_OUT")
        header.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 12, Drawing.FontStyle.Italic)
        header.TextStyle.FillStyle = New NColorFillStyle(Color.MidnightBlue)
        header.TextStyle.ShadowStyle.Type = ShadowType.Solid
        header.TextStyle.ShadowStyle.Color = Color.White
        header.ContentAlignment = ContentAlignment.BottomRight
        header.Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))

        ' Add a selector tool and data point drag tool
        m_ChartControl.Controller.Tools.Add(New NSelectorTool())

        m_DataPointDragTool = New NDataPointDragTool()
        m_DataPointDragTool.DepthAxisValue = 0
        ' Steps of 1 keep dragged positions on whole units, matching the rounding in NovoXY.
        m_DataPointDragTool.HorizontalStep = 1
        m_DataPointDragTool.VerticalStep = 1
        m_DataPointDragTool.AllowHorizontalDragging = True
        m_DataPointDragTool.AllowVerticalDragging = True
        m_ChartControl.Controller.Tools.Add(m_DataPointDragTool)

        ' Select the chart
        m_ChartControl.Controller.Selection.Add(chart)

        ' Set a linear scale on the X axis
        chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = New NLinearScaleConfigurator()

        ' Setup the primary value axis scale label angle and title
        Dim sc1 As NStandardScaleConfigurator = CType(chart.Axis(StandardAxis.PrimaryY).ScaleConfigurator, NStandardScaleConfigurator)
        sc1.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270)
        sc1.Title.Text = "LIN_OUT"

        Dim sc2 As NStandardScaleConfigurator = CType(chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator, NStandardScaleConfigurator)
        sc2.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 0)
        sc2.Title.Text = "LIN_IN"

        ' The first draw happens before EndDrag is subscribed, so a drag cannot reach NovoXY
        ' before the series exists.
        ChangeData()

        ' Subscribe to the end drag event
        AddHandler m_DataPointDragTool.EndDrag, AddressOf NovoXY
    End Sub

    ''' <summary>
    ''' Clears and rebuilds the single series from dgViewLin. Column 1 gives X (LIN_IN), column 2
    ''' gives Y (LIN_OUT), and column 0 gives the label.
    ''' </summary>
    Private Sub ChangeData()
        ' Make some data series
        Dim chart As NChart = m_ChartControl.Charts(0)

        chart.Series.Clear()

        ' Make line series
        Dim xySeries As NXYScatterSeries = Nothing

        xySeries = CType(chart.Series.Add(SeriesType.Line), NXYScatterSeries)

        xySeries.Name = "LIN_OUT"

        xySeries.MarkerStyle.Visible = True

        xySeries.DataLabelStyle.Visible = True
        xySeries.DataLabelStyle.Format = "<label>"

        Dim tempDataPoint As NDataPoint = New NDataPoint()

        ' Init XY series values
        xySeries.UseXValues = True

        With Me.dgViewLin
            ' Reads final minus initial plus one rows, so the grid must hold exactly that many
            ' rows. For a range of 3..5 that is rows 0..2.
            For j As Integer = 0 To Convert.ToInt32(nUDNumFinalReg.Value - nUDNumInicialReg.Value)
                tempDataPoint(DataPointValue.Y) = .Rows(j).Cells(2).Value
                tempDataPoint(DataPointValue.X) = .Rows(j).Cells(1).Value
                tempDataPoint(DataPointValue.Label) = .Rows(j).Cells(0).Value
                xySeries.AddDataPoint(tempDataPoint)
            Next
        End With

        m_ChartControl.Refresh()
    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializarGraficos()
    End Sub
    ''' <summary>
    ''' EndDrag handler that copies every series point back into the grid, then redraws from the
    ''' grid.
    ''' </summary>
    Sub NovoXY()

        Dim mouseX As Integer = Cursor.Position.X

        Dim nSelected As Int16

        If m_ChartControl.Controller.Selection.SelectedObjects.Count = 1 AndAlso TypeOf m_ChartControl.Controller.Selection.SelectedObjects(0) Is NDataPoint Then
            nSelected = CType(m_ChartControl.Controller.Selection.SelectedObjects(0), NDataPoint).IndexInSeries
        End If
        Dim series As NSeries = CType(m_ChartControl.Charts(0).Series(0), NSeries)

        ' Add an empty point
        Dim p As New NDataPoint()
        ' Because this point is appended, the copy loops below stop at count minus 2 to leave it
        ' out. ChangeData later clears the series, so the extra point does not survive.
        series.AddDataPoint(p)

        For nIndex As Int16 = 0 To series.GetDataPointCount() - 2
            Dim aa As Single = CSng(series.Values(nIndex))
        Next

        Dim data As New NDataSeriesCollection()
        Dim tiposeries As NLineSeries = DirectCast(series, NLineSeries)
        data.Add(tiposeries.Values, DataSeriesMask.Y)
        data.Add(tiposeries.XValues, DataSeriesMask.X)
        data.Add(tiposeries.Labels, DataSeriesMask.Label)

        ' Mono raises CellValueChanged for each added row; the chart is redrawn once all are in.
        RemoveHandler dgViewLin.CellValueChanged, AddressOf dgViewLin_CellValueChanged
        dgViewLin.Rows.Clear()
        For i As Int16 = 0 To tiposeries.GetDataPointCount() - 2
            ' Math.Round with no mode rounds halves to even, so a point dragged to 2.5 is stored
            ' as 2 and 3.5 as 4.
            Dim xx As Single = Math.Round(tiposeries.XValues(i), 0)
            Dim yy As Single = Math.Round(tiposeries.Values(i), 0)
            Dim zz As String = CStr(tiposeries.Labels(CInt(i)))
            Dim nova(2) As String
            nova(0) = zz
            nova(1) = xx
            nova(2) = yy
            dgViewLin.Rows.Add(nova)
        Next
        AddHandler dgViewLin.CellValueChanged, AddressOf dgViewLin_CellValueChanged
        ChangeData()

    End Sub

    Private Sub dgViewLin_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgViewLin.CellValueChanged
        ' Column 0 is the label and is not validated. Only LIN_IN and LIN_OUT edits are checked
        ' and redrawn.
        If (e.RowIndex > -1 And e.ColumnIndex > 0) Then
            With dgViewLin
                .Refresh()

                If Not IsNumeric(.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                    MsgBox("Valor não válido.", MsgBoxStyle.Critical)
                    ' Writing 0 raises this handler again, and that pass accepts 0 as numeric and
                    ' in range.
                    .Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                    .Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True

                    Exit Sub
                End If

                Dim valor As Single = .Rows(e.RowIndex).Cells(e.ColumnIndex).Value
                Dim lm As Single = 0.0
                Dim ls As Single = 0.0

                ' Both columns share the same limits. The checks below are strict, so -30000 and
                ' 30000 are accepted while 30001 is reset to 0.
                If e.ColumnIndex = 1 Then 'COLUNA LIN_IN
                    lm = -30000
                    ls = +30000
                Else 'COLUNA LIN_OUT
                    lm = -30000
                    ls = +30000
                End If

                If ((valor > ls) Or (valor < lm)) Then
                    MsgBox("O Parâmetro da Linearização: " & .Rows(e.RowIndex).Cells(0).Value & " não esta dentro da faixa permitida.", MsgBoxStyle.Critical)
                    .Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0

                Else
                    .Rows(e.RowIndex).Cells(e.ColumnIndex).Value = valor
                End If

            End With
            ' Redraws after every accepted or reset edit, so the chart tracks the grid cell by
            ' cell.
            ChangeData()
        End If
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' Nothing is written back, so edits made here are discarded.
        Dispose()
        Close()
    End Sub
    Private Sub cmdValidar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdValidar.Click

        Dim strNomeForm As String = "frmWUC211_Config"

        ' Only writes back when MGE_CheckIsFormOpened returns True. Otherwise nothing is copied
        ' and this form stays open.
        If Mod_General.MGE_CheckIsFormOpened(strNomeForm) Then
            With Me.dgViewLin
                For i As Integer = 0 To .RowCount - 1
                    ' The label in column 0 is used as the point number, and point N goes to
                    ' config row N-1, the same offset used when copying in.
                    frmWUC211_Config.dgViewLin.Rows(.Rows(i).Cells(0).Value - 1).Cells(1).Value = .Rows(i).Cells(1).Value
                    frmWUC211_Config.dgViewLin.Rows(.Rows(i).Cells(0).Value - 1).Cells(2).Value = .Rows(i).Cells(2).Value

                Next

            End With
            Dispose()
            Close()
        End If
    End Sub
    ''' <summary>
    ''' Handles only the final-point control. Moving it down removes rows from the end, and moving
    ''' it up appends the new points copied from the configuration grid.
    ''' </summary>
    Private Sub nUDNumReg_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDNumFinalReg.ValueChanged
        Dim nCurrent As Decimal = nUDNumFinalReg.Value
        ' A final point below the first point is undone by the rollback. Setting the old value
        ' raises this handler again, which then finds no change.
        If (nCurrent >= nUDNumInicialReg.Value) Then
            If m_bInitOk Then

                If nCurrent < m_maxData Then
                    ' Index m_maxData - m_minData is the last row. Example: window 1..10 removes
                    ' row 9. One row is removed per step down to the new final point.
                    Do While nCurrent < m_maxData
                        dgViewLin.Rows.RemoveAt(Convert.ToInt32(m_maxData - m_minData))
                        m_maxData -= 1
                    Loop
                    ChangeData()
                Else
                    If nCurrent > m_maxData Then
                        'Copiar o ponto da parametrização para este datagridview
                        Dim dgView As DataGridView = frmWUC211_Config.dgViewLin
                        Dim lin(2) As String

                        ' The new final point N comes from config row N - 1.
                        ' Mono raises CellValueChanged for each added row; the chart is redrawn once all are in.
                        RemoveHandler dgViewLin.CellValueChanged, AddressOf dgViewLin_CellValueChanged
                        ' From m_maxData 5 to a final point of 7, k runs over config rows 5 and 6,
                        ' which are points 6 and 7.
                        For k As Integer = Convert.ToInt32(m_maxData) To Convert.ToInt32(nCurrent - 1)
                            lin(0) = dgView.Rows(k).Cells(0).Value
                            lin(1) = dgView.Rows(k).Cells(1).Value
                            lin(2) = dgView.Rows(k).Cells(2).Value
                            dgViewLin.Rows.Add(lin)
                        Next
                        AddHandler dgViewLin.CellValueChanged, AddressOf dgViewLin_CellValueChanged
                        m_maxData = nCurrent
                        ChangeData()
                        dgView = Nothing
                    End If
                End If
            End If
        Else
            'Rollback.
            nUDNumFinalReg.Value = m_maxData
        End If
    End Sub
    ''' <summary>
    ''' Mirror of the final-point handler for the first point. Raising it drops rows from the top.
    ''' Lowering it inserts the earlier points, which needs a reorder because rows can only be
    ''' appended.
    ''' </summary>
    Private Sub nUDNumInicialReg_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDNumInicialReg.ValueChanged
        Dim nCurrent As Decimal = nUDNumInicialReg.Value
        If (nCurrent <= nUDNumFinalReg.Value) Then
            If m_bInitOk Then

                If nCurrent > m_minData Then
                    ' Raising the start point drops the first rows, the lowest points.
                    Do While nCurrent > m_minData
                        dgViewLin.Rows.RemoveAt(0)
                        m_minData += 1
                    Loop
                    ChangeData()
                Else
                    If nCurrent < m_minData Then
                        'Copiar o ponto da parametrização para este datagridview
                        Dim dgView As DataGridView = frmWUC211_Config.dgViewLin
                        Dim lin(2) As String

                        ' Mono raises CellValueChanged for each added row; the chart is redrawn once all are in.
                        RemoveHandler dgViewLin.CellValueChanged, AddressOf dgViewLin_CellValueChanged
                        ' From m_minData 3 down to 1, k runs over config rows 0 and 1, which are
                        ' points 1 and 2, and appends them after the existing rows.
                        For k As Integer = Convert.ToInt32(nCurrent - 1) To Convert.ToInt32(m_minData - 2)
                            lin(0) = dgView.Rows(k).Cells(0).Value
                            lin(1) = dgView.Rows(k).Cells(1).Value
                            lin(2) = dgView.Rows(k).Cells(2).Value
                            dgViewLin.Rows.Add(lin)
                        Next
                        AddHandler dgViewLin.CellValueChanged, AddressOf dgViewLin_CellValueChanged

                        With dgViewLin
                            ' Moves the first row to the end once for each row that was there
                            ' before (final minus m_minData plus one times). For 3..5 lowered to
                            ' 1, [3,4,5,1,2] becomes [1,2,3,4,5]. The old m_minData must still be
                            ' in place at this point, so it is updated only afterwards.
                            For i As Integer = m_minData - 1 To nUDNumFinalReg.Value - 1
                                lin(0) = .Rows(0).Cells(0).Value
                                lin(1) = .Rows(0).Cells(1).Value
                                lin(2) = .Rows(0).Cells(2).Value
                                dgViewLin.Rows.Add(lin)
                                dgViewLin.Rows.RemoveAt(0)
                            Next
                        End With
                        m_minData = nCurrent
                        ChangeData()
                        dgView = Nothing
                    End If
                End If
            End If
        Else
            'Rollback.
            nUDNumInicialReg.Value = m_minData
        End If
    End Sub
End Class
