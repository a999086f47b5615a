Public Class frmWUI101_RepGrafLin

    Private m_DataPointDragTool As Nevron.Chart.WinForm.NDataPointDragTool
    ''' <summary>
    ''' These hold the last applied range end and start. The spinner handlers compare against them
    ''' to decide whether to add or remove a row.
    ''' </summary>
    Private m_maxData As Decimal
    Private m_minData As Decimal
    ''' <summary>
    ''' This stays False until Load, so spinner changes during construction leave the table alone.
    ''' FormClosed clears it again.
    ''' </summary>
    Private m_bInitOk As Boolean = False

    Private Sub frmWUI101_RepGrafLin_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        m_bInitOk = False
        Me.Dispose()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        m_maxData = Me.nUDNumFinalReg.Value
        m_minData = Me.nUDNumInicialReg.Value
        m_bInitOk = True

        If sender Is Nothing OrElse e Is Nothing Then
            Exit Sub
        End If

    End Sub

    Private Sub InitializarGraficos()
        Dim chart As Nevron.Chart.NChart
        Dim l As Nevron.Chart.NLabel
        Dim sc1 As Nevron.Chart.NStandardScaleConfigurator
        Dim sc2 As Nevron.Chart.NStandardScaleConfigurator

        '-----------------------------------------------------
        'Inserido para carregar os pontos que aparecem na tela anterior
        '-----------------------------------------------------
        Me.dgViewLin.Rows.Clear()
        Dim dgView As DataGridView = frmWUI101_Config.dgViewLin
        Dim strAux(2) As String


        ' Spinners count from 1 and grid rows from 0. Example: range 1 to 10 copies rows 0 to 9.
        For i As Integer = CInt(Me.nUDNumInicialReg.Value - 1) To CInt(Me.nUDNumFinalReg.Value - 1)
            If i > -1 Then
                strAux(0) = dgView.Rows(i).Cells(0).Value
                strAux(1) = dgView.Rows(i).Cells(1).Value
                strAux(2) = dgView.Rows(i).Cells(2).Value

                Me.dgViewLin.Rows.Add(strAux)
            Else
                Exit Sub
            End If
        Next
        dgView = Nothing
        '-----------------------------------------------------

        chart = Me.m_ChartControl.Charts(0)

        ' Por causa da classe NDataPointDragTool não e possivel utillizar o modo OPenGL
        m_ChartControl.Settings.RenderDevice = Nevron.GraphicsCore.RenderDevice.GDI

        ' Set the background style
        m_ChartControl.BackgroundStyle.FillStyle = New Nevron.GraphicsCore.NGradientFillStyle(Nevron.GraphicsCore.GradientStyle.Horizontal, Nevron.GraphicsCore.GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

        ' Resize the chart a bit
        chart.Width = 700
        chart.Height = 400

        ' Add a header
        l = Me.m_ChartControl.Labels.AddHeader("LIN_IN x LIN_OUT")
        l.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Palatino Linotype", 12.0!, Drawing.FontStyle.Italic)
        l.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.MidnightBlue)
        l.TextStyle.ShadowStyle.Type = Nevron.GraphicsCore.ShadowType.Solid
        l.TextStyle.ShadowStyle.Color = Color.White
        l.ContentAlignment = ContentAlignment.BottomRight
        l.Location = New Nevron.GraphicsCore.NPointL(New Nevron.GraphicsCore.NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage), _
            New Nevron.GraphicsCore.NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage))

        Me.m_ChartControl.Controller.Tools.Add(New Nevron.Chart.WinForm.NSelectorTool)

        m_DataPointDragTool = New Nevron.Chart.WinForm.NDataPointDragTool
        m_DataPointDragTool.DepthAxisValue = 0
        ' Dragging moves in steps of 1, which matches the whole-number rounding in NovoXY.
        m_DataPointDragTool.HorizontalStep = 1
        m_DataPointDragTool.VerticalStep = 1
        m_DataPointDragTool.AllowHorizontalDragging = True
        m_DataPointDragTool.AllowVerticalDragging = True
        Me.m_ChartControl.Controller.Tools.Add(m_DataPointDragTool)
        Me.m_ChartControl.Controller.Selection.Add(chart)

        CType(chart.Axis(Nevron.Chart.StandardAxis.PrimaryX), Nevron.Chart.NAxis).ScaleConfigurator = New Nevron.Chart.NLinearScaleConfigurator
        sc1 = CType(chart.Axis(Nevron.Chart.StandardAxis.PrimaryY).ScaleConfigurator, Nevron.Chart.NStandardScaleConfigurator)
        sc1.Title.Angle = New Nevron.Chart.NScaleLabelAngle(Nevron.Chart.ScaleLabelAngleMode.View, 270)
        sc1.Title.Text = "LIN_OUT"

        sc2 = CType(chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScaleConfigurator, Nevron.Chart.NStandardScaleConfigurator)
        sc2.Title.Angle = New Nevron.Chart.NScaleLabelAngle(Nevron.Chart.ScaleLabelAngleMode.View, 0)
        sc2.Title.Text = "LIN_IN"

        ChangeData()
        ' The handler is attached only after the first ChangeData, so the initial build never
        ' triggers a write-back.
        AddHandler m_DataPointDragTool.EndDrag, AddressOf Me.NovoXY

    End Sub

    ''' <summary>
    ''' This rebuilds the whole series from dgViewLin. It expects end minus start plus 1 rows, with
    ''' column 0 as the label, 1 as X and 2 as Y. Example: range 3 to 7 reads rows 0 to 4.
    ''' </summary>
    Private Sub ChangeData()
        Dim chart As Nevron.Chart.NChart
        chart = Me.m_ChartControl.Charts(0)
        chart.Series.Clear()

        Dim scatterSeries As Nevron.Chart.NXYScatterSeries = Nothing
        ' Create the scatter series.
        scatterSeries = CType(chart.Series.Add(Nevron.Chart.SeriesType.Line), Nevron.Chart.NXYScatterSeries)
        scatterSeries.Name = "LIN_OUT"

        ' Show markers.
        scatterSeries.MarkerStyle.Visible = True
        ' Show labels.
        scatterSeries.DataLabelStyle.Visible = True
        ' Set the Format property to "<label>" in order to show the data point label as
        ' data label.
        scatterSeries.DataLabelStyle.Format = "<label>"

        'se permite o usuario escolher uma forma arbitraria de desenhar o grafico e setada essa propriedade
        Dim dataPoint As New Nevron.Chart.NDataPoint
        ' With this set, LIN_IN gives the X position instead of the point index.
        scatterSeries.UseXValues = True

        Dim dgView As DataGridView = Me.dgViewLin
        For i As Integer = 0 To CInt(Me.nUDNumFinalReg.Value - Me.nUDNumInicialReg.Value)
            dataPoint(Nevron.Chart.DataPointValue.YValue) = dgView.Rows(i).Cells(2).Value
            dataPoint(Nevron.Chart.DataPointValue.XValue) = dgView.Rows(i).Cells(1).Value()
            dataPoint(Nevron.Chart.DataPointValue.Label) = dgView.Rows(i).Cells(0).Value()

            scatterSeries.AddDataPoint(dataPoint)
        Next

        dgView = Nothing

        Me.m_ChartControl.Refresh()
    End Sub

    ''' <summary>
    ''' InitializarGraficos runs here, before Load. The main configuration table must already hold
    ''' at least as many rows as the range end, which is 10 by default.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Initialize the chart control.
        InitializarGraficos()
    End Sub

    ''' <summary>
    ''' After a drag ends, this rewrites the table from the series, rounded to whole numbers, and
    ''' redraws the chart.
    ''' </summary>
    Public Sub NovoXY()
        Dim p As Integer
        Dim x As Single
        Dim x0 As Int16 'ponto selecionado
        Dim x1 As Int16 'ultimo ponto

        p = System.Windows.Forms.Cursor.Position.X

        Dim dadoCursor As Nevron.Chart.NDataPoint
        If Me.m_ChartControl.Controller.Selection.SelectedObjects.Count = 1 AndAlso TypeOf Me.m_ChartControl.Controller.Selection.SelectedObjects.Item(0) Is Nevron.Chart.NDataPoint Then
            dadoCursor = CType(Me.m_ChartControl.Controller.Selection.SelectedObjects.Item(0), Nevron.Chart.NDataPoint)
            x0 = CType(dadoCursor.IndexInSeries, Int16)
            Debug.WriteLine(String.Format("X:{0} Y:{1}", dadoCursor.Item(Nevron.Chart.DataPointValue.XValue), dadoCursor.Item(Nevron.Chart.DataPointValue.YValue)))
        End If

        Dim series As Nevron.Chart.NSeries = Me.m_ChartControl.Charts(0).Series(0)

        x1 = CType(series.GetDataPointCount() - 1, Int16)
        Dim i As Int16


        For i = 0 To x1
            x = CType(series.Values.Item(i), Single) ' o SERIE.Values é o Y do grafico
        Next

        ' se permite o usuario escolher uma forma arbitraria de desenhar o grafico e setada essa propriedade
        Dim dataSeriesCollection As New Nevron.Chart.NDataSeriesCollection
        Dim lineSeries As Nevron.Chart.NLineSeries = CType(series, Nevron.Chart.NLineSeries)
        dataSeriesCollection.Add(lineSeries.Values, Nevron.Chart.DataSeriesMask.YValue)
        dataSeriesCollection.Add(CType(lineSeries, Nevron.Chart.NXYScatterSeries).XValues, Nevron.Chart.DataSeriesMask.XValue)
        dataSeriesCollection.Add(lineSeries.Labels, Nevron.Chart.DataSeriesMask.Label)

        ' Mono raises CellValueChanged for each added row, so the chart is redrawn once every row
        ' is in.
        m_bInitOk = False
        Me.dgViewLin.Rows.Clear()
        Dim strAux(2) As String

        For i = 0 To CType(lineSeries.GetDataPointCount() - 1, Int16)
            strAux(0) = lineSeries.Labels(i)
            ' Example: a dragged X of 12.6 is stored as 13.
            strAux(1) = CType(Math.Round(lineSeries.XValues(i), 0), Single)
            strAux(2) = CType(Math.Round(lineSeries.Values(i), 0), Single)

            Me.dgViewLin.Rows.Add(strAux)
        Next
        m_bInitOk = True
        ChangeData()
    End Sub

    ''' <summary>
    ''' Only LIN_IN and LIN_OUT are checked, because column 0 is the read-only point number. Rows
    ''' that the constructor adds (Mono raises this event for them) are not.
    ''' </summary>
    Private Sub dgViewLin_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewLin.CellValueChanged
        Dim valueMin, valueMax, value As Single

        If m_bInitOk And e.RowIndex > -1 And e.ColumnIndex > 0 Then

            Me.dgViewLin.Refresh()

            If IsNumeric(Me.dgViewLin.Rows(CInt(e.RowIndex)).Cells(CInt(e.ColumnIndex)).Value) = False Then
                MsgBox("Valor não válido.", MsgBoxStyle.Critical)
                ' Non-numeric input is replaced by 0, and this handler then runs again on that
                ' numeric value.
                Me.dgViewLin.Rows(CInt(e.RowIndex)).Cells(CInt(e.ColumnIndex)).Value = 0
                Me.dgViewLin.Rows(CInt(e.RowIndex)).Cells(CInt(e.ColumnIndex)).Selected = True
                Exit Sub
            End If

            value = dgViewLin.Rows(CInt(e.RowIndex)).Cells(CInt(e.ColumnIndex)).Value
            valueMax = 0
            valueMin = 0

            If e.ColumnIndex = 1 Then 'LIN_IN
                valueMin = -30000
                valueMax = 30000
            Else 'LIN_OUT
                valueMin = -30000
                valueMax = 30000
            End If

            ' Both limits are inclusive. Example: 30000 is kept and 30001 is reset to 0.
            If value > valueMax Or value < valueMin Then
                MsgBox("O Parâmetro da Linearização: " & Me.dgViewLin.Rows(CInt(e.RowIndex)).Cells(0).Value & " não esta dentro da faixa permitida.", MsgBoxStyle.Critical)
                Me.dgViewLin.Rows(CInt(e.RowIndex)).Cells(CInt(e.ColumnIndex)).Value = 0
            ElseIf Not Equals(Me.dgViewLin.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, value) Then
                ' Written only when it changes: Mono's grid raises CellValueChanged on every write, Windows' only on a change.
                Me.dgViewLin.Rows(CInt(e.RowIndex)).Cells(CInt(e.ColumnIndex)).Value = value
            End If

            ChangeData()

        End If

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        ' Closed, not disposed first: FormClosed disposes it (disposed before closing, Mono leaves the
        ' windows that ShowDialog disabled disabled).
        Me.Close()
    End Sub

    ''' <summary>
    ''' Nothing is written back unless frmWUI101_Config is open.
    ''' </summary>
    Private Sub cmdValidar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdValidar.Click
        Dim dgView As DataGridView
        Dim i As Integer

        If Not MGE_CheckIsFormOpened("frmWUI101_Config") Then
            Exit Sub
        End If

        dgView = Me.dgViewLin

        For i = 0 To dgView.RowCount - 1
            ' Rows are matched by the point number in column 0, so point n goes to row n - 1
            ' whatever order this table is in.
            frmWUI101_Config.dgViewLin.Rows(CInt(dgView.Rows(i).Cells(0).Value - 1)).Cells(1).Value = dgView.Rows(i).Cells(1).Value
            frmWUI101_Config.dgViewLin.Rows(CInt(dgView.Rows(i).Cells(0).Value - 1)).Cells(2).Value = dgView.Rows(i).Cells(2).Value
        Next

        dgView = Nothing

        Me.Close()
    End Sub

    ''' <summary>
    ''' The range end is compared against m_maxData. Lowering it removes one row per step; raising
    ''' it appends every row from the old end up to the new one.
    ''' </summary>
    Private Sub nUDNumReg_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDNumFinalReg.ValueChanged

        Dim actualRowCount As Decimal = CType(Me.nUDNumFinalReg.Value, Decimal)
        Dim nUDBase As Decimal = CType(Me.nUDNumInicialReg.Value, Decimal)

        If actualRowCount >= nUDBase Then
            If m_bInitOk = True Then
                If actualRowCount < m_maxData Then
                    ' The last row index is end minus start. Example: range 1 to 10 removes index
                    ' 9, once per step.
                    Do While actualRowCount < m_maxData
                        Me.dgViewLin.Rows.RemoveAt(CInt(m_maxData - m_minData))
                        m_maxData -= 1
                    Loop
                    ChangeData()
                ElseIf actualRowCount > m_maxData Then
                    Dim strAux(2) As String

                    With frmWUI101_Config.dgViewLin
                        ' Spinner values are 1-based point numbers, so rows m_maxData to
                        ' actualRowCount - 1 are taken from the main configuration table.
                        ' Mono raises CellValueChanged for each added row, so the chart is redrawn
                        ' once every row is in.
                        m_bInitOk = False
                        For r As Integer = CInt(m_maxData) To CInt(actualRowCount - 1)
                            strAux(0) = .Rows(r).Cells(0).Value
                            strAux(1) = .Rows(r).Cells(1).Value
                            strAux(2) = .Rows(r).Cells(2).Value

                            Me.dgViewLin.Rows.Add(strAux)
                        Next
                        m_bInitOk = True
                        m_maxData = actualRowCount

                        ChangeData()
                    End With
                End If
            End If
        Else
            ' An end below the start is refused and the last accepted end is restored.
            Me.nUDNumFinalReg.Value = CType(m_maxData, Decimal)
        End If
    End Sub

    ''' <summary>
    ''' Raising the range start drops the leading rows. Lowering it appends the new points at the
    ''' end, then rotates the rows so they come first.
    ''' </summary>
    Private Sub nUDNumInicialReg_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDNumInicialReg.ValueChanged

        Dim actualRowCount As Decimal = CType(Me.nUDNumInicialReg.Value, Decimal)
        Dim nUDTop As Decimal = CType(Me.nUDNumFinalReg.Value, Decimal)

        If actualRowCount <= nUDTop Then
            If m_bInitOk = True Then
                If actualRowCount > m_minData Then
                    For r As Integer = 1 To CInt(actualRowCount - m_minData)
                        Me.dgViewLin.Rows.RemoveAt(0)
                    Next
                    m_minData = actualRowCount
                    ChangeData()
                ElseIf actualRowCount < m_minData Then
                    Dim strAux(2) As String
                    With frmWUI101_Config.dgViewLin
                        m_bInitOk = False
                        For r As Integer = CInt(actualRowCount - 1) To CInt(m_minData - 2)
                            strAux(0) = .Rows(r).Cells(0).Value
                            strAux(1) = .Rows(r).Cells(1).Value
                            strAux(2) = .Rows(r).Cells(2).Value

                            Me.dgViewLin.Rows.Add(strAux)
                        Next
                        m_bInitOk = True

                        With Me.dgViewLin
                            ' Each pass moves the first row to the end, once per old row. Example:
                            ' rows 3,4,5 plus new 2 give 3,4,5,2, and three passes give 2,3,4,5.
                            For i As Integer = CInt(m_minData - 1) To CInt(Me.nUDNumFinalReg.Value - 1)
                                strAux(0) = CType(.Rows(0).Cells(0).Value, String)
                                strAux(1) = CType(.Rows(0).Cells(1).Value, String)
                                strAux(2) = CType(.Rows(0).Cells(2).Value, String)

                                Me.dgViewLin.Rows.Add(strAux)
                                Me.dgViewLin.Rows.RemoveAt(0)
                            Next
                        End With
                        m_minData = actualRowCount

                        ChangeData()
                    End With
                End If
            End If
        Else
            ' A start above the end is refused and the last accepted start is restored.
            Me.nUDNumInicialReg.Value = CType(m_minData, Decimal)
        End If
    End Sub

End Class
