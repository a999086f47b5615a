' Shows a slice of recorded trend history on the form's chart, centred on a scroll-bar position,
' and fills each channel's unit label and value box for that position. A DAO connection to the
' history file first reads the current sequence's last record, which supplies the unit captions
' and the highest Index. That Index caps the window width. An OLE DB provider bound to the channel
' series then supplies the rows inside the window, and a second DAO query reads the single row at
' the scroll position. Settings are read from and written back to gstrucChart, gstructDadosTrend
' and the form field fintQtdPontos, and the equipment type from Sub_GetIDandNomeEqui decides
' whether ten or sixteen channels are handled.
Imports GraphicsServer

Partial Public Class frmVBChart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the chart for the scroll value pintNewValue, which is treated as a history Index.
    ''' Returns silently when the window width is not positive, no history path is set,
    ''' sintSizeSequencia is zero, or the current sequence has no rows. Any runtime error is shown
    ''' in a message box, after which open resources are closed.
    ''' </summary>
    Public Sub Sub_InitializeScrollBarGrafico(ByVal pintNewValue As Integer, Optional ByVal pstrPathFile As String = "")

        Dim lintCont As Integer
        Dim lintIndexAnterior As Integer
        Dim lintIndexSeguinte As Integer
        Dim lintIndexAtualEnviada As Integer
        Dim lintFirstIndex As Long
        Dim lintLastIndex As Integer
        Dim db As DAO.Database
        Dim rs As DAO.Recordset
        Dim lintTipo As Integer
        Dim lstrTipo As String = ""
        Dim lstrSQL As String = ""
        Dim lstrCampo As String

        On Error GoTo Trata_Erro

        ' A non-positive window would give an empty or inverted Index range, so nothing is drawn.
        If gstrucChart.PontosJanela <= 0 Then Exit Sub

        ' fintQtdPontos is a form field, so the width computed below is also visible to other
        ' members of the form.
        fintQtdPontos = gstrucChart.PontosJanela

        'Verifica qual tipo de equipamento conectado
        Sub_GetIDandNomeEqui(lintTipo, lstrTipo)

        ' Types 1 and 6 use ten channels and types 2 and 5 use sixteen. Any other type leaves
        ' lintLastIndex at zero, so the label and text-box loops do nothing and no series are
        ' bound in the later Select Case.
        Select Case lintTipo
            Case 1, 6
                lintLastIndex = 10
            Case 2, 5

                lintLastIndex = 16
        End Select

        lintFirstIndex = DateAndTime.Timer

        ' The DAO open below needs a path, so an empty one ends the call before any database is
        ' touched.
        If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then Exit Sub

        ' This DAO handle stays open until the final value query near the end, so every early exit
        ' after this point closes it first.
        db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

        'Verifica se Historico comeca do Zero
        If gstructDadosTrend.sintSizeSequencia = 0 Then

            db.Close()

            Exit Sub

        End If

        'Passa os valores das labels de EU
        If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then

            db.Close()

            Exit Sub

        End If

        ' The table name is built from the equipment name; for example, a name "X" reads table
        ' [X_Grafico]. Ordering by Index ascending lets MoveLast land on the highest Index of the
        ' current sequence.
        lstrSQL = "SELECT * FROM [" & lstrTipo & "_Grafico] WHERE Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & _
                                 " ORDER BY Sequencia, Index ASC ;"
        rs = db.OpenRecordset(lstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rs.EOF Then
            ' MoveFirst then MoveLast puts the dynaset on its final row, whose Index is the
            ' highest recorded and whose unit columns fill the labels.
            rs.MoveFirst()
            rs.MoveLast()

            'Início do Historico
            lintIndexAnterior = rs.Fields("Index").Value

        Else
            rs.Close()
            db.Close()
            Exit Sub
        End If

        ' Each channel n takes its caption from column Unidade_C_n of that last row, and a Null
        ' column leaves the label's previous text in place.
        For lintCont = 1 To lintLastIndex

            lstrCampo = "Unidade_C_" & lintCont

            If IsDBNull(rs.Fields(lstrCampo).Value) = False Then

                fArrayOfUnitLabel(lintCont).Text = rs.Fields(lstrCampo).Value

            End If

        Next lintCont

        rs.Close()

        ' When the history is shorter than the requested window, the window shrinks to the highest
        ' Index and the reduced width is stored back in gstrucChart.PontosJanela. For example, a
        ' window of 200 with a last Index of 120 becomes 120.
        If lintIndexAnterior < fintQtdPontos Then
            fintQtdPontos = lintIndexAnterior
            gstrucChart.PontosJanela = (fintQtdPontos).ToString
        End If

        ' Half the window width. The "/" operator divides as floating point and the assignment to
        ' Integer rounds to even, so 100 gives 50, 25 gives 12 and 27 gives 14.
        lintIndexSeguinte = fintQtdPontos / 2

        lintIndexAnterior = pintNewValue - lintIndexSeguinte - 1
        If lintIndexAnterior < 0 Then lintIndexAnterior = 0

        ' The upper bound is the scroll value plus half the window, clamped to the scroll bar's
        ' Maximum.
        lintIndexSeguinte = pintNewValue + lintIndexSeguinte
        If lintIndexSeguinte > HScrollBar1.Maximum Then lintIndexSeguinte = HScrollBar1.Maximum

        ' The lower bound is taken from the clamped upper bound, so near the end of the history
        ' the window keeps its full width by reaching further back. With width 100, Maximum 500
        ' and scroll value 480, the upper bound 530 clamps to 500 and the lower bound is 400. With
        ' scroll value 30, the upper bound is 80 and the lower bound -20 clamps to 0, so only
        ' indices 0 to 80 are shown.
        lintIndexAnterior = lintIndexSeguinte - fintQtdPontos
        If lintIndexAnterior < 0 Then lintIndexAnterior = 0

        'Coloca valores nas Series
        Dim lDataProvider As New GSNet.SeriesData.OleDBDataProvider
        ' The OLE DB provider opens the same history file through the Jet 4.0 engine, separately
        ' from the DAO handle, and the chart series read their points from it.
        lDataProvider.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
        ' Both bounds are inclusive, so an unclamped window returns up to fintQtdPontos + 1 rows;
        ' for example, indices 400 to 500 are 101 rows.
        lDataProvider.SelectString = "Select * From [" & lstrTipo & "_Grafico] Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & _
                                     " AND [Index] >= " & lintIndexAnterior & " AND [Index] <= " & lintIndexSeguinte & " ORDER BY Index ASC ;"

        ' This connection stays open while the series are bound and configured, and is closed only
        ' at the end of the method or in the error handler.
        lDataProvider.OpenConnection()

        Dim VerValores As Boolean = False

        Sub_SelectTipoGrafico()

        ' Both branches follow the same pattern. Each series is named from localized string 93
        ' offset by gintLanguage plus the channel number, and its Y values are bound to column
        ' Canal_n. The chart is then cleared and the series are added in channel order.
        Select Case lintTipo
            Case 1, 6
                Channel_1_H.SeriesName = GetStrings(93 + gintLanguage) & "_1"
                Channel_1_H.BindComponent(GSNet.SeriesData.SeriesComponent.Y, lDataProvider, "Canal_1")

                Channel_2_H.SeriesName = GetStrings(93 + gintLanguage) & "_2"
                Channel_2_H.BindComponent(GSNet.SeriesData.SeriesComponent.Y, lDataProvider, "Canal_2")

                Channel_3_H.SeriesName = GetStrings(93 + gintLanguage) & "_3"
                Channel_3_H.BindComponent(GSNet.SeriesData.SeriesComponent.Y, lDataProvider, "Canal_3")

                Channel_4_H.SeriesName = GetStrings(93 + gintLanguage) & "_4"
                Channel_4_H.BindComponent(GSNet.SeriesData.SeriesComponent.Y, lDataProvider, "Canal_4")

                Channel_5_H.SeriesName = GetStrings(93 + gintLanguage) & "_5"
                Channel_5_H.BindComponent(GSNet.SeriesData.SeriesComponent.Y, lDataProvider, "Canal_5")

                Channel_6_H.SeriesName = GetStrings(93 + gintLanguage) & "_6"
                Channel_6_H.BindComponent(GSNet.SeriesData.SeriesComponent.Y, lDataProvider, "Canal_6")

                Channel_7_H.SeriesName = GetStrings(93 + gintLanguage) & "_7"
                Channel_7_H.BindComponent(GSNet.SeriesData.SeriesComponent.Y, lDataProvider, "Canal_7")

                Channel_8_H.SeriesName = GetStrings(93 + gintLanguage) & "_8"
                Channel_8_H.BindComponent(GSNet.SeriesData.SeriesComponent.Y, lDataProvider, "Canal_8")

                Channel_9_H.SeriesName = GetStrings(93 + gintLanguage) & "_9"
                Channel_9_H.BindComponent(GSNet.SeriesData.SeriesComponent.Y, lDataProvider, "Canal_9")

                Channel_10_H.SeriesName = GetStrings(93 + gintLanguage) & "_10"
                Channel_10_H.BindComponent(GSNet.SeriesData.SeriesComponent.Y, lDataProvider, "Canal_10")
                ' Only the last channel series carries the Date_time column as label text, which
                ' becomes the X-axis captions once this series is the label series.
                Channel_10_H.BindComponent(GSNet.SeriesData.SeriesComponent.LabelText, lDataProvider, "Date_time")

                With VbChartWin1.Chart
                    ' Removing all series first keeps repeated calls from stacking extra series.
                    ' Each AddSeries result is kept in Channel_n_Index_H for the drawing settings
                    ' below.
                    .RemoveAllSeries()

                    ' LabelSeries is reassigned after every add, so only the final assignment,
                    ' Channel_10_H, takes effect. That is the series bound to Date_time, so moving
                    ' the label binding to another channel means changing the last assignment too.
                    Channel_1_Index_H = .AddSeries(Channel_1_H)
                    .Grid.AxisX.LabelSeries = Channel_1_H
                    Channel_2_Index_H = .AddSeries(Channel_2_H)
                    .Grid.AxisX.LabelSeries = Channel_2_H
                    Channel_3_Index_H = .AddSeries(Channel_3_H)
                    .Grid.AxisX.LabelSeries = Channel_3_H
                    Channel_4_Index_H = .AddSeries(Channel_4_H)
                    .Grid.AxisX.LabelSeries = Channel_4_H
                    Channel_5_Index_H = .AddSeries(Channel_5_H)
                    .Grid.AxisX.LabelSeries = Channel_5_H
                    Channel_6_Index_H = .AddSeries(Channel_6_H)
                    .Grid.AxisX.LabelSeries = Channel_6_H
                    Channel_7_Index_H = .AddSeries(Channel_7_H)
                    .Grid.AxisX.LabelSeries = Channel_7_H
                    Channel_8_Index_H = .AddSeries(Channel_8_H)
                    .Grid.AxisX.LabelSeries = Channel_8_H
                    Channel_9_Index_H = .AddSeries(Channel_9_H)
                    .Grid.AxisX.LabelSeries = Channel_9_H
                    Channel_10_Index_H = .AddSeries(Channel_10_H)
                    .Grid.AxisX.LabelSeries = Channel_10_H

                    ' VerValor switches on the value labels at each point and VerMarcador, below,
                    ' switches on the point symbols; each setting is applied equally to every
                    ' channel.
                    If gstrucChart.VerValor Then
                        VerValores = True
                    Else
                        VerValores = False
                    End If

                    .GetSeriesDrawing(Channel_1_Index_H).MarkerLabelsOn = VerValores
                    .GetSeriesDrawing(Channel_2_Index_H).MarkerLabelsOn = VerValores
                    .GetSeriesDrawing(Channel_3_Index_H).MarkerLabelsOn = VerValores
                    .GetSeriesDrawing(Channel_4_Index_H).MarkerLabelsOn = VerValores
                    .GetSeriesDrawing(Channel_5_Index_H).MarkerLabelsOn = VerValores
                    .GetSeriesDrawing(Channel_6_Index_H).MarkerLabelsOn = VerValores
                    .GetSeriesDrawing(Channel_7_Index_H).MarkerLabelsOn = VerValores
                    .GetSeriesDrawing(Channel_8_Index_H).MarkerLabelsOn = VerValores
                    .GetSeriesDrawing(Channel_9_Index_H).MarkerLabelsOn = VerValores
                    .GetSeriesDrawing(Channel_10_Index_H).MarkerLabelsOn = VerValores

                    If gstrucChart.VerMarcador Then
                        VerValores = True
                    Else
                        VerValores = False
                    End If

                    .GetSeriesDrawing(Channel_1_Index_H).SymbolsOn = VerValores
                    .GetSeriesDrawing(Channel_2_Index_H).SymbolsOn = VerValores
                    .GetSeriesDrawing(Channel_3_Index_H).SymbolsOn = VerValores
                    .GetSeriesDrawing(Channel_4_Index_H).SymbolsOn = VerValores
                    .GetSeriesDrawing(Channel_5_Index_H).SymbolsOn = VerValores
                    .GetSeriesDrawing(Channel_6_Index_H).SymbolsOn = VerValores
                    .GetSeriesDrawing(Channel_7_Index_H).SymbolsOn = VerValores
                    .GetSeriesDrawing(Channel_8_Index_H).SymbolsOn = VerValores
                    .GetSeriesDrawing(Channel_9_Index_H).SymbolsOn = VerValores
                    .GetSeriesDrawing(Channel_10_Index_H).SymbolsOn = VerValores


                End With

            Case 2, 5
                Channel_1_H.SeriesName = GetStrings(93 + gintLanguage) & "_1"
                Channel_1_H.BindComponent(GSNet.SeriesData.SeriesComponent.Y, lDataProvider, "Canal_1")

                Channel_2_H.SeriesName = GetStrings(93 + gintLanguage) & "_2"
                Channel_2_H.BindComponent(GSNet.SeriesData.SeriesComponent.Y, lDataProvider, "Canal_2")

                Channel_3_H.SeriesName = GetStrings(93 + gintLanguage) & "_3"
                Channel_3_H.BindComponent(GSNet.SeriesData.SeriesComponent.Y, lDataProvider, "Canal_3")

                Channel_4_H.SeriesName = GetStrings(93 + gintLanguage) & "_4"
                Channel_4_H.BindComponent(GSNet.SeriesData.SeriesComponent.Y, lDataProvider, "Canal_4")

                Channel_5_H.SeriesName = GetStrings(93 + gintLanguage) & "_5"
                Channel_5_H.BindComponent(GSNet.SeriesData.SeriesComponent.Y, lDataProvider, "Canal_5")

                Channel_6_H.SeriesName = GetStrings(93 + gintLanguage) & "_6"
                Channel_6_H.BindComponent(GSNet.SeriesData.SeriesComponent.Y, lDataProvider, "Canal_6")

                Channel_7_H.SeriesName = GetStrings(93 + gintLanguage) & "_7"
                Channel_7_H.BindComponent(GSNet.SeriesData.SeriesComponent.Y, lDataProvider, "Canal_7")

                Channel_8_H.SeriesName = GetStrings(93 + gintLanguage) & "_8"
                Channel_8_H.BindComponent(GSNet.SeriesData.SeriesComponent.Y, lDataProvider, "Canal_8")

                Channel_9_H.SeriesName = GetStrings(93 + gintLanguage) & "_9"
                Channel_9_H.BindComponent(GSNet.SeriesData.SeriesComponent.Y, lDataProvider, "Canal_9")

                Channel_10_H.SeriesName = GetStrings(93 + gintLanguage) & "_10"
                Channel_10_H.BindComponent(GSNet.SeriesData.SeriesComponent.Y, lDataProvider, "Canal_10")

                Channel_11_H.SeriesName = GetStrings(93 + gintLanguage) & "_11"
                Channel_11_H.BindComponent(GSNet.SeriesData.SeriesComponent.Y, lDataProvider, "Canal_11")

                Channel_12_H.SeriesName = GetStrings(93 + gintLanguage) & "_12"
                Channel_12_H.BindComponent(GSNet.SeriesData.SeriesComponent.Y, lDataProvider, "Canal_12")

                Channel_13_H.SeriesName = GetStrings(93 + gintLanguage) & "_13"
                Channel_13_H.BindComponent(GSNet.SeriesData.SeriesComponent.Y, lDataProvider, "Canal_13")

                Channel_14_H.SeriesName = GetStrings(93 + gintLanguage) & "_14"
                Channel_14_H.BindComponent(GSNet.SeriesData.SeriesComponent.Y, lDataProvider, "Canal_14")

                Channel_15_H.SeriesName = GetStrings(93 + gintLanguage) & "_15"
                Channel_15_H.BindComponent(GSNet.SeriesData.SeriesComponent.Y, lDataProvider, "Canal_15")

                Channel_16_H.SeriesName = GetStrings(93 + gintLanguage) & "_16"
                Channel_16_H.BindComponent(GSNet.SeriesData.SeriesComponent.Y, lDataProvider, "Canal_16")
                ' As in the ten-channel branch, channel 16 is the one bound to Date_time and the
                ' last series assigned to LabelSeries.
                Channel_16_H.BindComponent(GSNet.SeriesData.SeriesComponent.LabelText, lDataProvider, "Date_time")
                With VbChartWin1.Chart
                    .RemoveAllSeries()

                    Channel_1_Index_H = .AddSeries(Channel_1_H)
                    .Grid.AxisX.LabelSeries = Channel_1_H
                    Channel_2_Index_H = .AddSeries(Channel_2_H)
                    .Grid.AxisX.LabelSeries = Channel_2_H
                    Channel_3_Index_H = .AddSeries(Channel_3_H)
                    .Grid.AxisX.LabelSeries = Channel_3_H
                    Channel_4_Index_H = .AddSeries(Channel_4_H)
                    .Grid.AxisX.LabelSeries = Channel_4_H
                    Channel_5_Index_H = .AddSeries(Channel_5_H)
                    .Grid.AxisX.LabelSeries = Channel_5_H
                    Channel_6_Index_H = .AddSeries(Channel_6_H)
                    .Grid.AxisX.LabelSeries = Channel_6_H
                    Channel_7_Index_H = .AddSeries(Channel_7_H)
                    .Grid.AxisX.LabelSeries = Channel_7_H
                    Channel_8_Index_H = .AddSeries(Channel_8_H)
                    .Grid.AxisX.LabelSeries = Channel_8_H
                    Channel_9_Index_H = .AddSeries(Channel_9_H)
                    .Grid.AxisX.LabelSeries = Channel_9_H
                    Channel_10_Index_H = .AddSeries(Channel_10_H)
                    .Grid.AxisX.LabelSeries = Channel_10_H
                    Channel_11_Index_H = .AddSeries(Channel_11_H)
                    .Grid.AxisX.LabelSeries = Channel_11_H
                    Channel_12_Index_H = .AddSeries(Channel_12_H)
                    .Grid.AxisX.LabelSeries = Channel_12_H
                    Channel_13_Index_H = .AddSeries(Channel_13_H)
                    .Grid.AxisX.LabelSeries = Channel_13_H
                    Channel_14_Index_H = .AddSeries(Channel_14_H)
                    .Grid.AxisX.LabelSeries = Channel_14_H
                    Channel_15_Index_H = .AddSeries(Channel_15_H)
                    .Grid.AxisX.LabelSeries = Channel_15_H
                    Channel_16_Index_H = .AddSeries(Channel_16_H)
                    .Grid.AxisX.LabelSeries = Channel_16_H

                    ' This loop addresses drawings by the literal positions 0 to 15, so it depends
                    ' on the sixteen series having just been added to an empty chart in that
                    ' order. It makes marker labels white and marker lines one unit thick.
                    For lintCont = 0 To 15
                        .GetSeriesDrawing(lintCont).MarkerLabelProperties.Color = Color.White
                        .GetSeriesDrawing(lintCont).MarkerLine.Thickness = 1
                    Next lintCont

                    If gstrucChart.VerValor Then
                        VerValores = True
                    Else
                        VerValores = False
                    End If

                    .GetSeriesDrawing(Channel_1_Index_H).MarkerLabelsOn = VerValores
                    .GetSeriesDrawing(Channel_2_Index_H).MarkerLabelsOn = VerValores
                    .GetSeriesDrawing(Channel_3_Index_H).MarkerLabelsOn = VerValores
                    .GetSeriesDrawing(Channel_4_Index_H).MarkerLabelsOn = VerValores
                    .GetSeriesDrawing(Channel_5_Index_H).MarkerLabelsOn = VerValores
                    .GetSeriesDrawing(Channel_6_Index_H).MarkerLabelsOn = VerValores
                    .GetSeriesDrawing(Channel_7_Index_H).MarkerLabelsOn = VerValores
                    .GetSeriesDrawing(Channel_8_Index_H).MarkerLabelsOn = VerValores
                    .GetSeriesDrawing(Channel_9_Index_H).MarkerLabelsOn = VerValores
                    .GetSeriesDrawing(Channel_10_Index_H).MarkerLabelsOn = VerValores
                    .GetSeriesDrawing(Channel_11_Index_H).MarkerLabelsOn = VerValores
                    .GetSeriesDrawing(Channel_12_Index_H).MarkerLabelsOn = VerValores
                    .GetSeriesDrawing(Channel_13_Index_H).MarkerLabelsOn = VerValores
                    .GetSeriesDrawing(Channel_14_Index_H).MarkerLabelsOn = VerValores
                    .GetSeriesDrawing(Channel_15_Index_H).MarkerLabelsOn = VerValores
                    .GetSeriesDrawing(Channel_16_Index_H).MarkerLabelsOn = VerValores

                    .GetSeriesDrawing(Channel_11_Index_H).MarkerLine.Thickness = 1
                    .GetSeriesDrawing(Channel_12_Index_H).MarkerLine.Thickness = 1
                    .GetSeriesDrawing(Channel_13_Index_H).MarkerLine.Thickness = 1
                    .GetSeriesDrawing(Channel_14_Index_H).MarkerLine.Thickness = 1
                    .GetSeriesDrawing(Channel_15_Index_H).MarkerLine.Thickness = 1
                    .GetSeriesDrawing(Channel_16_Index_H).MarkerLine.Thickness = 1

                    If gstrucChart.VerMarcador Then
                        VerValores = True
                    Else
                        VerValores = False
                    End If

                    .GetSeriesDrawing(Channel_1_Index_H).SymbolsOn = VerValores
                    .GetSeriesDrawing(Channel_2_Index_H).SymbolsOn = VerValores
                    .GetSeriesDrawing(Channel_3_Index_H).SymbolsOn = VerValores
                    .GetSeriesDrawing(Channel_4_Index_H).SymbolsOn = VerValores
                    .GetSeriesDrawing(Channel_5_Index_H).SymbolsOn = VerValores
                    .GetSeriesDrawing(Channel_6_Index_H).SymbolsOn = VerValores
                    .GetSeriesDrawing(Channel_7_Index_H).SymbolsOn = VerValores
                    .GetSeriesDrawing(Channel_8_Index_H).SymbolsOn = VerValores
                    .GetSeriesDrawing(Channel_9_Index_H).SymbolsOn = VerValores
                    .GetSeriesDrawing(Channel_10_Index_H).SymbolsOn = VerValores
                    .GetSeriesDrawing(Channel_11_Index_H).SymbolsOn = VerValores
                    .GetSeriesDrawing(Channel_12_Index_H).SymbolsOn = VerValores
                    .GetSeriesDrawing(Channel_13_Index_H).SymbolsOn = VerValores
                    .GetSeriesDrawing(Channel_14_Index_H).SymbolsOn = VerValores
                    .GetSeriesDrawing(Channel_15_Index_H).SymbolsOn = VerValores
                    .GetSeriesDrawing(Channel_16_Index_H).SymbolsOn = VerValores

                End With

        End Select

        'EXibe o X LABEL
        With VbChartWin1.Chart

            ' The X axis treats rows as categories in Index order, labelled from the Date_time
            ' column, and sits at the minimum edge of the plot.
            .Grid.AxisX.AxisMode = GSNet.Charting.AxisMode.ManualAxis
            CType(VbChartWin1.Chart.Grid.AxisX, GSNet.Charting.AxisLinear).AxisScale = GSNet.Charting.AxisScaleType.Categorizer

            CType(VbChartWin1.Chart.Grid.AxisX, GSNet.Charting.Axis2DLinear).AxisPosition = GSNet.Charting.AxisPositionType.AtMinimum

            ' TipoEscala 1 applies the user's stored Y range, tick count and grid switches. Any
            ' other value lets the chart pick the Y range, then copies the chosen range, five
            ' ticks and the current grid state back into gstrucChart so the stored settings match
            ' the display.
            If gstrucChart.TipoEscala = 1 Then 'Escala de Cima Baixo

                CType(VbChartWin1.Chart.Grid.AxisY, GSNet.Charting.AxisLinear).AxisScale = GSNet.Charting.AxisScaleType.Categorizer
                CType(VbChartWin1.Chart.Grid.AxisY, GSNet.Charting.AxisLinear).MaxAxisValueUser = gstrucChart.EsUsVMaxY
                CType(VbChartWin1.Chart.Grid.AxisY, GSNet.Charting.AxisLinear).MinAxisValueUser = gstrucChart.EsUsVMinY
                CType(VbChartWin1.Chart.Grid.AxisY, GSNet.Charting.AxisLinear).MajorTickCount = gstrucChart.EsUsDivY
                .Grid.AxisX.GridLinesOn = gstrucChart.VerGridX
                .Grid.AxisY.GridLinesOn = gstrucChart.VerGridY

            Else
                CType(VbChartWin1.Chart.Grid.AxisY, GSNet.Charting.AxisLinear).AxisScale = GSNet.Charting.AxisScaleType.Automatic
                CType(VbChartWin1.Chart.Grid.AxisY, GSNet.Charting.AxisLinear).MajorTickCount = 5
                gstrucChart.EsUsVMaxY = CType(VbChartWin1.Chart.Grid.AxisY, GSNet.Charting.AxisLinear).GetActiveMaxValue
                gstrucChart.EsUsVMinY = CType(VbChartWin1.Chart.Grid.AxisY, GSNet.Charting.AxisLinear).GetActiveMinValue
                gstrucChart.EsUsDivY = CType(VbChartWin1.Chart.Grid.AxisY, GSNet.Charting.AxisLinear).MajorTickCount
                gstrucChart.VerGridX = .Grid.AxisX.GridLinesOn
                gstrucChart.VerGridY = .Grid.AxisY.GridLinesOn
            End If

            .Grid.AxisBackground.Color = gstrucChart.CorFundo

            ' The category axis gets eight major ticks. Its labels are rotated 270 degrees to run
            ' vertically, and the 130-unit bottom margin leaves room for those date-time captions.
            CType(VbChartWin1.Chart.Grid.AxisX, GSNet.Charting.AxisLinear).MajorTickCount = 8
            .Grid.MarginAxisBottom = 130
            CType(VbChartWin1.Chart.Grid.AxisX, GSNet.Charting.AxisBase).LabelProperties.RotateAngle = 270

            .Grid.MarginAxisLeft = 70
            CType(VbChartWin1.Chart.Grid.AxisX, GSNet.Charting.AxisBase).GridLineProperties.Transparency = 50

            ' With automatic scaling the Y grid is forced on after its state was copied into
            ' gstrucChart.VerGridY; the copy at the end of the method picks up the forced value.
            If gstrucChart.TipoEscala <> 1 Then CType(VbChartWin1.Chart.Grid.AxisY, GSNet.Charting.AxisBase).GridLinesOn = True
            CType(VbChartWin1.Chart.Grid.AxisY, GSNet.Charting.AxisBase).GridLineProperties.Transparency = 50


            ' The legend is drawn with no border and a fully transparent background.
            With .Legend
                .Border.BorderType = GSNet.Charting.BorderType.None
                .Background.Color = Color.Transparent
                .Background.Transparency = 100 'Legenda 100 Transparente
            End With


            ' RecalcLayout applies the axis, margin and legend changes in one layout pass before
            ' the value query below.
            .RecalcLayout()

        End With


        Select Case lintTipo
            Case 1, 6
                lintLastIndex = 10
            Case 5, 2
                lintLastIndex = 16
        End Select


        '**********************************************************************'**********************
        'Verifica os Valores da Serie pelo Index
        lstrSQL = "SELECT * FROM [" & lstrTipo & "_Grafico] WHERE Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & _
            " AND Index = " & pintNewValue & " ;"

        ' The text boxes are cleared before the lookup, so a missing row or a Null column shows
        ' blank instead of the value from the previous scroll position.
        For lintCont = 1 To lintLastIndex

            fArrayOfTextBox(lintCont).Text = String.Empty

        Next lintCont

        ' The DAO handle opened at the start is reused here, and the query targets exactly the row
        ' whose Index equals pintNewValue in the current sequence.
        rs = db.OpenRecordset(lstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rs.EOF Then

            For lintCont = 1 To lintLastIndex

                lstrCampo = "Canal_" & lintCont

                If IsDBNull(rs.Fields(lstrCampo).Value) = False Then

                    ' Text box n shows column Canal_n of that row, the same column that series n
                    ' plots.
                    fArrayOfTextBox(lintCont).Text = rs.Fields(lstrCampo).Value

                End If

            Next lintCont

        End If
        rs.Close()
        db.Close()

        ' After the layout is rebuilt, the active Y range, tick count and grid switches are
        ' written back into gstrucChart for both scale types, so the stored settings follow what
        ' the chart now shows.
        gstrucChart.EsUsVMaxY = CType(VbChartWin1.Chart.Grid.AxisY, GSNet.Charting.AxisLinear).GetActiveMaxValue
        gstrucChart.EsUsVMinY = CType(VbChartWin1.Chart.Grid.AxisY, GSNet.Charting.AxisLinear).GetActiveMinValue
        gstrucChart.EsUsDivY = CType(VbChartWin1.Chart.Grid.AxisY, GSNet.Charting.AxisLinear).MajorTickCount
        gstrucChart.VerGridX = VbChartWin1.Chart.Grid.AxisX.GridLinesOn
        gstrucChart.VerGridY = VbChartWin1.Chart.Grid.AxisY.GridLinesOn

        lintLastIndex = Channel_1_H.DataPointCount(0)

        lintIndexAtualEnviada = DateAndTime.Timer

        lDataProvider.CloseConnection()

        Exit Sub

Trata_Erro:

        ' Every runtime error in the method lands here. Its description is shown as a critical
        ' message box and the method then ends without raising it further.
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        ' GoTo -1 clears the active error so that Resume Next can take effect. The cleanup calls
        ' then run even if the recordset, database or provider was never opened or is already
        ' closed, and their own errors are ignored.
        On Error GoTo -1
        On Error Resume Next
        rs.Close()
        db.Close()
        lDataProvider.CloseConnection()

        Exit Sub

    End Sub

End Class
