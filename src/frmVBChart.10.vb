' Draws one stored sequence from a history file as a multi-channel line chart, and adds a test
' handler that binds two series from a fixed file. Sub_PlotSequencia reads the file path, sequence
' number and visible index window from the shared gstructDadosTrend and gstrucChart structures. It
' queries the equipment's chart table through a GraphicsServer OLE DB provider, binds each channel
' column to a Series as Y with Date_time as X, and then styles axes, scale and legend. The
' equipment type returned by Sub_GetIDandNomeEqui chooses 10 channels (types 1 and 6) or 16
' channels (types 2 and 5). After drawing, the Y range, tick count and grid flags are written back
' to gstrucChart, so those globals match what the chart shows.
Imports GraphicsServer.GSNet.SeriesData
Imports System.Math

Partial Public Class frmVBChart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Plots the rows between gstrucChart.PlotPontoInicial and PlotPontoFinal for the sequence in
    ''' gstructDadosTrend.sintHistoricoSequencia. It needs a non-empty history file path and a
    ''' non-zero sintSizeSequencia; without them it returns after clearing the wait cursor, and the
    ''' chart is left as it was.
    ''' </summary>
    Public Sub Sub_PlotSequencia()

        Dim lngIndexStart As Integer                        'INDICE INICIAL DO PLOT
        Dim lngIndexTotal As Integer

        Dim Tipo_equi As Integer
        Dim strEquipamento As String = ""
        Dim ShowSymbols As Boolean = False

        ' The wait cursor is application-wide, so every return path below sets it back to False.
        System.Windows.Forms.Application.UseWaitCursor = True


        ' Tipo_equi selects the channel layout in the Select Case below, and strEquipamento
        ' becomes the prefix of the queried table name.
        Call Sub_GetIDandNomeEqui(Tipo_equi, strEquipamento)


        ' The Nothing test must come before the Length test, because reading Length on a Nothing
        ' string would raise an exception instead of returning quietly.
        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
            System.Windows.Forms.Application.UseWaitCursor = False
            Exit Sub
        End If

        If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
            System.Windows.Forms.Application.UseWaitCursor = False
            Exit Sub
        End If

        ' A sequence size of zero is treated as nothing recorded, so no query is run.
        If gstructDadosTrend.sintSizeSequencia = 0 Then
            System.Windows.Forms.Application.UseWaitCursor = False
            Exit Sub
        End If

        Dim lngPontoInicial As Integer                    'VARIAVEL UTILIZADA PARA GUARDAR O VALOR DA DATA INICIAL DE PLOT DECODIFICADA
        Dim lngPontoFinal As Integer                    'VARIAVEL UTILIZADA PARA GUARDAR O VALOR DA DATA FINAL DE PLOT DECODIFICADA

        ' Both bounds are inclusive in the query, so a window of 100 to 400 returns up to 301
        ' rows.
        lngPontoInicial = gstrucChart.PlotPontoInicial
        lngPontoFinal = gstrucChart.PlotPontoFinal

        lngIndexStart = gstructDadosTrend.sintSizeSequencia

        Dim ChartProvider As New GraphicsServer.GSNet.SeriesData.OleDBDataProvider

        ' The history file is opened as a database through the Jet 4.0 OLE DB provider; the path
        ' is taken as-is from gstructDadosTrend.
        ChartProvider.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
        ' For example, with sequence 3, start 100 and end 400, only rows with Sequencia = 3 and
        ' Index from 100 to 400 are read, in ascending Index order, so the series points run left
        ' to right in time.
        ChartProvider.SelectString = "Select * From [" & strEquipamento & "_Grafico] Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " AND [Index] >= " & lngPontoInicial & " AND [Index] <= " & lngPontoFinal & " ORDER BY [Index] ASC ;"

        ChartProvider.OpenConnection()

        lngIndexTotal = ChartProvider.DataPointCount("IndexTotal")

        'EXIBIR O GRÁFICO ATÉ A JANELA CENTRAL

        If lngPontoFinal > HScrollBar1.Maximum Then
            ' A WinForms scroll bar rejects a Value above Maximum with an exception, so a window
            ' ending past the range pins the thumb to the end; for example, an end of 1500 against
            ' a Maximum of 1000 sets the value to 1000.
            HScrollBar1.Value = HScrollBar1.Maximum
        Else
            HScrollBar1.Value = lngPontoFinal
        End If

        ' Each name declared with As New gets its own Series instance, so the sixteen series are
        ' independent; only the first ten are used for types 1 and 6.
        Dim sChSeries_1, sChSeries_2, sChSeries_3, sChSeries_4 As New Series
        Dim sChSeries_5, sChSeries_6, sChSeries_7, sChSeries_8 As New Series
        Dim sChSeries_9, sChSeries_10, sChSeries_11, sChSeries_12 As New Series
        Dim sChSeries_13, sChSeries_14, sChSeries_15, sChSeries_16 As New Series

        ' Each variable holds the handle AddSeries returns for its channel, which is later passed
        ' to GetSeriesDrawing to style that series.
        Dim lngOsciloCh_1 As Integer
        Dim lngOsciloCh_2 As Integer
        Dim lngOsciloCh_3 As Integer
        Dim lngOsciloCh_4 As Integer
        Dim lngOsciloCh_5 As Integer
        Dim lngOsciloCh_6 As Integer
        Dim lngOsciloCh_7 As Integer
        Dim lngOsciloCh_8 As Integer
        Dim lngOsciloCh_9 As Integer
        Dim lngOsciloCh_10 As Integer
        Dim lngOsciloCh_11 As Integer
        Dim lngOsciloCh_12 As Integer
        Dim lngOsciloCh_13 As Integer
        Dim lngOsciloCh_14 As Integer
        Dim lngOsciloCh_15 As Integer
        Dim lngOsciloCh_16 As Integer


        ' VbChart is assigned only inside the two Case branches; the common styling after End
        ' Select goes through VbChartWin1.Chart directly.
        Dim VbChart As GraphicsServer.GSNet.Charting.Chart

        ' Types 1 and 6 plot channels Canal_1 to Canal_10, and types 2 and 5 plot Canal_1 to
        ' Canal_16; any other type skips series setup but still runs the axis styling below.
        Select Case Tipo_equi
            Case 1, 6
                ' The legend name is the GetStrings entry at 93 offset by gintLanguage, followed
                ' by the channel number, so the label follows the chosen language while the bound
                ' column stays Canal_n.
                sChSeries_1.SeriesName = GetStrings(93 + gintLanguage) & "_1"
                sChSeries_1.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.YValue, ChartProvider, "Canal_1")

                sChSeries_2.SeriesName = GetStrings(93 + gintLanguage) & "_2"
                sChSeries_2.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.YValue, ChartProvider, "Canal_2")

                sChSeries_3.SeriesName = GetStrings(93 + gintLanguage) & "_3"
                sChSeries_3.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.YValue, ChartProvider, "Canal_3")

                sChSeries_4.SeriesName = GetStrings(93 + gintLanguage) & "_4"
                sChSeries_4.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.YValue, ChartProvider, "Canal_4")

                sChSeries_5.SeriesName = GetStrings(93 + gintLanguage) & "_5"
                sChSeries_5.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.YValue, ChartProvider, "Canal_5")

                sChSeries_6.SeriesName = GetStrings(93 + gintLanguage) & "_6"
                sChSeries_6.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.YValue, ChartProvider, "Canal_6")

                sChSeries_7.SeriesName = GetStrings(93 + gintLanguage) & "_7"
                sChSeries_7.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.YValue, ChartProvider, "Canal_7")

                sChSeries_8.SeriesName = GetStrings(93 + gintLanguage) & "_8"
                sChSeries_8.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.YValue, ChartProvider, "Canal_8")

                sChSeries_9.SeriesName = GetStrings(93 + gintLanguage) & "_9"
                sChSeries_9.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.YValue, ChartProvider, "Canal_9")

                sChSeries_10.SeriesName = GetStrings(93 + gintLanguage) & "_10"
                sChSeries_10.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.YValue, ChartProvider, "Canal_10")

                ' Only the last series is given the Date_time column as X. It is also the last one
                ' assigned as LabelSeries, so the X-axis labels are taken from its timestamps.
                sChSeries_10.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.XValue, ChartProvider, "Date_time")

                ' Both channel layouts draw into the same chart control.
                VbChart = VbChartWin1.Chart

                With VbChart

                    ' Clearing first removes the series from a previous plot, so the handles
                    ' returned below refer only to this plot.
                    .RemoveAllSeries()

                    ' LabelSeries is reassigned after every add, and only the final assignment
                    ' (series 10) remains in effect.
                    lngOsciloCh_1 = .AddSeries(sChSeries_1)
                    .Grid.AxisX.LabelSeries = sChSeries_1

                    lngOsciloCh_2 = .AddSeries(sChSeries_2)
                    .Grid.AxisX.LabelSeries = sChSeries_2

                    lngOsciloCh_3 = .AddSeries(sChSeries_3)
                    .Grid.AxisX.LabelSeries = sChSeries_3

                    lngOsciloCh_4 = .AddSeries(sChSeries_4)
                    .Grid.AxisX.LabelSeries = sChSeries_4

                    lngOsciloCh_5 = .AddSeries(sChSeries_5)
                    .Grid.AxisX.LabelSeries = sChSeries_5

                    lngOsciloCh_6 = .AddSeries(sChSeries_6)
                    .Grid.AxisX.LabelSeries = sChSeries_6

                    lngOsciloCh_7 = .AddSeries(sChSeries_7)
                    .Grid.AxisX.LabelSeries = sChSeries_7

                    lngOsciloCh_8 = .AddSeries(sChSeries_8)
                    .Grid.AxisX.LabelSeries = sChSeries_8

                    lngOsciloCh_9 = .AddSeries(sChSeries_9)
                    .Grid.AxisX.LabelSeries = sChSeries_9

                    lngOsciloCh_10 = .AddSeries(sChSeries_10)
                    .Grid.AxisX.LabelSeries = sChSeries_10

                    ' SETA WHITE PARA A COR DOS MARKER LABELS

                    .GetSeriesDrawing(lngOsciloCh_1).MarkerLabelProperties.Color = Color.White
                    ' Marker labels are set to white, and the next block sets every line to a
                    ' thickness of 1.
                    .GetSeriesDrawing(lngOsciloCh_2).MarkerLabelProperties.Color = Color.White
                    .GetSeriesDrawing(lngOsciloCh_3).MarkerLabelProperties.Color = Color.White
                    .GetSeriesDrawing(lngOsciloCh_4).MarkerLabelProperties.Color = Color.White
                    .GetSeriesDrawing(lngOsciloCh_5).MarkerLabelProperties.Color = Color.White
                    .GetSeriesDrawing(lngOsciloCh_6).MarkerLabelProperties.Color = Color.White
                    .GetSeriesDrawing(lngOsciloCh_7).MarkerLabelProperties.Color = Color.White
                    .GetSeriesDrawing(lngOsciloCh_8).MarkerLabelProperties.Color = Color.White
                    .GetSeriesDrawing(lngOsciloCh_9).MarkerLabelProperties.Color = Color.White
                    .GetSeriesDrawing(lngOsciloCh_10).MarkerLabelProperties.Color = Color.White

                    ' SET A ESPESSURA DA LINHA DO PLOT DE CADA SERIE

                    .GetSeriesDrawing(lngOsciloCh_1).MarkerLine.Thickness = 1
                    .GetSeriesDrawing(lngOsciloCh_2).MarkerLine.Thickness = 1
                    .GetSeriesDrawing(lngOsciloCh_3).MarkerLine.Thickness = 1
                    .GetSeriesDrawing(lngOsciloCh_4).MarkerLine.Thickness = 1
                    .GetSeriesDrawing(lngOsciloCh_5).MarkerLine.Thickness = 1
                    .GetSeriesDrawing(lngOsciloCh_6).MarkerLine.Thickness = 1
                    .GetSeriesDrawing(lngOsciloCh_7).MarkerLine.Thickness = 1
                    .GetSeriesDrawing(lngOsciloCh_8).MarkerLine.Thickness = 1
                    .GetSeriesDrawing(lngOsciloCh_9).MarkerLine.Thickness = 1
                    .GetSeriesDrawing(lngOsciloCh_10).MarkerLine.Thickness = 1

                    ' Desliga o Symbolo do marcador

                    .GetSeriesDrawing(lngOsciloCh_1).MarkerLabelsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_2).MarkerLabelsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_3).MarkerLabelsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_4).MarkerLabelsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_5).MarkerLabelsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_6).MarkerLabelsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_7).MarkerLabelsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_8).MarkerLabelsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_9).MarkerLabelsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_10).MarkerLabelsOn = ShowSymbols


                    ' ShowSymbols is False throughout this method, so marker labels and symbols
                    ' stay off and each channel is drawn as a plain line.
                    .GetSeriesDrawing(lngOsciloCh_1).SymbolsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_2).SymbolsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_3).SymbolsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_4).SymbolsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_5).SymbolsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_6).SymbolsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_7).SymbolsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_8).SymbolsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_9).SymbolsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_10).SymbolsOn = ShowSymbols


                End With

            ' The 16-channel layout is built the same way as the 10-channel one, but the drawing
            ' properties are set partly in a loop.
            Case 2, 5
                sChSeries_1.SeriesName = GetStrings(93 + gintLanguage) & "_1"
                sChSeries_1.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.YValue, ChartProvider, "Canal_1")

                sChSeries_2.SeriesName = GetStrings(93 + gintLanguage) & "_2"
                sChSeries_2.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.YValue, ChartProvider, "Canal_2")

                sChSeries_3.SeriesName = GetStrings(93 + gintLanguage) & "_3"
                sChSeries_3.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.YValue, ChartProvider, "Canal_3")

                sChSeries_4.SeriesName = GetStrings(93 + gintLanguage) & "_4"
                sChSeries_4.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.YValue, ChartProvider, "Canal_4")

                sChSeries_5.SeriesName = GetStrings(93 + gintLanguage) & "_5"
                sChSeries_5.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.YValue, ChartProvider, "Canal_5")

                sChSeries_6.SeriesName = GetStrings(93 + gintLanguage) & "_6"
                sChSeries_6.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.YValue, ChartProvider, "Canal_6")

                sChSeries_7.SeriesName = GetStrings(93 + gintLanguage) & "_7"
                sChSeries_7.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.YValue, ChartProvider, "Canal_7")

                sChSeries_8.SeriesName = GetStrings(93 + gintLanguage) & "_8"
                sChSeries_8.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.YValue, ChartProvider, "Canal_8")

                sChSeries_9.SeriesName = GetStrings(93 + gintLanguage) & "_9"
                sChSeries_9.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.YValue, ChartProvider, "Canal_9")

                sChSeries_10.SeriesName = GetStrings(93 + gintLanguage) & "_10"
                sChSeries_10.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.YValue, ChartProvider, "Canal_10")

                sChSeries_11.SeriesName = GetStrings(93 + gintLanguage) & "_11"
                sChSeries_11.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.YValue, ChartProvider, "Canal_11")

                sChSeries_12.SeriesName = GetStrings(93 + gintLanguage) & "_12"
                sChSeries_12.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.YValue, ChartProvider, "Canal_12")

                sChSeries_13.SeriesName = GetStrings(93 + gintLanguage) & "_13"
                sChSeries_13.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.YValue, ChartProvider, "Canal_13")

                sChSeries_14.SeriesName = GetStrings(93 + gintLanguage) & "_14"
                sChSeries_14.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.YValue, ChartProvider, "Canal_14")

                sChSeries_15.SeriesName = GetStrings(93 + gintLanguage) & "_15"
                sChSeries_15.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.YValue, ChartProvider, "Canal_15")

                sChSeries_16.SeriesName = GetStrings(93 + gintLanguage) & "_16"
                sChSeries_16.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.YValue, ChartProvider, "Canal_16")

                ' Series 16 is added last, so it is the final LabelSeries, and its Date_time
                ' binding supplies the X labels.
                sChSeries_16.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.XValue, ChartProvider, "Date_time")

                VbChart = VbChartWin1.Chart


                With VbChart

                    .RemoveAllSeries()

                    ' The handles from these sixteen adds are used below only for the marker-label
                    ' and symbol flags.
                    lngOsciloCh_1 = .AddSeries(sChSeries_1)
                    .Grid.AxisX.LabelSeries = sChSeries_1

                    lngOsciloCh_2 = .AddSeries(sChSeries_2)
                    .Grid.AxisX.LabelSeries = sChSeries_2

                    lngOsciloCh_3 = .AddSeries(sChSeries_3)
                    .Grid.AxisX.LabelSeries = sChSeries_3

                    lngOsciloCh_4 = .AddSeries(sChSeries_4)
                    .Grid.AxisX.LabelSeries = sChSeries_4

                    lngOsciloCh_5 = .AddSeries(sChSeries_5)
                    .Grid.AxisX.LabelSeries = sChSeries_5

                    lngOsciloCh_6 = .AddSeries(sChSeries_6)
                    .Grid.AxisX.LabelSeries = sChSeries_6

                    lngOsciloCh_7 = .AddSeries(sChSeries_7)
                    .Grid.AxisX.LabelSeries = sChSeries_7

                    lngOsciloCh_8 = .AddSeries(sChSeries_8)
                    .Grid.AxisX.LabelSeries = sChSeries_8

                    lngOsciloCh_9 = .AddSeries(sChSeries_9)
                    .Grid.AxisX.LabelSeries = sChSeries_9

                    lngOsciloCh_10 = .AddSeries(sChSeries_10)
                    .Grid.AxisX.LabelSeries = sChSeries_10

                    lngOsciloCh_11 = .AddSeries(sChSeries_11)
                    .Grid.AxisX.LabelSeries = sChSeries_11

                    lngOsciloCh_12 = .AddSeries(sChSeries_12)
                    .Grid.AxisX.LabelSeries = sChSeries_12

                    lngOsciloCh_13 = .AddSeries(sChSeries_13)
                    .Grid.AxisX.LabelSeries = sChSeries_13

                    lngOsciloCh_14 = .AddSeries(sChSeries_14)
                    .Grid.AxisX.LabelSeries = sChSeries_14

                    lngOsciloCh_15 = .AddSeries(sChSeries_15)
                    .Grid.AxisX.LabelSeries = sChSeries_15

                    lngOsciloCh_16 = .AddSeries(sChSeries_16)
                    .Grid.AxisX.LabelSeries = sChSeries_16

                    ' SETA WHITE PARA A COR DOS MARKER LABELS
                    For intIndex As Integer = 0 To 15
                        ' The loop addresses the drawings by position 0 to 15 instead of by the
                        ' stored handles. This styles the sixteen series correctly only while
                        ' AddSeries numbers them from zero in the order they were added after
                        ' RemoveAllSeries.
                        .GetSeriesDrawing(intIndex).MarkerLabelProperties.Color = Color.White

                        ' SET A ESPESSURA DA LINHA DO PLOT DE CADA SERIE
                        .GetSeriesDrawing(intIndex).MarkerLine.Thickness = 1

                    Next

                    ' These calls use the stored handles again; with ShowSymbols False, labels and
                    ' symbols are turned off for all sixteen channels.
                    .GetSeriesDrawing(lngOsciloCh_1).MarkerLabelsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_2).MarkerLabelsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_3).MarkerLabelsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_4).MarkerLabelsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_5).MarkerLabelsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_6).MarkerLabelsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_7).MarkerLabelsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_8).MarkerLabelsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_9).MarkerLabelsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_10).MarkerLabelsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_11).MarkerLabelsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_12).MarkerLabelsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_13).MarkerLabelsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_14).MarkerLabelsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_15).MarkerLabelsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_16).MarkerLabelsOn = ShowSymbols


                    .GetSeriesDrawing(lngOsciloCh_1).SymbolsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_2).SymbolsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_3).SymbolsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_4).SymbolsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_5).SymbolsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_6).SymbolsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_7).SymbolsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_8).SymbolsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_9).SymbolsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_10).SymbolsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_11).SymbolsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_12).SymbolsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_13).SymbolsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_14).SymbolsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_15).SymbolsOn = ShowSymbols
                    .GetSeriesDrawing(lngOsciloCh_16).SymbolsOn = ShowSymbols


                End With

        End Select

        ' The axis, scale and legend settings below are applied whichever channel layout was used.
        With VbChartWin1.Chart

            'Define o valor da Escala do Eixo X para Fixado para auxiliar no plot do grafico
            .Grid.AxisX.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.Fixed

            ' The Y axis starts as linear with 5 ticks; this is replaced below if
            ' gstrucChart.TipoEscala selects a user scale.
            .Grid.AxisY.AxisScale = GraphicsServer.GSNet.Charting.AxisScaleType.Linear
            .Grid.AxisY.MajorTickCount = 5


            .Grid.AxisX.AxisScale = GraphicsServer.GSNet.Charting.AxisScaleType.Linear
            ' When the window holds more than 20 points, the X axis is first given 20 major ticks.
            If gstrucChart.PontosJanela > 20 Then


                .Grid.AxisX.MajorTickCount = 20
            End If


            .Grid.AxisX.GridLinesOn = False
            .Grid.AxisY.GridLinesOn = False

            ' The bottom margin leaves room for X labels rotated to 270 degrees, which run
            ' vertically and need more height than horizontal labels.
            .Grid.MarginAxisBottom = 130

            .Grid.AxisX.LabelProperties.RotateAngle = 270

            .Grid.MarginAxisLeft = 70

            .Grid.AxisX.GridLineProperties.Transparency = 50

            ' Y grid lines are switched back on after being turned off above, so by default the X
            ' grid is off and the Y grid is on at 50 percent transparency.
            .Grid.AxisY.GridLinesOn = True

            .Grid.AxisY.GridLineProperties.Transparency = 50

            ' With TipoEscala 1, the Y range, number of divisions and both grid flags come from
            ' values stored in gstrucChart instead of from the data.
            If gstrucChart.TipoEscala = 1 Then   'USUARIO

                ' LinearUser makes the axis use MaxAxisValueUser and MinAxisValueUser instead of a
                ' range computed from the data.
                .Grid.AxisY.AxisScale = GraphicsServer.GSNet.Charting.AxisScaleType.LinearUser

                .Grid.AxisY.MaxAxisValueUser = gstrucChart.EsUsVMaxY
                .Grid.AxisY.MinAxisValueUser = gstrucChart.EsUsVMinY
                .Grid.AxisY.MajorTickCount = gstrucChart.EsUsDivY
                .Grid.AxisX.GridLinesOn = gstrucChart.VerGridX
                .Grid.AxisY.GridLinesOn = gstrucChart.VerGridY

            Else    ' AUTOMATICA

                ' In automatic mode, the range the chart computed is copied into gstrucChart, so a
                ' later switch to user scale starts from what is on screen.
                .Grid.AxisY.AxisScale = GraphicsServer.GSNet.Charting.AxisScaleType.Linear
                .Grid.AxisY.MajorTickCount = 5

                ' These are read before RecalcLayout; the same fields are read again after the
                ' refresh at the end of the method, and those later values replace these.
                gstrucChart.EsUsVMaxY = .Grid.AxisY.GetActiveMaxValue
                gstrucChart.EsUsVMinY = .Grid.AxisY.GetActiveMinValue
                gstrucChart.EsUsDivY = .Grid.AxisY.MajorTickCount

                gstrucChart.VerGridX = .Grid.AxisX.GridLinesOn
                gstrucChart.VerGridY = .Grid.AxisY.GridLinesOn
            End If

            ' The plot area background takes the color stored in gstrucChart.CorFundo.
            .Grid.AxisBackground.Color = (gstrucChart.CorFundo)

            ' Y labels show at most two decimals and at least one integer digit; 3.14159 shows as
            ' 3.14, 0.5 as 0.5 and 12 as 12.
            .Grid.AxisY.LabelFormatMask = "#0.##"

            ' This assignment comes after the check on PontosJanela, so the X axis always ends up
            ' with 8 major ticks.
            .Grid.AxisX.MajorTickCount = 8

            ' The legend has no border and a fully transparent background, so the plot background
            ' shows through it.
            Dim VbLegend As GraphicsServer.GSNet.Charting.Legend = .Legend
            With VbLegend
                .Border.BorderType = GraphicsServer.GSNet.Charting.BorderType.NoBorder
                .Background.Color = Color.Transparent
                .Background.Transparency = 100
            End With

            ' RecalcLayout applies the axis and margin changes before the form is repainted.
            .RecalcLayout()

        End With

        ' Refresh invalidates and repaints the form at once, so the chart is drawn while the
        ' provider connection is still open.
        Me.Refresh()

        ' The connection is closed only after the layout and repaint have run against the bound
        ' series.
        ChartProvider.CloseConnection()

        ' In both scale modes, the Y range, tick count and grid flags in effect after drawing are
        ' stored back in gstrucChart for later plots and scale settings.
        gstrucChart.EsUsVMaxY = VbChartWin1.Chart.Grid.AxisY.GetActiveMaxValue
        gstrucChart.EsUsVMinY = VbChartWin1.Chart.Grid.AxisY.GetActiveMinValue
        gstrucChart.EsUsDivY = VbChartWin1.Chart.Grid.AxisY.MajorTickCount

        gstrucChart.VerGridX = VbChartWin1.Chart.Grid.AxisX.GridLinesOn
        gstrucChart.VerGridY = VbChartWin1.Chart.Grid.AxisY.GridLinesOn

        ' This is the normal exit; it clears the wait cursor just as the early returns do.
        System.Windows.Forms.Application.UseWaitCursor = False

    End Sub

    ''' <summary>
    ''' Test handler that reads the whole chart table of the current equipment from a fixed file
    ''' under gstrAppPath, with no filter on sequence or index, and binds two series.
    ''' </summary>
    Private Sub tstTesteBind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstTesteBind.Click
        Me.VbChartWin1.Chart.RemoveAllSeries()

        Dim sintEquipamento As Integer

        Dim strEquipamento As String = ""

        Call Sub_GetIDandNomeEqui(sintEquipamento, strEquipamento)

        Dim ChartProvider As New GraphicsServer.GSNet.SeriesData.OleDBDataProvider

        ' The file name is fixed and joined directly to gstrAppPath, so the path takes its
        ' separator from gstrAppPath.
        ChartProvider.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPath & "teste WUI211.his"
        ChartProvider.SelectString = "Select * From [" & strEquipamento & "_Grafico] ; "

        ChartProvider.OpenConnection()

        Dim x As New Series


        x.SeriesName = GetStrings(93 + gintLanguage) & "_1"
        ' Here the Y column is looked up by the localized series name plus a suffix, so the table
        ' must contain a column with exactly that text.
        x.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.YValue, ChartProvider, GetStrings(93 + gintLanguage) & "_1")
        ' Both series bind Date_time as X, so either one can supply the axis labels.
        x.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.XValue, ChartProvider, "Date_time")

        Dim x1 As New Series

        x1.SeriesName = GetStrings(93 + gintLanguage) & "_2"
        x1.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.YValue, ChartProvider, GetStrings(93 + gintLanguage) & "_2")
        x1.BindComponent(GraphicsServer.GSNet.SeriesData.SeriesComponent.XValue, ChartProvider, "Date_time")

        With Me.VbChartWin1.Chart

            .RemoveAllSeries()

            Dim lngOsciloCh_1 As Integer = .AddSeries(x)
            ' LabelSeries is overwritten by the next assignment, so the X labels come from x1.
            .Grid.AxisX.LabelSeries = x

            Dim lngOsciloCh_2 As Integer = .AddSeries(x1)
            .Grid.AxisX.LabelSeries = x1

        End With

        ' The layout is recalculated after both series are added, then the form is repainted
        ' before the connection is closed.
        VbChartWin1.Chart.RecalcLayout()

        Me.Refresh()
        ChartProvider.CloseConnection()

    End Sub

    Private Sub gbSelectChannel_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gbSelectChannel.Enter

    End Sub

End Class
