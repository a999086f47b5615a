' Loads one recorded sequence of multichannel samples from a Jet database file through a
' GraphicsServer OleDb data provider and draws each channel as a series on the VbChartWin1 chart.
' Sub_PlotSequencia takes the file path, sequence number and index window from the shared
' gstructDadosTrend and gstrucChart structures. It queries the equipment's "_Grafico" table, binds
' 10 or 16 channel columns depending on the equipment ID, and then applies axis, scale and legend
' settings. After drawing it writes the chart's active Y range, tick count and grid flags back
' into gstrucChart, so a later call in user-scale mode starts from those values.
' tstTesteBind_Click binds two series from a fixed file with no row filter.
Imports System.Data.OleDb
Imports System.Math
Imports GraphicsServer
Imports GraphicsServer.GSNet
Imports GraphicsServer.GSNet.Charting


Partial Public Class frmVBChart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the whole chart from the history file for the current sequence and index window. It
    ''' does nothing when no history path is set or when the sequence size is zero. Series are
    ''' recreated on every call, so the chart's earlier series are discarded for equipment IDs 1, 2,
    ''' 5 and 6. For any other ID the Select Case adds nothing, but the axis, legend and write-back
    ''' steps further down still run.
    ''' </summary>
    Public Sub Sub_PlotSequencia()
        ' Serves as the drawing index in the 16-channel loop, where it counts from 0 to 15.
        Dim intCount As Integer
        ' The wait cursor is cleared again both inside the plotting branch and at the very end, so
        ' every exit path, including the two skipped If blocks, restores the normal cursor.
        Application.UseWaitCursor = True

        'estabelece as propriedades do grafico
        Dim sinttemp As Integer = 0


        Dim intIDEqui As Integer = 0
        Dim strNomeEqui As String = ""
        ' The values held in intIDEqui and strNomeEqui after this call decide two things further
        ' down: which table is queried, through the name prefix, and how many channels are bound,
        ' through the Select Case on the ID.
        Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

        ' Both Nothing and an empty path skip plotting entirely. AndAlso keeps the Length check
        ' from running on a Nothing string.
        If Not IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) AndAlso gstructDadosTrend.strPathFileHistoricoTrend.Length <> 0 Then

            ' A sequence size of zero is treated as "no sequence loaded", and no query is issued.
            If gstructDadosTrend.sintSizeSequencia <> 0 Then
                Dim Ponto_inicial As Integer = 0
                Dim Ponto_final As Integer = 0
                Dim intCount2 As Integer = 0
                Dim QuantidadeCanais As Integer = 0


                ' The two window bounds are used inclusively in the query below. For example,
                ' PlotPontoInicial 100 and PlotPontoFinal 300 select Index values 100 through 300,
                ' which is 201 rows if every index is present.
                Ponto_inicial = gstrucChart.PlotPontoInicial

                Ponto_final = gstrucChart.PlotPontoFinal

                QuantidadeCanais = gstructDadosTrend.sintSizeSequencia

                Dim objData As New SeriesData.OleDBDataProvider()

                ' The Jet 4.0 OLE DB provider opens the history file directly, so
                ' strPathFileHistoricoTrend must be a full file path.
                objData.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " + gstructDadosTrend.strPathFileHistoricoTrend


                ' The table name is the equipment name with "_Grafico" appended, in brackets so
                ' names with spaces still parse. For example, sequence 4 with window 100–300 gives
                ' "... Where Sequencia = 4 AND [Index] >= 100 AND [Index] <= 300 ORDER BY [Index]
                ' ASC". The ascending order keeps points in time order along the X axis.
                objData.SelectString = "Select * From [" & strNomeEqui & "_Grafico] Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " AND [Index] >= " & Ponto_inicial & " AND [Index] <= " & Ponto_final & " ORDER BY [Index] ASC ;"

                ' The connection stays open until after Me.Refresh, because the bound series read
                ' their data through objData while the chart is drawn.
                objData.OpenConnection()
                objData.DataPointCount("IndexTotal")


                ' The scroll bar is moved to the end of the plotted window. Only the upper bound
                ' is clamped: with Maximum 400 and Ponto_final 500 the value becomes 400. A
                ' Ponto_final below HScrollBar1.Minimum is passed to the setter unchanged, so
                ' callers are expected to keep it at or above Minimum.
                If Ponto_final > HScrollBar1.Maximum Then
                    HScrollBar1.Value = HScrollBar1.Maximum
                Else
                    HScrollBar1.Value = Ponto_final
                End If


                ' Sixteen series objects are built up front. Only the first ten are added for IDs
                ' 1 and 6; all sixteen are added for IDs 2 and 5.
                Dim objSerie1 As New SeriesData.Series()
                Dim objSerie2 As New SeriesData.Series()
                Dim objSerie3 As New SeriesData.Series()
                Dim objSerie4 As New SeriesData.Series()
                Dim objSerie5 As New SeriesData.Series()
                Dim objSerie6 As New SeriesData.Series()
                Dim objSerie7 As New SeriesData.Series()
                Dim objSerie8 As New SeriesData.Series()
                Dim objSerie9 As New SeriesData.Series()
                Dim objSerie10 As New SeriesData.Series()
                Dim objSerie11 As New SeriesData.Series()
                Dim objSerie12 As New SeriesData.Series()
                Dim objSerie13 As New SeriesData.Series()
                Dim objSerie14 As New SeriesData.Series()
                Dim objSerie15 As New SeriesData.Series()
                Dim objSerie16 As New SeriesData.Series()

                ' These hold the drawing indices returned by AddSeries. GetSeriesDrawing uses them
                ' below to style each series.
                Dim intSeriesIndex1 As Integer = 0
                Dim intSeriesIndex2 As Integer = 0
                Dim intSeriesIndex3 As Integer = 0
                Dim intSeriesIndex4 As Integer = 0
                Dim intSeriesIndex5 As Integer = 0
                Dim intSeriesIndex6 As Integer = 0
                Dim intSeriesIndex7 As Integer = 0
                Dim intSeriesIndex8 As Integer = 0
                Dim intSeriesIndex9 As Integer = 0
                Dim intSeriesIndex10 As Integer = 0
                Dim intSeriesIndex11 As Integer = 0
                Dim intSeriesIndex12 As Integer = 0
                Dim intSeriesIndex13 As Integer = 0
                Dim intSeriesIndex14 As Integer = 0
                Dim intSeriesIndex15 As Integer = 0
                Dim intSeriesIndex16 As Integer = 0
                ' Stays False throughout this method, so marker labels and symbols are turned off
                ' for every plotted series and only the lines show.
                Dim bnShowMarkers As Boolean = False


                ' The equipment ID alone chooses the channel count (10 for IDs 1 and 6, 16 for IDs
                ' 2 and 5). The table must therefore contain columns Canal_1 through Canal_10 or
                ' Canal_16 accordingly.
                Select Case intIDEqui

                    Case 1, 6
                        ' The series name is the localized string at index 93 + gintLanguage with
                        ' the channel number appended, so channel 3 is shown in the legend as that
                        ' string followed by "_3". Each series reads its Y values from the
                        ' matching Canal_n column.
                        objSerie1.SeriesName = GetStrings(93 + gintLanguage) & "_1"
                        objSerie1.BindComponent(SeriesData.SeriesComponent.Y, objData, "Canal_1")

                        objSerie2.SeriesName = GetStrings(93 + gintLanguage) & "_2"
                        objSerie2.BindComponent(SeriesData.SeriesComponent.Y, objData, "Canal_2")

                        objSerie3.SeriesName = GetStrings(93 + gintLanguage) & "_3"
                        objSerie3.BindComponent(SeriesData.SeriesComponent.Y, objData, "Canal_3")

                        objSerie4.SeriesName = GetStrings(93 + gintLanguage) & "_4"
                        objSerie4.BindComponent(SeriesData.SeriesComponent.Y, objData, "Canal_4")

                        objSerie5.SeriesName = GetStrings(93 + gintLanguage) & "_5"
                        objSerie5.BindComponent(SeriesData.SeriesComponent.Y, objData, "Canal_5")

                        objSerie6.SeriesName = GetStrings(93 + gintLanguage) & "_6"
                        objSerie6.BindComponent(SeriesData.SeriesComponent.Y, objData, "Canal_6")

                        objSerie7.SeriesName = GetStrings(93 + gintLanguage) & "_7"
                        objSerie7.BindComponent(SeriesData.SeriesComponent.Y, objData, "Canal_7")

                        objSerie8.SeriesName = GetStrings(93 + gintLanguage) & "_8"
                        objSerie8.BindComponent(SeriesData.SeriesComponent.Y, objData, "Canal_8")

                        objSerie9.SeriesName = GetStrings(93 + gintLanguage) & "_9"
                        objSerie9.BindComponent(SeriesData.SeriesComponent.Y, objData, "Canal_9")

                        objSerie10.SeriesName = GetStrings(93 + gintLanguage) & "_10"
                        objSerie10.BindComponent(SeriesData.SeriesComponent.Y, objData, "Canal_10")

                        ' Only the last series gets the Date_time column as its X component. It is
                        ' also the series left as AxisX.LabelSeries once all ten are added, so the
                        ' X-axis labels come from these timestamps.
                        objSerie10.BindComponent(SeriesData.SeriesComponent.X, objData, "Date_time")

                        With VbChartWin1.Chart
                            ' Assign series to the first Y axis 

                            .RemoveAllSeries()

                            ' AxisX.LabelSeries is reassigned after every AddSeries, and only the
                            ' final assignment survives. Adding the series in this order leaves
                            ' objSerie10, the one bound to Date_time, as the label source.
                            intSeriesIndex1 = .AddSeries(objSerie1)
                            .Grid.AxisX.LabelSeries = objSerie1
                            intSeriesIndex2 = .AddSeries(objSerie2)
                            .Grid.AxisX.LabelSeries = objSerie2
                            intSeriesIndex3 = .AddSeries(objSerie3)
                            .Grid.AxisX.LabelSeries = objSerie3
                            intSeriesIndex4 = .AddSeries(objSerie4)
                            .Grid.AxisX.LabelSeries = objSerie4
                            intSeriesIndex5 = .AddSeries(objSerie5)
                            .Grid.AxisX.LabelSeries = objSerie5
                            intSeriesIndex6 = .AddSeries(objSerie6)
                            .Grid.AxisX.LabelSeries = objSerie6
                            intSeriesIndex7 = .AddSeries(objSerie7)
                            .Grid.AxisX.LabelSeries = objSerie7
                            intSeriesIndex8 = .AddSeries(objSerie8)
                            .Grid.AxisX.LabelSeries = objSerie8
                            intSeriesIndex9 = .AddSeries(objSerie9)
                            .Grid.AxisX.LabelSeries = objSerie9
                            intSeriesIndex10 = .AddSeries(objSerie10)
                            .Grid.AxisX.LabelSeries = objSerie10


                            ' The label colour, line thickness, label and symbol settings are
                            ' applied one series at a time through the stored indices. Adding a
                            ' channel means adding a line to each of these four groups.
                            .GetSeriesDrawing(intSeriesIndex1).MarkerLabelProperties.Color = Color.White
                            .GetSeriesDrawing(intSeriesIndex2).MarkerLabelProperties.Color = Color.White
                            .GetSeriesDrawing(intSeriesIndex3).MarkerLabelProperties.Color = Color.White
                            .GetSeriesDrawing(intSeriesIndex4).MarkerLabelProperties.Color = Color.White
                            .GetSeriesDrawing(intSeriesIndex5).MarkerLabelProperties.Color = Color.White
                            .GetSeriesDrawing(intSeriesIndex6).MarkerLabelProperties.Color = Color.White
                            .GetSeriesDrawing(intSeriesIndex7).MarkerLabelProperties.Color = Color.White
                            .GetSeriesDrawing(intSeriesIndex8).MarkerLabelProperties.Color = Color.White
                            .GetSeriesDrawing(intSeriesIndex9).MarkerLabelProperties.Color = Color.White
                            .GetSeriesDrawing(intSeriesIndex10).MarkerLabelProperties.Color = Color.White

                            .GetSeriesDrawing(intSeriesIndex1).MarkerLine.Thickness = 1
                            .GetSeriesDrawing(intSeriesIndex2).MarkerLine.Thickness = 1
                            .GetSeriesDrawing(intSeriesIndex3).MarkerLine.Thickness = 1
                            .GetSeriesDrawing(intSeriesIndex4).MarkerLine.Thickness = 1
                            .GetSeriesDrawing(intSeriesIndex5).MarkerLine.Thickness = 1
                            .GetSeriesDrawing(intSeriesIndex6).MarkerLine.Thickness = 1
                            .GetSeriesDrawing(intSeriesIndex7).MarkerLine.Thickness = 1
                            .GetSeriesDrawing(intSeriesIndex8).MarkerLine.Thickness = 1
                            .GetSeriesDrawing(intSeriesIndex9).MarkerLine.Thickness = 1
                            .GetSeriesDrawing(intSeriesIndex10).MarkerLine.Thickness = 1

                            ' Both marker labels and symbols follow bnShowMarkers, which is False
                            ' here.
                            .GetSeriesDrawing(intSeriesIndex1).MarkerLabelsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex2).MarkerLabelsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex3).MarkerLabelsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex4).MarkerLabelsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex5).MarkerLabelsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex6).MarkerLabelsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex7).MarkerLabelsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex8).MarkerLabelsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex9).MarkerLabelsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex10).MarkerLabelsOn = bnShowMarkers

                            .GetSeriesDrawing(intSeriesIndex1).SymbolsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex2).SymbolsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex3).SymbolsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex4).SymbolsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex5).SymbolsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex6).SymbolsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex7).SymbolsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex8).SymbolsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex9).SymbolsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex10).SymbolsOn = bnShowMarkers

                        End With

                    ' The sixteen-channel layout mirrors the ten-channel one. The difference is
                    ' that colour and thickness are set in a loop over drawing indices 0–15
                    ' instead of through the stored indices.
                    Case 2, 5

                        objSerie1.SeriesName = GetStrings(93 + gintLanguage) & "_1"
                        objSerie1.BindComponent(SeriesData.SeriesComponent.Y, objData, "Canal_1")

                        objSerie2.SeriesName = GetStrings(93 + gintLanguage) & "_2"
                        objSerie2.BindComponent(SeriesData.SeriesComponent.Y, objData, "Canal_2")

                        objSerie3.SeriesName = GetStrings(93 + gintLanguage) & "_3"
                        objSerie3.BindComponent(SeriesData.SeriesComponent.Y, objData, "Canal_3")

                        objSerie4.SeriesName = GetStrings(93 + gintLanguage) & "_4"
                        objSerie4.BindComponent(SeriesData.SeriesComponent.Y, objData, "Canal_4")

                        objSerie5.SeriesName = GetStrings(93 + gintLanguage) & "_5"
                        objSerie5.BindComponent(SeriesData.SeriesComponent.Y, objData, "Canal_5")

                        objSerie6.SeriesName = GetStrings(93 + gintLanguage) & "_6"
                        objSerie6.BindComponent(SeriesData.SeriesComponent.Y, objData, "Canal_6")

                        objSerie7.SeriesName = GetStrings(93 + gintLanguage) & "_7"
                        objSerie7.BindComponent(SeriesData.SeriesComponent.Y, objData, "Canal_7")

                        objSerie8.SeriesName = GetStrings(93 + gintLanguage) & "_8"
                        objSerie8.BindComponent(SeriesData.SeriesComponent.Y, objData, "Canal_8")

                        objSerie9.SeriesName = GetStrings(93 + gintLanguage) & "_9"
                        objSerie9.BindComponent(SeriesData.SeriesComponent.Y, objData, "Canal_9")

                        objSerie10.SeriesName = GetStrings(93 + gintLanguage) & "_10"
                        objSerie10.BindComponent(SeriesData.SeriesComponent.Y, objData, "Canal_10")


                        objSerie11.SeriesName = GetStrings(93 + gintLanguage) & "_11"
                        objSerie11.BindComponent(SeriesData.SeriesComponent.Y, objData, "Canal_11")

                        objSerie12.SeriesName = GetStrings(93 + gintLanguage) & "_12"
                        objSerie12.BindComponent(SeriesData.SeriesComponent.Y, objData, "Canal_12")

                        objSerie13.SeriesName = GetStrings(93 + gintLanguage) & "_13"
                        objSerie13.BindComponent(SeriesData.SeriesComponent.Y, objData, "Canal_13")

                        objSerie14.SeriesName = GetStrings(93 + gintLanguage) & "_14"
                        objSerie14.BindComponent(SeriesData.SeriesComponent.Y, objData, "Canal_14")

                        objSerie15.SeriesName = GetStrings(93 + gintLanguage) & "_15"
                        objSerie15.BindComponent(SeriesData.SeriesComponent.Y, objData, "Canal_15")

                        objSerie16.SeriesName = GetStrings(93 + gintLanguage) & "_16"
                        objSerie16.BindComponent(SeriesData.SeriesComponent.Y, objData, "Canal_16")

                        ' As in the ten-channel case, the timestamp column is bound only to the
                        ' last series. That series is objSerie16, the final AxisX.LabelSeries.
                        objSerie16.BindComponent(SeriesData.SeriesComponent.X, objData, "Date_time")

                        With VbChartWin1.Chart
                            ' Assign series to the first Y axis 

                            .RemoveAllSeries()

                            ' The add order again leaves objSerie16 as the label series. The
                            ' indices returned here are used only for the label and symbol
                            ' settings further down.
                            intSeriesIndex1 = .AddSeries(objSerie1)
                            .Grid.AxisX.LabelSeries = objSerie1
                            intSeriesIndex2 = .AddSeries(objSerie2)
                            .Grid.AxisX.LabelSeries = objSerie2
                            intSeriesIndex3 = .AddSeries(objSerie3)
                            .Grid.AxisX.LabelSeries = objSerie3
                            intSeriesIndex4 = .AddSeries(objSerie4)
                            .Grid.AxisX.LabelSeries = objSerie4
                            intSeriesIndex5 = .AddSeries(objSerie5)
                            .Grid.AxisX.LabelSeries = objSerie5
                            intSeriesIndex6 = .AddSeries(objSerie6)
                            .Grid.AxisX.LabelSeries = objSerie6
                            intSeriesIndex7 = .AddSeries(objSerie7)
                            .Grid.AxisX.LabelSeries = objSerie7
                            intSeriesIndex8 = .AddSeries(objSerie8)
                            .Grid.AxisX.LabelSeries = objSerie8
                            intSeriesIndex9 = .AddSeries(objSerie9)
                            .Grid.AxisX.LabelSeries = objSerie9
                            intSeriesIndex10 = .AddSeries(objSerie10)
                            .Grid.AxisX.LabelSeries = objSerie10

                            intSeriesIndex11 = .AddSeries(objSerie11)
                            .Grid.AxisX.LabelSeries = objSerie11
                            intSeriesIndex12 = .AddSeries(objSerie12)
                            .Grid.AxisX.LabelSeries = objSerie12
                            intSeriesIndex13 = .AddSeries(objSerie13)
                            .Grid.AxisX.LabelSeries = objSerie13
                            intSeriesIndex14 = .AddSeries(objSerie14)
                            .Grid.AxisX.LabelSeries = objSerie14
                            intSeriesIndex15 = .AddSeries(objSerie15)
                            .Grid.AxisX.LabelSeries = objSerie15
                            intSeriesIndex16 = .AddSeries(objSerie16)
                            .Grid.AxisX.LabelSeries = objSerie16


                            ' This loop relies on the sixteen series holding drawing indices 0
                            ' through 15 after RemoveAllSeries. If the chart numbered them
                            ' differently, the colour and thickness would land on the wrong
                            ' drawings.
                            For intCount = 0 To 15
                                .GetSeriesDrawing(intCount).MarkerLabelProperties.Color = Color.White
                                .GetSeriesDrawing(intCount).MarkerLine.Thickness = 1
                            Next

                            .GetSeriesDrawing(intSeriesIndex1).MarkerLabelsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex2).MarkerLabelsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex3).MarkerLabelsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex4).MarkerLabelsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex5).MarkerLabelsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex6).MarkerLabelsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex7).MarkerLabelsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex8).MarkerLabelsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex9).MarkerLabelsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex10).MarkerLabelsOn = bnShowMarkers

                            .GetSeriesDrawing(intSeriesIndex11).MarkerLabelsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex12).MarkerLabelsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex13).MarkerLabelsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex14).MarkerLabelsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex15).MarkerLabelsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex16).MarkerLabelsOn = bnShowMarkers


                            .GetSeriesDrawing(intSeriesIndex1).SymbolsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex2).SymbolsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex3).SymbolsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex4).SymbolsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex5).SymbolsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex6).SymbolsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex7).SymbolsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex8).SymbolsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex9).SymbolsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex10).SymbolsOn = bnShowMarkers


                            .GetSeriesDrawing(intSeriesIndex11).SymbolsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex12).SymbolsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex13).SymbolsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex14).SymbolsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex15).SymbolsOn = bnShowMarkers
                            .GetSeriesDrawing(intSeriesIndex16).SymbolsOn = bnShowMarkers

                        End With


                End Select

                With VbChartWin1.Chart



                    ' The X axis is set to manual selection and both axes to linear scale before
                    ' the user-scale branch below. In that branch only the Y scale can change to
                    ' logarithmic.
                    VbChartWin1.Chart.Grid.AxisX.AxisMode = AxisMode.ManualSelection
                    VbChartWin1.Chart.Grid.AxisY.AxisScale = AxisScaleType.Linear

                    VbChartWin1.Chart.Grid.AxisY.MajorTickCount = 5
                    VbChartWin1.Chart.Grid.AxisX.AxisScale = AxisScaleType.Linear
                    ' Twenty major ticks are applied only for windows wider than 20 points.
                    ' Narrower windows keep whatever tick count the axis already had at this
                    ' point.
                    If gstrucChart.PontosJanela > 20 Then
                        VbChartWin1.Chart.Grid.AxisX.MajorTickCount = 20

                    End If


                    VbChartWin1.Chart.Grid.AxisX.GridLinesOn = False
                    VbChartWin1.Chart.Grid.AxisY.GridLinesOn = False

                    ' The wide bottom margin leaves room for the X labels, which are rotated 270
                    ' degrees so long date-time strings run vertically.
                    VbChartWin1.Chart.Grid.MarginAxisBottom = 130
                    VbChartWin1.Chart.Grid.AxisX.LabelProperties.RotateAngle = 270

                    VbChartWin1.Chart.Grid.MarginAxisLeft = 70
                    ' Each axis gets semi-transparent grid lines. The X grid itself is switched
                    ' off just above, while the Y grid is switched back on here. In user mode the
                    ' VerGridX and VerGridY flags decide both in the end.
                    VbChartWin1.Chart.Grid.AxisX.GridLineProperties.Transparency = 50
                    VbChartWin1.Chart.Grid.AxisY.GridLinesOn = True
                    VbChartWin1.Chart.Grid.AxisY.GridLineProperties.Transparency = 50

                    ' In user mode the stored maximum, minimum, division count and grid flags are
                    ' pushed onto the chart with a logarithmic Y scale. In any other mode the
                    ' chart keeps a linear scale with five divisions, and its current values are
                    ' copied back into gstrucChart.
                    If gstrucChart.TipoEscala = 1 Then  '1=definido pelo usuario

                        VbChartWin1.Chart.Grid.AxisY.AxisScale = AxisScaleType.Log

                        ' The user range comes straight from gstrucChart.EsUsVMaxY and EsUsVMinY.
                        ' These are the same fields the write-back after Me.Refresh fills, so a
                        ' later user-mode call starts from the range the chart last showed.
                        VbChartWin1.Chart.Grid.AxisY.MaxAxisValueUser = gstrucChart.EsUsVMaxY
                        VbChartWin1.Chart.Grid.AxisY.MinAxisValueUser = gstrucChart.EsUsVMinY
                        VbChartWin1.Chart.Grid.AxisY.MajorTickCount = gstrucChart.EsUsDivY
                        VbChartWin1.Chart.Grid.AxisX.GridLinesOn = gstrucChart.VerGridX
                        VbChartWin1.Chart.Grid.AxisY.GridLinesOn = gstrucChart.VerGridY


                    Else
                        VbChartWin1.Chart.Grid.AxisY.AxisScale = AxisScaleType.Linear
                        VbChartWin1.Chart.Grid.AxisY.MajorTickCount = 5
                        ' The active maximum and minimum are read before RecalcLayout runs, so
                        ' they reflect the axis as it stands at this point. They are read again
                        ' after the refresh further down.
                        gstrucChart.EsUsVMaxY = VbChartWin1.Chart.Grid.AxisY.GetActiveMaxValue
                        gstrucChart.EsUsVMinY = VbChartWin1.Chart.Grid.AxisY.GetActiveMinValue
                        gstrucChart.EsUsDivY = VbChartWin1.Chart.Grid.AxisY.MajorTickCount
                        gstrucChart.VerGridX = VbChartWin1.Chart.Grid.AxisX.GridLinesOn
                        gstrucChart.VerGridY = VbChartWin1.Chart.Grid.AxisY.GridLinesOn
                    End If

                    ' The axis background takes its colour from gstrucChart.CorFundo on every
                    ' plot, so a colour change there appears on the next call.
                    VbChartWin1.Chart.Grid.AxisBackground.Color = gstrucChart.CorFundo '--Cor do background

                    ' With this mask the Y labels show up to two decimals without trailing zeros.
                    ' For example, 3.14159 shows as "3.14", 0.5 as "0.5" and 12 as "12".
                    VbChartWin1.Chart.Grid.AxisY.LabelFormatMask = "#0.##"
                    ' This runs after the PontosJanela check and the user-scale branch. The X axis
                    ' therefore ends with eight major ticks whichever branch ran before.
                    VbChartWin1.Chart.Grid.AxisX.MajorTickCount = 8


                    ' The legend is drawn without a border and with a fully transparent
                    ' background, so it sits over the axis background without hiding it.
                    With .Legend
                        .Border.BorderType = BorderType.NoBorder
                        .Background.Color = Color.Transparent
                        .Background.Transparency = 100
                    End With
                    ' RecalcLayout applies the margin, scale and tick changes above before the
                    ' form refresh redraws the chart.
                    .RecalcLayout()

                End With


                ' The form is refreshed while objData is still open, because the bound series draw
                ' from that connection. The connection is closed only afterwards.
                Me.Refresh()
                objData.CloseConnection()


                ' The Y range, tick count and grid flags are copied back into gstrucChart in both
                ' scale modes, so the shared structure matches what was actually drawn.
                gstrucChart.EsUsVMaxY = VbChartWin1.Chart.Grid.AxisY.GetActiveMaxValue
                gstrucChart.EsUsVMinY = VbChartWin1.Chart.Grid.AxisY.GetActiveMinValue
                gstrucChart.EsUsDivY = VbChartWin1.Chart.Grid.AxisY.MajorTickCount
                gstrucChart.VerGridX = VbChartWin1.Chart.Grid.AxisX.GridLinesOn
                gstrucChart.VerGridY = VbChartWin1.Chart.Grid.AxisY.GridLinesOn

                Application.UseWaitCursor = False

            End If

        End If

        Application.UseWaitCursor = False

    End Sub

    ''' <summary>
    ''' Builds a two-series chart from a fixed file in the application folder, reading the whole
    ''' "_Grafico" table with no sequence or index filter.
    ''' </summary>
    Private Sub tstTesteBind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tstTesteBind.Click


        VbChartWin1.Chart.RemoveAllSeries()

        Dim intIDEqui As Integer = 0
        Dim strNomeEqui As String = ""
        ' The equipment name from this call supplies the table prefix, just as in
        ' Sub_PlotSequencia.
        Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

        Dim objData As New SeriesData.OleDBDataProvider()

        ' The data file is gstrAppPath joined directly to "teste WUI211.his". gstrAppPath must
        ' therefore end with a path separator for the path to resolve.
        objData.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " + gstrAppPath & "teste WUI211.his"

        ' Without a WHERE or ORDER BY clause, every row is returned in whatever order the provider
        ' yields.
        objData.SelectString = "Select * From [" & strNomeEqui & "_Grafico] ; "

        objData.OpenConnection()

        Dim objSerie1 As New SeriesData.Series

        objSerie1.SeriesName = GetStrings(93 + gintLanguage) & "_1"

        ' Here the Y column names are built from the localized string and a channel suffix.
        ' Sub_PlotSequencia uses the fixed Canal_n names, so this handler needs a table whose
        ' columns carry the localized names.
        objSerie1.BindComponent(SeriesData.SeriesComponent.Y, objData, GetStrings(93 + gintLanguage) & "_1")

        ' Unlike Sub_PlotSequencia, both series here get Date_time as their X component.
        objSerie1.BindComponent(SeriesData.SeriesComponent.X, objData, "Date_time")

        Dim objSerie2 As New SeriesData.Series

        objSerie2.SeriesName = GetStrings(93 + gintLanguage) & "_2"

        objSerie2.BindComponent(SeriesData.SeriesComponent.Y, objData, GetStrings(93 + gintLanguage) & "_2")

        objSerie2.BindComponent(SeriesData.SeriesComponent.X, objData, "Date_time")

        ' RemoveAllSeries runs a second time inside this block. The series added here are the only
        ' ones on the chart afterwards.
        With VbChartWin1.Chart
            .RemoveAllSeries()
            .AddSeries(objSerie1)
            ' As in Sub_PlotSequencia, the last assignment wins, so objSerie2 supplies the X-axis
            ' labels.
            .Grid.AxisX.LabelSeries = objSerie1
            .AddSeries(objSerie2)
            .Grid.AxisX.LabelSeries = objSerie2
        End With


        ' The layout is recalculated and the form refreshed before the connection closes, so the
        ' series can still read from objData while they are drawn.
        VbChartWin1.Chart.RecalcLayout()

        Me.Refresh()
        objData.CloseConnection()


    End Sub

    Private Sub gbSelectChannel_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbSelectChannel.Enter

    End Sub
    ''' <summary>
    ''' This handler has no Handles clause, so its declaration alone does not connect it to any
    ''' event.
    ''' </summary>
    Private Sub chkMostrarValor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub VbChartWin1_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VbChartWin1.MouseCaptureChanged

    End Sub

    Private Sub VbChartWin1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles VbChartWin1.MouseHover
    End Sub

End Class
