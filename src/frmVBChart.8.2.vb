' Shows stored trend history in the VbChartWin1 chart and applies axis settings kept in the shared
' gstrucChart structure. TEC2 clears the chart, reads up to 1000 rows of the current sequence from
' the equipment's "_Grafico" table in a Jet database, binds ten localized columns, and then calls
' Format_Chart. That order matters: in automatic scale mode Format_Chart reads the active Y range
' back from the bound chart into gstrucChart. The scroll handler passes positions to
' Sub_UpdateScrollBarGrafico, and two key filters accept digits only.
Option Compare Text

Imports GraphicsServer.GSNet.Charting
Imports Microsoft.VisualBasic
Imports VBChart
Imports System.Math
Imports GraphicsServer.GSNet.SeriesData.Layouts
Imports GraphicsServer.GSNet.NUnknown
Imports GraphicsServer.GSNet.SeriesData.DimensionReduction
Imports System.Drawing
Imports System.IO.Ports
Imports GraphicsServer.GSNet.SeriesData
Imports System.Data.OleDb


Partial Public Class frmVBChart
    Inherits System.Windows.Forms.Form

#Region "Objetos GUI"


#End Region

    Private Sub HScrollBar1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar1.Scroll
        ' New positions are not passed on while fblnScrollProcessing is set. Otherwise the new
        ' value goes on with an empty string as the second argument.
        If Not fblnScrollProcessing Then
            Sub_UpdateScrollBarGrafico(e.NewValue, "")
        End If
    End Sub

    ''' <summary>
    ''' Formats both axes in one of two modes chosen by gstrucChart.TipoEscala. With 1, the stored
    ''' user limits, division count and grid flags are pushed into the Y axis. With any other value,
    ''' the axis scales itself, and its live range is copied back into gstrucChart, so that the
    ''' structure describes what is actually on screen.
    ''' </summary>
    Private Sub Format_Chart()

        VbChartWin1.Chart.Grid.AxisX.AxisMode = AxisMode.Normal
        DirectCast(VbChartWin1.Chart.Grid.AxisX, AxisLinear).AxisScale = AxisScaleType.LeftShift
        VbChartWin1.Chart.Grid.AxisX.AxisPosition = AxisPositionType.MinimumAxisValue

        If gstrucChart.TipoEscala = 1 Then
            DirectCast(VbChartWin1.Chart.Grid.AxisY, AxisLinear).AxisScale = AxisScaleType.LeftShift

            DirectCast(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MaxAxisValueUser = gstrucChart.EsUsVMaxY
            DirectCast(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MinAxisValueUser = gstrucChart.EsUsVMinY
            DirectCast(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MajorTickCount = gstrucChart.EsUsDivY

            VbChartWin1.Chart.Grid.AxisX.GridLinesOn = gstrucChart.VerGridX
            VbChartWin1.Chart.Grid.AxisY.GridLinesOn = gstrucChart.VerGridY

        Else
            DirectCast(VbChartWin1.Chart.Grid.AxisY, AxisLinear).AxisScale = AxisScaleType.Normal
            DirectCast(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MajorTickCount = 5
            ' The active limits are only meaningful once data is bound, which is why TEC2 calls
            ' this method after AutoBindData.
            gstrucChart.EsUsVMaxY = DirectCast(VbChartWin1.Chart.Grid.AxisY, AxisLinear).GetActiveMaxValue()
            gstrucChart.EsUsVMinY = DirectCast(VbChartWin1.Chart.Grid.AxisY, AxisLinear).GetActiveMinValue()
            ' This always stores 5, the tick count set two lines above.
            gstrucChart.EsUsDivY = DirectCast(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MajorTickCount
            gstrucChart.VerGridX = VbChartWin1.Chart.Grid.AxisX.GridLinesOn
            ' The grid state is saved here, before it is forced on further down, so VerGridY keeps
            ' the earlier setting rather than True.
            gstrucChart.VerGridY = VbChartWin1.Chart.Grid.AxisY.GridLinesOn
        End If

        VbChartWin1.Chart.Grid.AxisBackground.Color = gstrucChart.CorFundo


        DirectCast(VbChartWin1.Chart.Grid.AxisX, AxisLinear).MajorTickCount = 8



        ' The 130-unit bottom margin leaves room for X labels rotated 270 degrees, which makes
        ' them read vertically.
        VbChartWin1.Chart.Grid.MarginAxisBottom = 130
        DirectCast(VbChartWin1.Chart.Grid.AxisX, AxisBase).LabelProperties.RotateAngle = 270

        VbChartWin1.Chart.Grid.MarginAxisLeft = 70

        DirectCast(VbChartWin1.Chart.Grid.AxisX, AxisBase).GridLineProperties.Transparency = 50
        ' In automatic mode the Y grid is always shown, whatever was stored. In user mode VerGridY
        ' as applied above is kept.
        If gstrucChart.TipoEscala <> 1 Then VbChartWin1.Chart.Grid.AxisY.GridLinesOn = True
        ' Both axes' grid lines get the same transparency of 50.
        DirectCast(VbChartWin1.Chart.Grid.AxisY, AxisBase).GridLineProperties.Transparency = 50
    End Sub


    ''' <summary>
    ''' Reloads the chart from history. It removes all series first, so the chart never mixes data
    ''' from two sequences.
    ''' </summary>
    Private Sub TEC2()

        Dim Base As New OleDbConnection
        Dim Cmd As New OleDbCommand
        Dim Adapter As New OleDbDataAdapter
        Dim dataSetTEC1 As New DataSet


        Application.UseWaitCursor = True

        Dim idequip As Integer = 0
        Dim nomeequip As String = ""

        ' Both values come back by reference, but only nomeequip is used below, to pick the table.
        Call Sub_GetIDandNomeEqui(idequip, nomeequip)

        VbChartWin1.Chart.RemoveAllSeries()

        'ThermalTEC1
        dataSetTEC1.Clear()
        ' The database file path comes from gstructDadosTrend, and the Jet 4.0 OLE DB provider
        ' opens it.
        Base.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
        Cmd.Connection = Base
        ' The table name cannot be passed as a parameter, so it is built from the equipment name
        ' with "]" removed; this keeps the name from closing the bracketed identifier. For
        ' example, "A]B" becomes [AB_Grafico]. The sequence goes in the positional "?"
        ' placeholder, and Index is limited to 1 through 1000 in ascending order.
        Cmd.CommandText = "Select * From [" & nomeequip.Replace("]", "") & "_Grafico] Where Sequencia = ? AND [Index] >= 1 AND [Index] <= 1000 ORDER BY [Index] ASC ;"
        Cmd.Parameters.AddWithValue("?", gstructDadosTrend.sintHistoricoSequencia)
        Adapter.SelectCommand = Cmd
        ' Fill opens the closed connection itself and closes it again when done.
        Adapter.Fill(dataSetTEC1)

        ' The ten column names share one localized base, GetStrings(93 + gintLanguage), with the
        ' suffixes _1 to _10. The language offset therefore changes which base string is looked
        ' up. A column that is not in the table makes the binding depend on how AutoBindData
        ' handles missing names.
        Dim columnList() As String = {GetStrings(93 + gintLanguage) & "_1", GetStrings(93 + gintLanguage) & "_2", GetStrings(93 + gintLanguage) & "_3", GetStrings(93 + gintLanguage) & "_4", GetStrings(93 + gintLanguage) & "_5", GetStrings(93 + gintLanguage) & "_6", GetStrings(93 + gintLanguage) & "_7", GetStrings(93 + gintLanguage) & "_8", GetStrings(93 + gintLanguage) & "_9", GetStrings(93 + gintLanguage) & "_10"}
        ' Tables(0) is the table that Fill just created from the query result.
        Me.VbChartWin1.Chart.AutoBindData(dataSetTEC1, dataSetTEC1.Tables(0).TableName, columnList)

        Call Format_Chart()

        Dim series As New GraphicsServer.GSNet.SeriesData.Series
        ' The X axis is given a new, empty Series as its label series.
        DirectCast(VbChartWin1.Chart.Grid.AxisX, AxisBase).LabelSeries = series

        VbChartWin1.Chart.RecalcLayout()
        Application.UseWaitCursor = False
    End Sub

    Private Sub cmdHistorico_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click

        Dim idequip As Integer = 0
        Dim nomeequip As String = ""

        ' The equipment id and name are fetched before the history form opens, but they are not
        ' passed to it.
        Call Sub_GetIDandNomeEqui(idequip, nomeequip)
        frmHistorico.Show()
    End Sub

#Region "Subs configuração do Chart"

    ''' <summary>
    ''' Maps the name stored in gstrucChart.TipoChart to a ChartType. Because of Option Compare
    ''' Text, the match ignores case, so "line2d" selects Line2D. A name that matches no case leaves
    ''' the current chart type unchanged.
    ''' </summary>
    Private Sub sub_SelectTipoGrafico()

        Dim strSelect As String = gstrucChart.TipoChart

        Select Case strSelect
            Case "Line2D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.Line2D
            Case "BarStacked2D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.BarStacked2D
            Case "BarStacked2D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.BarStacked2D
            Case "BarStacked2DHorizontal"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.BarStacked2DHorizontal
            Case "BarStacked3D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.BarStacked3D
            Case "BarStacked3DHorizontal"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.BarStacked3DHorizontal
            Case "BarStackedFloating2D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.BarStackedFloating2D
            Case "BarStackedFloating2DHorizontal"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.BarStackedFloating2DHorizontal
            Case "BarStackedFloating3D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.BarStackedFloating3D
            Case "BarStackedFloating3DHorizontal"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.BarStackedFloating3DHorizontal
            Case "BarStackedPercent2D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.BarStackedPercent2D
            Case "BarStackedPercent2DHorizontal"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.BarStackedPercent2DHorizontal
            Case "BarStackedPercent3D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.BarStackedPercent3D
            Case "BarStackedPercent3DHorizontal"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.BarStackedPercent3DHorizontal
            Case "BarZCluster3D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.BarZCluster3D
            Case "BarZCluster3DHorizontal"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.BarZCluster3DHorizontal
            Case "Bubble2D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.Bubble2D
            Case "CandleStick2D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.CandleStick2D
            Case "Funnel"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.Funnel
            Case "Gantt2D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.Gantt2D
            Case "HighLow2D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.HighLow2D
            Case "Line3D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.Line3D
            Case "Pie2D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.Pie2D
            Case "Pie3D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.Pie3D
            Case "Polar2D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.Polar2D
            Case "Radar2D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.Radar2D
            Case "Range2D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.Range2D
            Case "Scatter2D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.Scatter2D
            Case "Scatter3D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.Scatter3D
            Case "Surface3D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.Surface3D
            Case "Volume2D"
                VbChartWin1.Chart.ChartType = GraphicsServer.GSNet.Charting.ChartType.Volume2D
        End Select
    End Sub

#End Region

    Private Sub chkMarcadores_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub chkCanal_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCanal_1.CheckedChanged
    End Sub

    ''' <summary>
    ''' Accepts only backspace (8) and the digits, codes 48 to 57. Any other key is replaced by
    ''' Chr(0), which drops the character, and a beep sounds. For example, "5" (53) passes, while
    ''' "." (46) and "-" (45) are rejected. Pasted text is not filtered by this handler.
    ''' </summary>
    Private Sub txtVarredura_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim number As Short
        number = CShort(Asc(e.KeyChar))

        If number <> 8 Then
            If number <= 47 Or number >= 58 Then
                e.KeyChar = Chr(0)
                Beep()
            End If
        End If
    End Sub

    Private Sub txtVarredura_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Applies the same digit-and-backspace filter as the txtVarredura handler to the point-count
    ''' box.
    ''' </summary>
    Private Sub txtQtdPontos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim number As Short
        number = CShort(Asc(e.KeyChar))

        If number <> 8 Then
            If number <= 47 Or number >= 58 Then
                e.KeyChar = Chr(0)
                Beep()
            End If
        End If
    End Sub

    Private Sub txtQtdPontos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub cmdEscUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEscUser.Click
        ' Opens the user-scale form through its default instance. Because the call uses Show, the
        ' form is modeless and this handler returns at once.
        Call frmEscalaUsuarioTrend.Show()
    End Sub
End Class
