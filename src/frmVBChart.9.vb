' Loads stored trend history for the current equipment from a Jet database into the chart, formats
' the axes from the shared gstrucChart settings, and picks the chart type from a text setting.
' TEC2 drives the load: it clears old series, fills a DataSet, binds ten series, then calls
' Format_Chart before recomputing the layout. In automatic-scale mode, Format_Chart also copies
' the chart's active Y limits back into gstrucChart, so that structure is both read and written
' here. Scroll events go to Sub_UpdateScrollBarGrafico, the numeric text handlers accept only
' digits and backspace, and the buttons open other forms. Option Compare Text makes string
' comparisons here case-insensitive, so a TipoChart of "line2d" still matches "Line2D".
Option Compare Text

Imports GraphicsServer.GSNet.Charting
Imports GraphicsServer.GSNet
Imports GraphicsServer.GSNet.SeriesData
Imports NevronInstrumentationDemos
Imports GraphicsServer.GSNet.Smart
Imports System.Data.OleDb

Partial Public Class frmVBChart
    Inherits System.Windows.Forms.Form

    '----------------------------------------------------------------------------------------------------


    '----------------------------------------------------------------------------------------------------
    Private Sub HScrollBar1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar1.Scroll

        ' Debug.Print only produces output in builds where DEBUG is defined, so this trace has no
        ' effect in release builds.
        Debug.Print(CStr(e.NewValue))


        ' Scroll positions are ignored while fblnScrollProcessing is True. Otherwise the new
        ' position is passed on with an empty second argument.
        If fblnScrollProcessing = False Then
            Sub_UpdateScrollBarGrafico(e.NewValue, "")
        End If

    End Sub


    '----------------------------------------------------------------------------------------------------
    Private Sub Format_Chart()

        '------------------------------------------------------------------------------------------------------------

        '--- Show the Axis scale values
        VbChartWin1.Chart.Grid.AxisX.AxisMode = AxisMode.NormalMode
        VbChartWin1.Chart.Grid.AxisX.AxisScale = AxisScaleType.Normal
        VbChartWin1.Chart.Grid.AxisX.AxisPosition = AxisPositionType.AxisBottom


        ' A TipoEscala of 1 means the user-defined Y scale and grid flags are pushed to the chart.
        ' Any other value lets the chart pick the scale, and the results are read back into
        ' gstrucChart.
        If gstrucChart.TipoEscala = 1 Then '1=manual

            VbChartWin1.Chart.Grid.AxisY.AxisScale = AxisScaleType.Normal
            VbChartWin1.Chart.Grid.AxisY.MaxAxisValueUser = CDbl(gstrucChart.EsUsVMaxY)
            VbChartWin1.Chart.Grid.AxisY.MinAxisValueUser = CDbl(gstrucChart.EsUsVMinY)
            ' CInt uses banker's rounding, so a stored division count of 4.5 becomes 4 ticks and
            ' 5.5 becomes 6.
            VbChartWin1.Chart.Grid.AxisY.MajorTickCount = CInt(gstrucChart.EsUsDivY)

            VbChartWin1.Chart.Grid.AxisX.GridLinesOn = gstrucChart.VerGridX
            VbChartWin1.Chart.Grid.AxisY.GridLinesOn = gstrucChart.VerGridY

        Else 'automatico

            VbChartWin1.Chart.Grid.AxisY.AxisScale = AxisScaleType.Automatic
            VbChartWin1.Chart.Grid.AxisY.MajorTickCount = 5
            ' In automatic mode the data flows the other way: the limits the chart is currently
            ' using overwrite the user values. As a result, gstrucChart reflects what is
            ' displayed.
            gstrucChart.EsUsVMaxY = CDec(VbChartWin1.Chart.Grid.AxisY.GetActiveMaxValue())
            gstrucChart.EsUsVMinY = CDec(VbChartWin1.Chart.Grid.AxisY.GetActiveMinValue())
            ' MajorTickCount was set to 5 just above, so EsUsDivY always becomes 5 in automatic
            ' mode.
            gstrucChart.EsUsDivY = CDec(VbChartWin1.Chart.Grid.AxisY.MajorTickCount)

            ' The grid flags are only read here, not set, so gstrucChart records the chart's
            ' current grid state.
            gstrucChart.VerGridX = VbChartWin1.Chart.Grid.AxisX.GridLinesOn
            gstrucChart.VerGridY = VbChartWin1.Chart.Grid.AxisY.GridLinesOn
        End If

        ' The background colour comes from the settings in both scale modes.
        VbChartWin1.Chart.Grid.AxisBackground.Color = gstrucChart.CorFundo

        '--- Number of labels displayed on the X axis
        VbChartWin1.Chart.Grid.AxisX.MajorTickCount = 8

        '--- Increase the height of the x labels area so that rotated labels fit better
        VbChartWin1.Chart.Grid.MarginAxisBottom = 130

        '--- Establish the number a degrees to rotate the axis labels  
        VbChartWin1.Chart.Grid.AxisX.LabelProperties.RotateAngle = 270.0F

        '--- Increase the height of the y labels area so that values fit better
        VbChartWin1.Chart.Grid.MarginAxisLeft = 70

        '--- Set the transparency to some value to finalize the settings
        VbChartWin1.Chart.Grid.AxisX.GridLineProperties.Transparency = 50

        ' In automatic mode the Y grid is shown; in manual mode VerGridY decides.
        If gstrucChart.TipoEscala <> 1 Then VbChartWin1.Chart.Grid.AxisY.GridLinesOn = True
        ' Y grid transparency is applied whether the grid lines were turned on by the user setting
        ' or by the automatic-mode rule above.
        VbChartWin1.Chart.Grid.AxisY.GridLineProperties.Transparency = 50

    End Sub


    '----------------------------------------------------------------------------------------------------
    Private Sub TEC2()


        'http://support.microsoft.com/kb/316934/pt-br

        On Error GoTo TrataErro


        ' TEC2 reads up to 1000 history rows for one sequence and rebuilds the chart from them.
        ' The connection is never opened explicitly, because a DataAdapter opens and closes a
        ' closed connection itself during Fill.
        Dim datacon As New OleDbConnection
        Dim datacmd As New OleDbCommand
        Dim dataAdapter As New OleDbDataAdapter

        Dim dataset2 As New DataSet
        Dim dataset1 As New DataSet

        Dim dt As New DataTable

        Dim lngCountOfData As Long

        ' Under On Error GoTo with Resume Next, each failing statement shows its message and
        ' execution continues with the next one. The wait cursor is therefore still reset at the
        ' end, though later steps may raise further messages when earlier ones failed.
        Application.UseWaitCursor = True


        'aqui pega o nome do equipamento
        Dim strNomeEqui As String
        Dim inti_IDEqui As Integer

        inti_IDEqui = 0
        strNomeEqui = ""

        ' The equipment name obtained here is the prefix of the table that is queried below.
        Sub_GetIDandNomeEqui(inti_IDEqui, strNomeEqui)


        ' Existing series are removed first so that each load replaces the previous data instead
        ' of adding to it.
        VbChartWin1.Chart.RemoveAllSeries()


        dataset2.Clear()

        ' The Jet 4.0 provider opens the history file whose path is kept in gstructDadosTrend.
        datacon.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
        datacmd.Connection = datacon


        ' Any "]" in the equipment name is doubled so that it stays inside the bracketed table
        ' name; for example, "A]B" gives [A]]B_Grafico]. Index is bracketed because it is a
        ' reserved word in Jet SQL. Only rows 1 to 1000 of the current sequence are selected, in
        ' ascending order.
        datacmd.CommandText = "Select * From [" & Replace(strNomeEqui, "]", "]]") & "_Grafico] " & _
                              "Where Sequencia = " & CStr(gstructDadosTrend.sintHistoricoSequencia) & " AND [Index] >= 1 AND [Index] <= 1000 " & _
                              "ORDER BY [Index] ASC ;"

        dataAdapter.SelectCommand = datacmd

        dataAdapter.Fill(dataset2)


        ' Dim myStr(9) creates ten elements, indexes 0 to 9.
        Dim myStr(9) As String

        ' Each name is the localized text at index 93 plus gintLanguage, followed by a suffix from
        ' _1 to _10.
        myStr(0) = GetStrings(93 + gintLanguage) + "_1"
        myStr(1) = GetStrings(93 + gintLanguage) + "_2"
        myStr(2) = GetStrings(93 + gintLanguage) + "_3"
        myStr(3) = GetStrings(93 + gintLanguage) + "_4"
        myStr(4) = GetStrings(93 + gintLanguage) + "_5"
        myStr(5) = GetStrings(93 + gintLanguage) + "_6"
        myStr(6) = GetStrings(93 + gintLanguage) + "_7"
        myStr(7) = GetStrings(93 + gintLanguage) + "_8"
        myStr(8) = GetStrings(93 + gintLanguage) + "_9"
        myStr(9) = GetStrings(93 + gintLanguage) + "_10"

        ' The first table filled above is bound together with the ten names. If Fill did not
        ' create a table, Tables(0) raises an error that the handler reports.
        VbChartWin1.Chart.AutoBindData(dataset2, dataset2.Tables(0).TableName, myStr)

       
        '--- Launch a methos to specify additional formatting characteristics for our chart
        Format_Chart()

        'adciona os labels
        Dim lseries As New Series
        ' An empty Series is assigned as the X-axis label source. RecalcLayout then applies the
        ' new data and all of the formatting at once.
        VbChartWin1.Chart.Grid.AxisX.LabelSeries = lseries
        VbChartWin1.Chart.RecalcLayout()


        Application.UseWaitCursor = False

        Exit Sub

