Imports Nevron.Chart.WinForm
Imports Nevron.Chart
Imports Nevron.GraphicsCore

''' <summary>
''' Charts the XS and RS linearisation tables of the open configuration screen. Each table is shown
''' in a grid and on a chart of sensor value (X) against BRIX (Y). Edits are written back only by
''' cmdValidar.
''' </summary>
Public Class frmWBT306_RepGrafLin
    Private m_DataPointDragTool_XS As NDataPointDragTool
    Private m_DataPointDragTool_RS As NDataPointDragTool

    ''' <summary>
    ''' Last accepted range of each table, as 1-based point numbers. While these hold, the grid has
    ''' m_maxData - m_minData + 1 rows. For example, the defaults 1 to 10 give 10 rows.
    ''' </summary>
    Private m_maxData_XS As Decimal
    Private m_minData_XS As Decimal

    Private m_maxData_RS As Decimal
    Private m_minData_RS As Decimal
    ''' <summary>
    ''' Stays False while New runs InitializarGraficos, which happens before Load. Until Load
    ''' records the baselines, the range handlers leave the grids alone.
    ''' </summary>
    Private m_bInitOk As Boolean = False

    ' Mono raises CellValueChanged for the cells of a row being added (the .NET grid does not).
    Private mblnAddingRow As Boolean

    ''' <summary>
    ''' Clearing the flag stops any ValueChanged raised during teardown from touching the grids.
    ''' </summary>
    Private Sub frmWBT306_RepGrafLin_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        m_bInitOk = False
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The baselines are taken from the controls after InitializarGraficos has filled the grids
    ''' from these same values, so grid and baseline start in step.
    ''' </summary>
    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        'define faixa de pontos no eixo X
        m_maxData_XS = nUDNumFinalRegXS.Value
        m_minData_XS = nUDNumInicialRegXS.Value

        'define faixa de pontos BRIX
        m_maxData_RS = nUDNumFinalRegRS.Value
        m_minData_RS = nUDNumInicialRegRS.Value

        m_bInitOk = True

        If sender Is Nothing OrElse e Is Nothing Then Exit Sub
    End Sub
    ''' <summary>
    ''' Copies the selected range of both tables from the configuration screen, then builds both
    ''' charts. The configuration grids must already hold at least as many rows as each final point
    ''' number, or Rows(i) throws.
    ''' </summary>
    Private Sub InitializarGraficos()
        Dim sRow() As String

        '======================================
        'cria e configura a representação XS x BRIX
        'copia da tela de configuração de usuario os dados do grid para um auxiliar
        dgViewLinXS.Rows.Clear()
        With My.Forms.frmWBT306_Config.dgViewLinXS

            ' Point numbers are 1-based and rows are 0-based. Points 1 to 10 read configuration
            ' rows 0 to 9.
            For i As Integer = nUDNumInicialRegXS.Value - 1 To nUDNumFinalRegXS.Value - 1
                If i > -1 Then
                    ' Column order is point number, sensor value, BRIX. ChangeData_XS, NovoXY_XS
                    ' and cmdValidar all rely on this order.
                    sRow = {.Rows(i).Cells(0).Value, .Rows(i).Cells(1).Value, .Rows(i).Cells(2).Value}
                    mblnAddingRow = True : dgViewLinXS.Rows.Add(sRow) : mblnAddingRow = False
                Else
                    Exit Sub
                End If
            Next i
        End With

        '======================================
        'cria e configura a representação RS x BRIX
        'copia de tela de configuração de usuario os dados do grid para um auxiliar
        dgViewLinRS.Rows.Clear()
        With My.Forms.frmWBT306_Config.dgViewLinRS
            For i As Integer = nUDNumInicialRegRS.Value - 1 To nUDNumFinalRegRS.Value - 1
                If i > -1 Then
                    sRow = {.Rows(i).Cells(0).Value, .Rows(i).Cells(1).Value, .Rows(i).Cells(2).Value}
                    mblnAddingRow = True : dgViewLinRS.Rows.Add(sRow) : mblnAddingRow = False
                Else
                    Exit Sub
                End If
            Next i
        End With

#Region "define Grafico XS"
        Dim chart As NChart = m_ChartControlXS.Charts(0)

        'set chart control properties
        m_ChartControlXS.Settings.RenderDevice = RenderDevice.GDI
        Dim backgroundFillStyle As NGradientFillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))
        m_ChartControlXS.BackgroundStyle.FillStyle = backgroundFillStyle

        'create a chart
        chart.Width = 700
        chart.Height = 400

        ' get the chart header
        Dim header As NLabel = m_ChartControlXS.Labels.AddHeader("Valor XS x BRIX")
        'change the font and text fill style
        header.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 12, FontStyle.Italic)
        header.TextStyle.FillStyle = New NColorFillStyle(Color.MidnightBlue)

        'change the text shadow offset
        header.TextStyle.ShadowStyle.Type = ShadowType.Solid
        header.TextStyle.ShadowStyle.Color = Color.White

        'change the draw bounds so that the text does not clip 
        header.ContentAlignment = ContentAlignment.BottomRight
        header.Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))

        'add interactive tools
        m_ChartControlXS.Controller.Tools.Add(New NSelectorTool())

        'add interactive tools
        'Create a data point draw tool
        m_DataPointDragTool_XS = New NDataPointDragTool()

        ' A step of 1 on both axes keeps dragged points on whole numbers, matching the integer
        ' rounding done in NovoXY_XS.
        m_DataPointDragTool_XS.DepthAxisValue = 0
        m_DataPointDragTool_XS.HorizontalStep = 1
        m_DataPointDragTool_XS.VerticalStep = 1
        m_DataPointDragTool_XS.AllowHorizontalDragging = True
        m_DataPointDragTool_XS.AllowVerticalDragging = True

        'Add the interactive tool to the controller
        m_ChartControlXS.Controller.Tools.Add(m_DataPointDragTool_XS)

        'scroll the chart into view
        m_ChartControlXS.Controller.Selection.Add(chart)

        'set values scale alignment
        chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = New NLinearScaleConfigurator()
        ' The Y title gets 270 degrees so it reads vertically along the BRIX axis. The X title
        ' stays horizontal.
        Dim slcXScaleConfigurator As NStandardScaleConfigurator = chart.Axis(StandardAxis.PrimaryY).ScaleConfigurator
        slcXScaleConfigurator.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270)
        slcXScaleConfigurator.Title.Text = "BRIX"
        Dim slcYScaleConfigurator As NStandardScaleConfigurator = chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator
        slcYScaleConfigurator.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 0)
        slcYScaleConfigurator.Title.Text = "VALOR XS"

        'Insere dados in serie
        ChangeData_XS()
        ' The handler is attached only after ChangeData_XS has created the series, since NovoXY_XS
        ' reads Series(0).
        AddHandler m_DataPointDragTool_XS.EndDrag, AddressOf Me.NovoXY_XS
#End Region

#Region "define Grafico RS"
        ' Same setup as the XS chart, for the RS table.
        Dim charRS As NChart = m_ChartControlRS.Charts(0)

        'set chart control properties
        m_ChartControlRS.Settings.RenderDevice = RenderDevice.GDI
        Dim backgroundFillStylers As NGradientFillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))
        m_ChartControlRS.BackgroundStyle.FillStyle = backgroundFillStylers

        'create a chart
        charRS.Width = 700
        charRS.Height = 400

        ' get the chart header
        Dim headerRS As NLabel = m_ChartControlRS.Labels.AddHeader("Valor RS x BRIX")
        'change the font and text fill style
        headerRS.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 12, FontStyle.Italic)
        headerRS.TextStyle.FillStyle = New NColorFillStyle(Color.MidnightBlue)

        'change the text shadow offset
        headerRS.TextStyle.ShadowStyle.Type = ShadowType.Solid
        headerRS.TextStyle.ShadowStyle.Color = Color.White

        'change the draw bounds so that the text does not clip 
        headerRS.ContentAlignment = ContentAlignment.BottomRight
        headerRS.Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))

        'add interactive tools
        m_ChartControlRS.Controller.Tools.Add(New NSelectorTool())

        'add interactive tools
        'Create a data point draw tool
        m_DataPointDragTool_RS = New NDataPointDragTool()

        m_DataPointDragTool_RS.DepthAxisValue = 0
        m_DataPointDragTool_RS.HorizontalStep = 1
        m_DataPointDragTool_RS.VerticalStep = 1
        m_DataPointDragTool_RS.AllowHorizontalDragging = True
        m_DataPointDragTool_RS.AllowVerticalDragging = True

        'Add the interactive tool to the controller
        m_ChartControlRS.Controller.Tools.Add(m_DataPointDragTool_RS)

        'scroll the chart into view
        m_ChartControlRS.Controller.Selection.Add(charRS)

        'set values scale alignment
        charRS.Axis(StandardAxis.PrimaryX).ScaleConfigurator = New NLinearScaleConfigurator()
        Dim slcXScaleConfiguratorRS As NStandardScaleConfigurator = charRS.Axis(StandardAxis.PrimaryY).ScaleConfigurator
        slcXScaleConfiguratorRS.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270)
        slcXScaleConfiguratorRS.Title.Text = "BRIX"
        Dim slcYScaleConfiguratorRS As NStandardScaleConfigurator = charRS.Axis(StandardAxis.PrimaryX).ScaleConfigurator
        slcYScaleConfiguratorRS.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 0)
        slcYScaleConfiguratorRS.Title.Text = "VALOR RS"

        'Insere dados in serie
        ChangeData_RS()
        ' Attached after ChangeData_RS for the same reason as the XS handler.
        AddHandler m_DataPointDragTool_RS.EndDrag, AddressOf Me.NovoXY_RS
#End Region

    End Sub
    ''' <summary>
    ''' Rebuilds the XS series from the grid on every call, so the grid is the only source of the
    ''' plotted data.
    ''' </summary>
    Private Sub ChangeData_XS()
        Dim chart As NChart = m_ChartControlXS.Charts(0)

        'remove all series from the chart
        chart.Series.Clear()

        'add a XY scatter series
        Dim series As NXYScatterSeries = Nothing


        ' Y holds BRIX and X holds the sensor value. UseXValues makes X come from the grid rather
        ' than the point index.
        series = CType(chart.Series.Add(SeriesType.Line), NXYScatterSeries)
        series.Name = "LINXS"
        series.MarkerStyle.Visible = True
        series.DataLabelStyle.Visible = True
        ' "<label>" shows each point's number from column 0, which lets the user match a marker to
        ' its grid row.
        series.DataLabelStyle.Format = "<label>"


        Dim dp As NDataPoint = New NDataPoint()

        'set the UseXValues flag to true
        series.UseXValues = True

        With Me.dgViewLinXS
            ' Reads exactly Final - Inicial + 1 rows. With 3 to 10 that is i = 0 to 7, so the grid
            ' must hold at least that many rows.
            For i As Integer = 0 To CInt(nUDNumFinalRegXS.Value - nUDNumInicialRegXS.Value)
                dp(DataPointValue.Value) = .Rows(i).Cells(2).Value     'BRIX
                dp(DataPointValue.X) = .Rows(i).Cells(1).Value     'VALOR DO ANALOGICO
                ' The label carries the point number. NovoXY_XS copies it back into column 0,
                ' where cmdValidar uses it to find the configuration row.
                dp(DataPointValue.Label) = .Rows(i).Cells(0).Value  'NUMERO DO LINI_XS
                series.AddDataPoint(dp)
            Next i
        End With

        m_ChartControlXS.Refresh()
    End Sub
    ''' <summary>
    ''' RS twin of ChangeData_XS, with the same column order and row count rule.
    ''' </summary>
    Private Sub ChangeData_RS()
        Dim chart As NChart = m_ChartControlRS.Charts(0)

        'remove all series from the chart
        chart.Series.Clear()

        'add a XY scatter series
        Dim series As NXYScatterSeries = Nothing


        series = CType(chart.Series.Add(SeriesType.Line), NXYScatterSeries)
        series.Name = "LINRS"
        series.MarkerStyle.Visible = True
        series.DataLabelStyle.Visible = True
        series.DataLabelStyle.Format = "<label>"

        Dim dp As NDataPoint = New NDataPoint()

        'set the UseXValues flag to true
        series.UseXValues = True

        With Me.dgViewLinRS
            For i As Integer = 0 To CInt(nUDNumFinalRegRS.Value - nUDNumInicialRegRS.Value)
                dp(DataPointValue.Value) = .Rows(i).Cells(2).Value     'BRIX
                dp(DataPointValue.X) = .Rows(i).Cells(1).Value     'VALOR DO ANALOGICO
                dp(DataPointValue.Label) = .Rows(i).Cells(0).Value  'NUMERO DO LINI_RS
                series.AddDataPoint(dp)
            Next i
        End With

        m_ChartControlRS.Refresh()
    End Sub

    ''' <summary>
    ''' InitializarGraficos runs here, before Load, so the configuration screen must be filled
    ''' before this form is created.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        InitializarGraficos()
    End Sub
    ''' <summary>
    ''' Runs when a drag ends. The series is read back into the grid, and the chart is then redrawn
    ''' from the grid.
    ''' </summary>
    Public Sub NovoXY_XS()
        Dim nID As Integer = Cursor.Position.X
        Dim dtpData As NDataPointDragTool()


        Dim series As NSeries
        Dim dataPoint As NDataPoint
        Dim sid As Short

        If Me.m_ChartControlXS.Controller.Selection.SelectedObjects.Count = 1 AndAlso TypeOf Me.m_ChartControlXS.Controller.Selection.SelectedObjects(0) Is NDataPoint Then
            Dim DragToolStartSelectedPoint As NDataPoint = DirectCast(Me.m_ChartControlXS.Controller.Selection.SelectedObjects(0), NDataPoint)
            sid = DragToolStartSelectedPoint.IndexInSeries
            Debug.WriteLine(String.Format("X:{0} Y:{1}", DragToolStartSelectedPoint(DataPointValue.X), DragToolStartSelectedPoint(DataPointValue.Value)))
        End If

        series = Me.m_ChartControlXS.Charts(0).Series(0)

        dataPoint = New NDataPoint

        'Exibir Dados in series
        Dim i As Short = 0
        Dim j As Single = 0
        For i = 0 To series.GetDataPointCount - 1
            j = series.Values(i)
        Next i

        Dim dataSeriesCollection As NDataSeriesCollection = New NDataSeriesCollection
        'Here, the ValuesSeries is serving as a reference, it can be any other kind of data series
        Dim valuesSeries As NLineSeries = CType(series, NLineSeries)

        dataSeriesCollection.Add(valuesSeries.Values, DataSeriesMask.Values)
        dataSeriesCollection.Add(valuesSeries.XValues, DataSeriesMask.XValues)
        dataSeriesCollection.Add(valuesSeries.Labels, DataSeriesMask.Labels)

        dgViewLinXS.Rows.Clear()
        For i = 0 To (valuesSeries.GetDataPointCount - 1)
            ' Math.Round with 0 digits rounds halves to even. 2.5 becomes 2 and 3.5 becomes 4, so
            ' a point dropped exactly halfway can land one unit from where it looked.
            Dim Analogico As Single = Math.Round(valuesSeries.XValues(i), 0)
            Dim XS As Single = Math.Round(valuesSeries.Values(i), 0)
            ' The point number travels through the label so that each rebuilt row keeps its link
            ' to the configuration row.
            Dim linhaDataGrid As String = CType(valuesSeries.Labels(i), String)
            Dim sRow() As String
            ' The order here must match the grid columns: point, sensor value, BRIX.
            sRow = {linhaDataGrid, Analogico, XS}
            mblnAddingRow = True : dgViewLinXS.Rows.Add(sRow) : mblnAddingRow = False
        Next i

        ' Redrawing from the grid makes the chart show the rounded values, not the raw drag
        ' position.
        ChangeData_XS()
    End Sub
    ''' <summary>
    ''' RS twin of NovoXY_XS, with the same rounding and row order.
    ''' </summary>
    Public Sub NovoXY_RS()
        Dim nID As Integer = Cursor.Position.X
        Dim dtpData As NDataPointDragTool()


        Dim series As NSeries
        Dim dataPoint As NDataPoint
        Dim sid As Short

        If Me.m_ChartControlRS.Controller.Selection.SelectedObjects.Count = 1 AndAlso TypeOf Me.m_ChartControlRS.Controller.Selection.SelectedObjects(0) Is NDataPoint Then
            Dim DragToolStartSelectedPoint As NDataPoint = DirectCast(Me.m_ChartControlRS.Controller.Selection.SelectedObjects(0), NDataPoint)
            sid = DragToolStartSelectedPoint.IndexInSeries
            Debug.WriteLine(String.Format("X:{0} Y:{1}", DragToolStartSelectedPoint(DataPointValue.X), DragToolStartSelectedPoint(DataPointValue.Value)))
        End If

        series = Me.m_ChartControlRS.Charts(0).Series(0)

        dataPoint = New NDataPoint

        'Exibir Dados in series
        Dim i As Short = 0
        Dim j As Single = 0
        For i = 0 To series.GetDataPointCount - 1
            j = series.Values(i)
        Next i

        Dim dataSeriesCollection As NDataSeriesCollection = New NDataSeriesCollection
        'Here, the ValuesSeries is serving as a reference, it can be any other kind of data series
        Dim valuesSeries As NLineSeries = CType(series, NLineSeries)

        dataSeriesCollection.Add(valuesSeries.Values, DataSeriesMask.Values)
        dataSeriesCollection.Add(valuesSeries.XValues, DataSeriesMask.XValues)
        dataSeriesCollection.Add(valuesSeries.Labels, DataSeriesMask.Labels)

        dgViewLinRS.Rows.Clear()
        For i = 0 To (valuesSeries.GetDataPointCount - 1)
            Dim Analogico As Single = Math.Round(valuesSeries.XValues(i), 0)
            Dim XS As Single = Math.Round(valuesSeries.Values(i), 0)
            Dim linhaDataGrid As String = CType(valuesSeries.Labels(i), String)
            Dim sRow() As String
            sRow = {linhaDataGrid, Analogico, XS}
            mblnAddingRow = True : dgViewLinRS.Rows.Add(sRow) : mblnAddingRow = False
        Next i

        ChangeData_RS()
    End Sub


    Private Sub dgViewLinXS_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgViewLinXS.CellValueChanged
        ' Column 0 is the read-only point number, and row -1 is the header, so neither is checked.
        If e.RowIndex > -1 And e.ColumnIndex > 0 And Not mblnAddingRow Then

            dgViewLinXS.Refresh()

            'testa se o campo é numerico
            If Not IsNumeric(dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                MsgBox("Valor não válido.", MsgBoxStyle.Critical)
                ' Writing 0 raises this event again. The 0 passes both tests on that pass.
                dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
                Exit Sub
            End If

            ' The conversion from the cell's text to Single relies on the IsNumeric test above.
            Dim LIN_EP As Single = dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            Dim LIN_BRX_MIN As Single = 0
            Dim LIN_BRX_MAX As Single = 0
            'testa se o valor foi preenchido dentro da faixa permitida
            If e.ColumnIndex = 1 Then
                LIN_BRX_MIN = -30000
                LIN_BRX_MAX = 30000
            Else
                LIN_BRX_MIN = -30000
                LIN_BRX_MAX = 30000
            End If
            If LIN_EP > LIN_BRX_MAX Or LIN_EP < LIN_BRX_MIN Then
                MsgBox("O Parâmetro da Linearização: " & dgViewLinXS.Rows(e.RowIndex).Cells(0).Value & " não esta dentro da faixa permitida.", MsgBoxStyle.Critical)
                dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
            Else
                ' Mono raises CellValueChanged for every write, equal or not: write back only a changed value.
                If Not Object.Equals(dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, LIN_EP) Then dgViewLinXS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = LIN_EP
            End If

            ' The chart is redrawn only after a value has passed, or been reset to 0.
            ChangeData_XS()
        End If
    End Sub
    Private Sub dgViewLinRS_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles dgViewLinRS.CellValueChanged
        ' RS twin of the XS cell handler, with the same limits and resets.
        If e.RowIndex > -1 And e.ColumnIndex > 0 And Not mblnAddingRow Then

            dgViewLinRS.Refresh()

            'testa se o campo é numerico
            If Not IsNumeric(dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                MsgBox("Valor não válido.", MsgBoxStyle.Critical)
                dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
                dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Selected = True
                Exit Sub
            End If

            Dim LIN_EP As Single = dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            Dim LIN_BRX_MIN As Single = 0
            Dim LIN_BRX_MAX As Single = 0
            'testa se o valor foi preenchido dentro da faixa permitida
            If e.ColumnIndex = 1 Then
                LIN_BRX_MIN = -30000
                LIN_BRX_MAX = 30000
            Else
                LIN_BRX_MIN = -30000
                LIN_BRX_MAX = 30000
            End If
            If LIN_EP > LIN_BRX_MAX Or LIN_EP < LIN_BRX_MIN Then
                MsgBox("O Parâmetro da Linearização: " & dgViewLinRS.Rows(e.RowIndex).Cells(0).Value & " não esta dentro da faixa permitida.", MsgBoxStyle.Critical)
                dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = 0
            Else
                ' Mono raises CellValueChanged for every write, equal or not: write back only a changed value.
                If Not Object.Equals(dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, LIN_EP) Then dgViewLinRS.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = LIN_EP
            End If

            ChangeData_RS()
        End If
    End Sub


    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Writes both grids back into the configuration screen. It does nothing unless
    ''' MGE_CheckIsFormOpened confirms that screen.
    ''' </summary>
    Private Sub cmdValidar_Click(sender As Object, e As EventArgs) Handles cmdValidar.Click
        Dim index As Integer
        If Not MGE_CheckIsFormOpened("frmWBT306_Config") Then Exit Sub

        '======================================
        'copia da tela de configuração de usuario os dados do grid para um auxiliar
        With Me.dgViewLinXS
            For index = 0 To .RowCount - 1
                ' The target row is point number - 1, so point 7 writes configuration row 6. Only
                ' columns 1 and 2 are written, and rows outside the chosen range are left
                ' untouched.
                My.Forms.frmWBT306_Config.dgViewLinXS.Rows(.Rows(index).Cells(0).Value - 1).Cells(1).Value = .Rows(index).Cells(1).Value
                My.Forms.frmWBT306_Config.dgViewLinXS.Rows(.Rows(index).Cells(0).Value - 1).Cells(2).Value = .Rows(index).Cells(2).Value
            Next index
        End With

        '======================================
        'copia da tela de configuração de usuario os dados do grid para um auxiliar
        With Me.dgViewLinRS

            For index = 0 To .RowCount - 1
                My.Forms.frmWBT306_Config.dgViewLinRS.Rows(.Rows(index).Cells(0).Value - 1).Cells(1).Value = .Rows(index).Cells(1).Value
                My.Forms.frmWBT306_Config.dgViewLinRS.Rows(.Rows(index).Cells(0).Value - 1).Cells(2).Value = .Rows(index).Cells(2).Value
            Next index

        End With

        Me.Close()
    End Sub

    ''' <summary>
    ''' Testa se o valor final do eixo X para o registro XS não é menor que o valor minimo e apaga a ultima entrada para não ultrapassar o maximo. Caso
    ''' seja maior que o máximo adiciona uma nova entrada com os dados da ultima validação
    ''' </summary>
    ''' <param name="sender">objeto chamador</param>
    ''' <param name="e">parametros enviados pelo objeto chamador</param>
    ''' <remarks></remarks>
    Private Sub nUDNumRegXS_ValueChanged(sender As Object, e As EventArgs) Handles nUDNumFinalRegXS.ValueChanged
        Dim sRow() As String
        'valida valor
        Dim nUD As Decimal = nUDNumFinalRegXS.Value
        ' If the final point is set below the initial one, the last accepted final value is
        ' restored. Setting it raises this event again with a value equal to m_maxData_XS, so
        ' nothing else happens.
        If nUD < nUDNumInicialRegXS.Value Then 'deu problema por erro humano
            nUDNumFinalRegXS.Value = m_maxData_XS
            Exit Sub
        End If
        '===========================================
        '==== valor < maximo da serie
        If m_bInitOk Then
            If nUD < m_maxData_XS Then
                ' Index m_max - m_min is the last grid row. With a range of 1 to 10 that is index
                ' 9. The rows after point nUD are removed, last first.
                For k As Integer = m_maxData_XS - m_minData_XS To nUD - m_minData_XS + 1 Step -1
                    dgViewLinXS.Rows.RemoveAt(k)
                Next
                m_maxData_XS = nUD
                ChangeData_XS()
                '===========================================
                '==== valor > maximo da serie
            ElseIf nUD > m_maxData_XS Then
                With My.Forms.frmWBT306_Config.dgViewLinXS
                    ' Configuration rows m_max to nUD - 1 are appended, one per new point.
                    For k As Integer = m_maxData_XS To nUD - 1
                        sRow = {.Rows(k).Cells(0).Value, .Rows(k).Cells(1).Value, .Rows(k).Cells(2).Value}
                        mblnAddingRow = True : dgViewLinXS.Rows.Add(sRow) : mblnAddingRow = False
                    Next
                    m_maxData_XS = nUD
                    ChangeData_XS()
                End With
            End If
        End If
    End Sub
    ''' <summary>
    ''' Testa se o valor final do eixo BRIX para o registro RS não é menor que o valor minimo e apaga a ultima entrada para não ultrapassar o maximo. Caso
    ''' seja maior que o máximo adiciona uma nova entrada com os dados da ultima validação
    ''' </summary>
    ''' <param name="sender">objeto chamador</param>
    ''' <param name="e">parametros enviados pelo objeto chamador</param>
    ''' <remarks></remarks>
    Private Sub nUDNumRegRS_ValueChanged(sender As Object, e As EventArgs) Handles nUDNumFinalRegRS.ValueChanged
        ' RS twin of the XS final-point handler.
        Dim sRow() As String
        'valida valor
        Dim nUD As Decimal = nUDNumFinalRegRS.Value
        If nUD < nUDNumInicialRegRS.Value Then 'deu problema por erro humano
            nUDNumFinalRegRS.Value = m_maxData_RS
            Exit Sub
        End If
        '===========================================
        '==== valor < maximo da serie
        If m_bInitOk Then
            If nUD < m_maxData_RS Then
                ' Removes the last grid rows, as in the XS handler.
                For k As Integer = m_maxData_RS - m_minData_RS To nUD - m_minData_RS + 1 Step -1
                    dgViewLinRS.Rows.RemoveAt(k)
                Next
                m_maxData_RS = nUD
                ChangeData_RS()
                '===========================================
                '==== valor > maximo da serie
            ElseIf nUD > m_maxData_RS Then
                With My.Forms.frmWBT306_Config.dgViewLinRS
                    For k As Integer = m_maxData_RS To nUD - 1
                        sRow = {.Rows(k).Cells(0).Value, .Rows(k).Cells(1).Value, .Rows(k).Cells(2).Value}
                        mblnAddingRow = True : dgViewLinRS.Rows.Add(sRow) : mblnAddingRow = False
                    Next
                    m_maxData_RS = nUD
                    ChangeData_RS()
                End With
            End If
        End If
    End Sub


    ''' <summary>
    ''' Testa se o valor inicial do eixo X para o registro RS não é maior que o valor maximo e quando necessário apaga a ultima entrada para não
    ''' ultrapassar o maximo. Igualmente copia o valor do primeiro registro caso seja menor que o valor minimo.
    ''' </summary>
    ''' <param name="sender">objeto chamador</param>
    ''' <param name="e">parametros enviados pelo objeto chamador</param>
    ''' <remarks>
    ''' Quando já existem o maximo de entradas, o programa apaga o primeiro registro ao  USUARIO DIGITAR a entrada do ponto inicial.
    ''' Após a validação do numero, o programa adiciona um registro ao final do grid se houver espaço, isto é, se tiver abaixo do valor maximo
    ''' de registros e atualiza o grafico.
    ''' </remarks>
    Private Sub nUDNumInicialRegRS_ValueChanged(sender As Object, e As EventArgs) Handles nUDNumInicialRegRS.ValueChanged
        Dim sRow() As String
        'valida valor
        Dim nUD As Decimal = nUDNumInicialRegRS.Value
        ' If the initial point is set above the final one, the last accepted initial value is
        ' restored. The re-raised event then matches m_minData_RS and does nothing.
        If nUD > nUDNumFinalRegRS.Value Then 'deu problema por erro humano
            nUDNumInicialRegRS.Value = m_minData_RS
            Exit Sub
        End If
        '===========================================
        '==== valor < maximo da serie
        If m_bInitOk Then
            If nUD > m_minData_RS Then
                ' Raising the initial point drops the first grid rows, one per point below it.
                For k As Integer = 1 To nUD - m_minData_RS
                    dgViewLinRS.Rows.RemoveAt(0)
                Next
                m_minData_RS = nUD
                ChangeData_RS()
                '===========================================
                '==== valor > maximo da serie
            ElseIf nUD < m_minData_RS Then
                With My.Forms.frmWBT306_Config.dgViewLinRS
                    ' The new lower points are first appended at the end of the grid.
                    For k As Integer = nUD - 1 To m_minData_RS - 2
                        sRow = {.Rows(k).Cells(0).Value, .Rows(k).Cells(1).Value, .Rows(k).Cells(2).Value}
                        mblnAddingRow = True : dgViewLinRS.Rows.Add(sRow) : mblnAddingRow = False
                    Next

                    With dgViewLinRS
                        ' Each pass moves the first row to the end. The pass count equals the
                        ' number of old rows, so the appended point ends up first. For example,
                        ' with range 3 to 10, row 2 is added after 3 to 10, and 8 passes give 2, 3
                        ' to 10.
                        For i As Integer = m_minData_RS - 1 To nUDNumFinalRegRS.Value - 1
                            sRow = {.Rows(0).Cells(0).Value, .Rows(0).Cells(1).Value, .Rows(0).Cells(2).Value}
                            mblnAddingRow = True : dgViewLinRS.Rows.Add(sRow) : mblnAddingRow = False
                            dgViewLinRS.Rows.RemoveAt(0)
                        Next i
                    End With

                    m_minData_RS = nUD
                    ChangeData_RS()
                End With
            End If
        End If
    End Sub
    ''' <summary>
    ''' XS twin of the RS initial-point handler.
    ''' </summary>
    Private Sub nUDNumInicialRegXS_ValueChanged(sender As Object, e As EventArgs) Handles nUDNumInicialRegXS.ValueChanged
        Dim sRow() As String
        'valida valor
        Dim nUD As Decimal = nUDNumInicialRegXS.Value
        If nUD > nUDNumFinalRegXS.Value Then 'deu problema por erro humano
            nUDNumInicialRegXS.Value = m_minData_XS
            Exit Sub
        End If
        '===========================================
        '==== valor < maximo da serie
        If m_bInitOk Then
            If nUD > m_minData_XS Then
                For k As Integer = 1 To nUD - m_minData_XS
                    dgViewLinXS.Rows.RemoveAt(0)
                Next
                m_minData_XS = nUD
                ChangeData_XS()
                '===========================================
                '==== valor > maximo da serie
            ElseIf nUD < m_minData_XS Then
                With My.Forms.frmWBT306_Config.dgViewLinXS
                    For k As Integer = nUD - 1 To m_minData_XS - 2
                        sRow = {.Rows(k).Cells(0).Value, .Rows(k).Cells(1).Value, .Rows(k).Cells(2).Value}
                        mblnAddingRow = True : dgViewLinXS.Rows.Add(sRow) : mblnAddingRow = False
                    Next

                    With dgViewLinXS
                        ' The same rotation as in the RS handler puts the new lower point at the
                        ' top of the grid.
                        For i As Integer = m_minData_XS - 1 To nUDNumFinalRegXS.Value - 1
                            sRow = {.Rows(0).Cells(0).Value, .Rows(0).Cells(1).Value, .Rows(0).Cells(2).Value}
                            mblnAddingRow = True : dgViewLinXS.Rows.Add(sRow) : mblnAddingRow = False
                            dgViewLinXS.Rows.RemoveAt(0)
                        Next i
                    End With

                    m_minData_XS = nUD
                    ChangeData_XS()
                End With
            End If
        End If
    End Sub
End Class
