Imports Nevron.Chart.WinForm
Imports Nevron.Chart

''' <summary>
''' Edits a slice of the linearization table. Local grid row k holds config row (start - 1 + k), and
''' m_minData/m_maxData record the range those rows currently hold.
''' </summary>
Public Class frmWUI101_RepGrafLin
    Private m_DataPointDragTool As NDataPointDragTool
    Dim m_maxData As Decimal
    Dim m_minData As Decimal
    Dim m_bInitOk As Boolean = False

    Private Sub frmWUI101_RepGrafLin_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        m_bInitOk = False
        Me.Dispose()
    End Sub

    ' --- NO INICIO DO FORM ---
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        ' Initializates the chart
        Call InitializarGraficos()

    End Sub

    ''' <summary>
    ''' Snapshot of the range held in the grid. The ValueChanged handlers compare against it to
    ''' decide whether to add or remove a row.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        m_maxData = nUDNumFinalReg.Value
        m_minData = nUDNumInicialReg.Value

        ' Until this is set, counter changes do not touch the grid rows.
        m_bInitOk = True

    End Sub

    ''' <summary>
    ''' Runs from the constructor, before Load. The counters still hold their designer values 1 and
    ''' 10, so the first ten rows of frmWUI101_Config.dgViewLin must already exist.
    ''' </summary>
    Private Sub InitializarGraficos()

        Dim chart As NChart
        Dim dgView As DataGridView
        Dim sAux() As String

        dgViewLin.Rows.Clear()

        dgView = frmWUI101_Config.dgViewLin

        For i As Integer = (CDec(nUDNumInicialReg.Value) - 1) To (CDec(nUDNumFinalReg.Value) - 1)
            If i <= -1 Then
                Exit Sub
            End If
            ' Cells are label (point number), LIN_IN and LIN_OUT, in that column order everywhere
            ' in this form.
            sAux = New String() {dgView.Rows.Item(i).Cells.Item(0).Value, dgView.Rows.Item(i).Cells.Item(1).Value, dgView.Rows.Item(i).Cells.Item(2).Value}
            dgViewLin.Rows.Add(sAux)
        Next

        ' get the chart instance
        chart = m_ChartControl.Charts(0)

        ' set software rendering
        m_ChartControl.Settings.RenderDevice = Nevron.GraphicsCore.RenderDevice.GDI

        ' set gradient background fill style
        m_ChartControl.BackgroundStyle.FillStyle = New Nevron.GraphicsCore.NGradientFillStyle(Nevron.GraphicsCore.GradientStyle.Horizontal, Nevron.GraphicsCore.GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

        ' set size of the chart
        chart.Width = 700
        chart.Height = 400

        ' create label
        '----------------
        Dim pLabel As NLabel = m_ChartControl.Labels.AddHeader("LIN_IN x LIN_OUT")

        ' format the label text style
        '------------------------------
        Dim pFontStyle As New Nevron.GraphicsCore.NFontStyle("Palatino Linotype", _
                                                             12, _
                                                             FontStyle.Italic)
        pLabel.TextStyle.FontStyle = pFontStyle

        pLabel.TextStyle.FillStyle = _
    New Nevron.GraphicsCore.NColorFillStyle(System.Drawing.Color.MidnightBlue)

        pLabel.TextStyle.ShadowStyle.Type = Nevron.GraphicsCore.ShadowType.Solid
        pLabel.TextStyle.ShadowStyle.Color = System.Drawing.Color.White

        pLabel.ContentAlignment = ContentAlignment.BottomRight
        pLabel.Location = New Nevron.GraphicsCore.NPointL(New Nevron.GraphicsCore.NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage), New Nevron.GraphicsCore.NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage))


        ' add the selector tool to the chart control tools
        '--------------------------------------------------
        m_ChartControl.Controller.Tools.Add(New NSelectorTool())
        m_DataPointDragTool = New NDataPointDragTool()

        ' set a little custom defaults
        '------------------------------
        m_DataPointDragTool.DepthAxisValue = 0
        m_DataPointDragTool.HorizontalStep = 1.0F
        m_DataPointDragTool.VerticalStep = 1.0F
        m_DataPointDragTool.AllowHorizontalDragging = True
        m_DataPointDragTool.AllowVerticalDragging = True

        ' add the tool to the control
        '----------------------------
        m_ChartControl.Controller.Tools.Add(m_DataPointDragTool)

        ' auto-select the first chart in the m_ChartControl
        '---------------------------------------------------
        m_ChartControl.Controller.Selection.Add(chart)

        ' set the scale configurators
        '----------------------------
        chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = New NLinearScaleConfigurator()

        ' set the scale titles
        Dim scaleCfg As NStandardScaleConfigurator = CType(chart.Axis(StandardAxis.PrimaryY).ScaleConfigurator, NStandardScaleConfigurator)
        ' vertical scale
        With scaleCfg
            .Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270)
            .Title.Text = "LIN_OUT"
        End With
        ' horizontal scale
        scaleCfg = CType(chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator, NStandardScaleConfigurator)
        With scaleCfg
            .Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 0)
            .Title.Text = "LIN_IN"
        End With

        ChangeData()
        ' hooking events
        AddHandler m_DataPointDragTool.EndDrag, _
               AddressOf NovoXY
    End Sub

    ''' <summary>
    ''' Rebuilds the whole series from the grid, so the grid must hold exactly end - start + 1 rows.
    ''' For example, range 3..7 reads rows 0..4.
    ''' </summary>
    Private Sub ChangeData()
        ' get the chart instance
        Dim chart As NChart = m_ChartControl.Charts(0)

        ' clear the series in the chart
        chart.Series.Clear()

        ' create an XY series
        Dim xySeries As NXYScatterSeries = CType(Nothing, NXYScatterSeries)

        ' XY line so points are placed by LIN_IN rather than by row index.
        xySeries = CType(chart.Series.Add(SeriesType.Line), NXYScatterSeries)
        xySeries.Name = "LIN_OUT"
        xySeries.MarkerStyle.Visible = True

        ' show data labels
        xySeries.DataLabelStyle.Visible = True

        ' Data labels show the point number from column 0, not the values.
        xySeries.DataLabelStyle.Format = "<label>"

        ' fill xValues and yValues
        Dim dataPoint As New NDataPoint()

        ' the series should use the XValues
        xySeries.UseXValues = True

        Dim dgView As DataGridView = dgViewLin
        ' we will fill the values manually
        For i As Integer = 0 To CDec(nUDNumFinalReg.Value) - CDec(nUDNumInicialReg.Value)

            ' update data values
            dataPoint(DataPointValue.YValue) = dgView.Rows.Item(i).Cells.Item(2).Value
            dataPoint(DataPointValue.XValue) = dgView.Rows.Item(i).Cells.Item(1).Value
            dataPoint(DataPointValue.Labels) = dgView.Rows.Item(i).Cells.Item(0).Value

            ' add data point
            xySeries.AddDataPoint(dataPoint)
        Next


        m_ChartControl.Refresh()
    End Sub

    Public Sub NovoXY()

        ' unpack mouse value
        Dim lLeftClickPos As Integer = Cursor.Position.X ' vertical

        Dim posPont As Short = 0

        ' seleted objects
        Dim SelObjCount As Integer
        SelObjCount = m_ChartControl.Controller.Selection.SelectedObjects.Count

        'The selected objects should only be a single data point.
        '--------------------------------------------------------
        If SelObjCount = 1 AndAlso TypeOf m_ChartControl.Controller.Selection.SelectedObjects(0) Is NDataPoint Then
            'Get the index of the selected object in data series
            posPont = DirectCast(m_ChartControl.Controller.Selection.SelectedObjects(0), NDataPoint).IndexInSeries
        End If

        Dim series As NSeries = _
          DirectCast(m_ChartControl.Charts(0).Series(0), NSeries)


        Dim dp As New NDataPoint()
        series.AddDataPoint(dp)


        ' retrieve the actual data values from the data source
        Dim yValues As Single()
        yValues = New Single(series.GetDataPointCount() - 1) {}
        ' populate result array with data values
        For si As Short = 0 To CShort(series.GetDataPointCount() - 1)
            yValues(si) = series.Values(si)
        Next

        ' create a data series collection
        Dim collection As New NDataSeriesCollection()
        ' add data series mapping to the collection
        collection.Add(DirectCast(series, NLineSeries).Values, DataSeriesMask.YValues)
        collection.Add(DirectCast(series, NXYScatterSeries).XValues, DataSeriesMask.XValues)
        collection.Add(DirectCast(series, NSeries).Labels, DataSeriesMask.Labels)

        ' The grid is refilled from the dragged series. ChangeData then redraws the chart from the
        ' grid.
        dgViewLin.Rows.Clear()

        ' The last point is the empty one added above, so it is not copied to the grid.
        For i As Short = 0 To CShort(series.GetDataPointCount() - 2)

            ' Dragged values become whole numbers. Math.Round rounds halves to even, so 2.5 gives
            ' 2 and 3.5 gives 4.
            Dim sLinIN As Single = _
              CSng(Math.Round(DirectCast(series, NXYScatterSeries).XValues(i), 0))

            Dim sLinOUT As Single = _
              CSng(Math.Round(DirectCast(series, NSeries).Values(i), 0))

            Dim sLabels As String = _
              CStr(series.Labels(i))

            Dim sAux As String() = New String() {sLabels, sLinIN, sLinOUT}
            dgViewLin.Rows.Add(sAux)

        Next
        ChangeData()

    End Sub

    Private Sub dgViewLin_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewLin.CellValueChanged
        Dim maxValue As Single
        Dim minValue As Single
        Dim iValue As Single

        ' Row -1 is the header, and column 0 is the read-only point number, so only LIN_IN and
        ' LIN_OUT are checked.
        If e.RowIndex > -1 And e.ColumnIndex > 0 Then
            dgViewLin.Refresh()
            If Not (IsNumeric(dgViewLin.Rows.Item(e.RowIndex).Cells.Item(e.ColumnIndex).Value)) Then
                ' Erro - nao númerico
                MsgBox("Valor não válido.", MsgBoxStyle.Critical)
                ' Resets to 0, which is numeric and inside the allowed range.
                dgViewLin.Rows(e.RowIndex).Cells.Item(e.ColumnIndex).Value = 0
                dgViewLin.Rows(e.RowIndex).Cells.Item(e.ColumnIndex).Selected = True
                Exit Sub
            Else
                '--- Faixa de valores
                iValue = CSng(dgViewLin.Rows.Item(e.RowIndex).Cells.Item(e.ColumnIndex).Value)
                ' Both columns currently accept -30000 to 30000.
                If e.ColumnIndex = 1 Then
                    minValue = -30000
                    maxValue = 30000
                Else
                    minValue = -30000
                    maxValue = 30000
                End If

                ' Limits are inclusive: 30000 is kept, 30001 is reset to 0.
                If iValue > maxValue Or iValue < minValue Then
                    MsgBox("O Parâmetro da Linearização: " & dgViewLin.Rows.Item(e.RowIndex).Cells.Item(0).Value & " não esta dentro da faixa permitida.", MsgBoxStyle.Critical)
                    dgViewLin.Rows(e.RowIndex).Cells.Item(e.ColumnIndex).Value = 0
                Else
                    dgViewLin.Rows(e.RowIndex).Cells.Item(e.ColumnIndex).Value = iValue
                End If

                ChangeData()

            End If
        End If
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click

        Me.Dispose()
        Me.Close()
    End Sub

    Private Sub cmdValidar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdValidar.Click

        If MGE_CheckIsFormOpened("frmWUI101_Config") Then
            With dgViewLin
                For i As Integer = 0 To .RowCount - 1
                    ' Point numbers start at 1, so point 5 is written to config row 4. Nothing is
                    ' copied, and the form stays open, unless frmWUI101_Config is open.
                    frmWUI101_Config.dgViewLin.Rows(CInt(.Rows.Item(i).Cells.Item(0).Value - 1)).Cells.Item(1).Value = .Rows.Item(i).Cells.Item(1).Value
                    frmWUI101_Config.dgViewLin.Rows(CInt(.Rows.Item(i).Cells.Item(0).Value - 1)).Cells.Item(2).Value = .Rows.Item(i).Cells.Item(2).Value
                Next
            End With

            Me.Dispose()
            Me.Close()
        End If

    End Sub

    Private Sub nUDNumReg_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDNumFinalReg.ValueChanged

        Dim iValue As Decimal

        iValue = nUDNumFinalReg.Value

        ' An end below the start restores the previous end. The re-raised event then equals
        ' m_maxData and changes nothing.
        If iValue < nUDNumInicialReg.Value Then
            nUDNumFinalReg.Value = m_maxData
            Exit Sub
        End If

        If m_bInitOk Then

            ' Each event adds or removes every row between the old end and the new one.
            If iValue < m_maxData Then

                ' Index of the last row. For range 3..7 it is 4, the row holding point 7.
                Dim i As Integer = CInt(m_maxData - m_minData)

                Do While i > CInt(iValue - m_minData)
                    dgViewLin.Rows.RemoveAt(i)
                    i -= 1
                Loop
                m_maxData = iValue

                ChangeData()

            ElseIf iValue > m_maxData Then

                With frmWUI101_Config.dgViewLin
                    ' Appends config rows m_maxData to iValue - 1, the new end points. For example, end 7 to 8
                    ' appends point 8.
                    For k As Integer = CInt(m_maxData) To CInt(iValue - 1)
                        Dim sAux() As String = New String() {.Rows(k).Cells.Item(0).Value, .Rows(k).Cells.Item(1).Value, .Rows(k).Cells.Item(2).Value}
                        dgViewLin.Rows.Add(sAux)
                    Next

                    m_maxData = iValue

                    ChangeData()
                End With

            End If
        End If

    End Sub

    Private Sub nUDNumInicialReg_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDNumInicialReg.ValueChanged

        Dim iValue As Decimal

        iValue = nUDNumInicialReg.Value

        ' A start above the end restores the previous start. The re-raised event equals m_minData
        ' and changes nothing.
        If iValue > nUDNumFinalReg.Value Then
            nUDNumInicialReg.Value = m_minData
            Exit Sub
        End If

        If m_bInitOk Then

            If iValue > m_minData Then

                ' Raising the start drops the first rows, which hold the old start points.
                For k As Integer = 1 To CInt(iValue - m_minData)
                    dgViewLin.Rows.RemoveAt(0)
                Next
                m_minData = iValue

                ChangeData()

            ElseIf iValue < m_minData Then

                With frmWUI101_Config.dgViewLin
                    Dim sAux() As String
                    ' The new start points are appended at the bottom first.
                    For k As Integer = CInt(iValue - 1) To CInt(m_minData - 2)
                        sAux = New String() {.Rows(k).Cells.Item(0).Value, .Rows(k).Cells.Item(1).Value, .Rows(k).Cells.Item(2).Value}
                        dgViewLin.Rows.Add(sAux)
                    Next

                    With dgViewLin
                        ' Moves the top row to the bottom once per old row, leaving the new points
                        ' on top. For range 3..7 with start set to 2, point 2 is appended, the
                        ' loop runs 5 times, and the rows end as 2..7.
                        For i As Integer = CInt(m_minData - 1) To CInt(nUDNumFinalReg.Value - 1)
                            ' sort down 1 line
                            sAux = New String() {.Rows(0).Cells.Item(0).Value, _
                                                 .Rows(0).Cells.Item(1).Value, _
                                                 .Rows(0).Cells.Item(2).Value}
                            dgViewLin.Rows.Add(sAux)
                            dgViewLin.Rows.RemoveAt(0)
                        Next
                    End With

                    m_minData = iValue


                    ChangeData()
                End With

            End If
        End If

    End Sub

End Class