TrataErro:

        ' The message box uses gstrNomeTrend as its caption.
        MessageBox.Show(Err.Description, gstrNomeTrend)

        Resume Next


    End Sub

    
    '----------------------------------------------------------------------------------------------------------
    Private Sub cmdHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click

        Dim inti_IDEqui As Integer
        Dim strNomeEqui As String

        inti_IDEqui = 0
        strNomeEqui = ""


        ' The ID and name are fetched but not used further in this handler before the history form
        ' is shown.
        Call Sub_GetIDandNomeEqui(inti_IDEqui, strNomeEqui)


        frmHistorico.Show()


    End Sub


    '----------------------------------------------------------------------------------------------------------
    Private Sub sub_SelectTipoGrafico()

        ' A TipoChart value that matches no case leaves the current chart type unchanged.
        Select Case gstrucChart.TipoChart

            Case "Line2D"
                VbChartWin1.Chart.ChartType = ChartType.Line2D  'linha
            Case "BarStacked2D"
                VbChartWin1.Chart.ChartType = ChartType.BarStacked2D 'barra 2 D
            Case "BarStacked2D"
                VbChartWin1.Chart.ChartType = ChartType.BarStacked2D 'barra 2 D
            Case "BarStacked2DHorizontal"
                VbChartWin1.Chart.ChartType = ChartType.BarStacked2DHorizontal  'barra 2 D horizontal
            Case "BarStacked3D"
                VbChartWin1.Chart.ChartType = ChartType.BarStacked3D   'barra 3 D
            Case "BarStacked3DHorizontal"
                VbChartWin1.Chart.ChartType = ChartType.BarStacked3DHorizontal   'barra 3 D horizontal
            Case "BarStackedFloating2D"
                VbChartWin1.Chart.ChartType = ChartType.BarStackedFloating2D   'barra flutuante 2 D
            Case "BarStackedFloating2DHorizontal"
                VbChartWin1.Chart.ChartType = ChartType.BarStackedFloating2DHorizontal  'barra flutuante 2 D horizontal
            Case "BarStackedFloating3D"
                VbChartWin1.Chart.ChartType = ChartType.BarStackedFloating3D  'barra flutuante 3 D 
            Case "BarStackedFloating3DHorizontal"
                VbChartWin1.Chart.ChartType = ChartType.BarStackedFloating3DHorizontal  'barra flutuante 3 D horizontal
            Case "BarStackedPercent2D"
                VbChartWin1.Chart.ChartType = ChartType.BarStackedPercent2D  'barra 2 D %
            Case "BarStackedPercent2DHorizontal"
                VbChartWin1.Chart.ChartType = ChartType.BarStackedPercent2DHorizontal 'barra 2 D horizontal %
            Case "BarStackedPercent3D"
                VbChartWin1.Chart.ChartType = ChartType.BarStackedPercent3D  '3 D %
            Case "BarStackedPercent3DHorizontal"
                VbChartWin1.Chart.ChartType = ChartType.BarStackedPercent3DHorizontal 'barra 3 D horizontal %
            Case "BarZCluster3D"
                VbChartWin1.Chart.ChartType = ChartType.BarZCluster3D  'cluster
            Case "BarZCluster3DHorizontal"
                VbChartWin1.Chart.ChartType = ChartType.BarZCluster3DHorizontal  'cluster horizontal
            Case "Bubble2D"
                VbChartWin1.Chart.ChartType = ChartType.Bubble2D  'Bolha
            Case "CandleStick2D"
                VbChartWin1.Chart.ChartType = ChartType.CandleStick2D    'Vela / caule
            Case "Funnel"
                VbChartWin1.Chart.ChartType = ChartType.Funnel    'Funil
            Case "Gantt2D"
                VbChartWin1.Chart.ChartType = ChartType.Gantt2D    'Gantt
            Case "HighLow2D"
                VbChartWin1.Chart.ChartType = ChartType.HighLow2D     'min/max
            Case "Line3D"
                VbChartWin1.Chart.ChartType = ChartType.Line3D    '3d
            Case "Pie2D"
                VbChartWin1.Chart.ChartType = ChartType.Pie2D    'pizza
            Case "Pie3D"
                VbChartWin1.Chart.ChartType = ChartType.Pie3D    'pizza 3 D
            Case "Polar2D"
                VbChartWin1.Chart.ChartType = ChartType.Polar2D    'polar 2 D
            Case "Radar2D"
                VbChartWin1.Chart.ChartType = ChartType.Radar2D    'radar 2 D
            Case "Range2D"
                VbChartWin1.Chart.ChartType = ChartType.Range2D    'alcance 2 D
            Case "Scatter2D"
                VbChartWin1.Chart.ChartType = ChartType.Scatter2D    'Dispersão 2 D
            Case "Scatter3D"
                VbChartWin1.Chart.ChartType = ChartType.Scatter3D    'Dispersão 3 D
            Case "Surface3D"
                VbChartWin1.Chart.ChartType = ChartType.Surface3D    'superfície 3 D 
            Case "Volume2D"
                VbChartWin1.Chart.ChartType = ChartType.Volume2D    'volume
        End Select

    End Sub


    '------------------------------------------------------------------------------------
    Private Sub chkMarcadores_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    '------------------------------------------------------------------------------------
    Private Sub chkCanal_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCanal_1.CheckedChanged


    End Sub


    '------------------------------------------------------------------------------------
    Private Sub txtVarredura_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Dim keyascii As Short = Asc(e.KeyChar)

        ' Key code 8 is backspace and is always allowed. Otherwise only codes 48 to 57, the digits
        ' 0 to 9, pass.
        If keyascii <> 8 Then
            If Not (keyascii > 47 And keyascii < 58) Then
                ' Replacing the key with Chr(0) makes the TextBox discard it, and the beep signals
                ' the rejected key.
                e.KeyChar = Chr(0)
                Beep()
            End If
        End If

    End Sub


    Private Sub txtVarredura_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    '------------------------------------------------------------------------------------
    Private Sub txtQtdPontos_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        Dim keyascii As Short = Asc(e.KeyChar)

        ' The same rule as the sweep field applies: backspace and the digits 0 to 9 only.
        If keyascii <> 8 Then
            If Not (keyascii > 47 And keyascii < 58) Then
                e.KeyChar = Chr(0)
                Beep()
            End If
        End If

    End Sub


    '------------------------------------------------------------------------------------
    Private Sub txtQtdPontos_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub cmdEscUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEscUser.Click

        ' The form opens modeless through its default instance, so this form stays usable.
        frmEscalaUsuarioTrend.Show()

    End Sub


End Class
