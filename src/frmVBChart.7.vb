' Shows a window of stored trend history in a GraphicsServer chart, centred on a scroll position.
' It opens the history database through DAO and reads the equipment's "_Grafico" table to find the
' last stored Index and the unit of each channel. It then binds 10 or 16 channel series to an OLE
' DB provider over a range of Index values and sets the axes, legend and markers from gstrucChart.
' Last, it fills the per-channel text boxes with the row at the chosen Index and copies the
' chart's active Y range and grid flags back into gstrucChart. It reads and writes shared form and
' global state: gstrucChart, gstructDadosTrend, fArrayOfUnitLabel, fArrayOfTextBox, HScrollBar1
' and the Channel_n_H series.
Imports System.Threading
Imports System.Data.OleDb
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO.Ports
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports GraphicsServer.GSNet.SeriesData
Imports GraphicsServer.GSNet.BarChart
Imports GraphicsServer.GSNet.LineChart
Imports GraphicsServer.GSNet.Charting

Partial Public Class frmVBChart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' pintNewValue is the Index at the centre of the window. pstrPathFile is not read; the file
    ''' path always comes from gstructDadosTrend.strPathFileHistoricoTrend. Any runtime error jumps
    ''' to ErrorHandler, which shows the message and closes whatever is open.
    ''' </summary>
    Public Sub Sub_InitializeScrollBarGrafico(ByVal pintNewValue As Integer, Optional ByVal pstrPathFile As String = "")

        Dim MinimumValue As Integer = 0
        Dim MaximumValue As Integer = 0
        Dim Offset As Integer = 0

        Dim lintI As Integer = 0
        Dim lintMaxValues As Integer = 0

        Dim ldbHist As DAO.Database
        Dim lrsHist As DAO.Recordset
        Dim lintQtdCampos As Integer = 0
        Dim lintQtdColunas As Integer = 0
        Dim lintIdEquipamento As Integer = 0
        Dim lstrNomeEquipamento As String = ""
        Dim lstrSQL As String = ""

        On Error GoTo ErrorHandler

        ' A window of zero or fewer points leaves the chart and text boxes untouched.
        If gstrucChart.PontosJanela <= 0 Then
            Exit Sub
        End If

        ' fintQtdPontos is the working window width. It can shrink below, and that shrink is
        ' written back to gstrucChart.PontosJanela.
        fintQtdPontos = gstrucChart.PontosJanela

        'Obtendo o ID do equipamento selecionado e o seu respectivo nome
        Call Sub_GetIDandNomeEqui(lintIdEquipamento, lstrNomeEquipamento)

        'Obtendo a quantidade de campos-val-unidade-cxtexto a serem alterados
        Select Case lintIdEquipamento
            ' Gives the number of channel columns per equipment type. Any other ID leaves
            ' lintQtdCampos at 0, so the unit and value loops do nothing and neither series branch
            ' runs.
            Case EnumIDandNomeEqui.HCS10, EnumIDandNomeEqui.HMI10
                lintQtdCampos = 10
            Case EnumIDandNomeEqui.HMI16, EnumIDandNomeEqui.HCS16
                lintQtdCampos = 16
        End Select

        'Retorna o valor do timer do Windows (em segundos)
        Dim TimerTrocaGrafico As Double = Timer

        If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
            Exit Sub
        End If

        ' The database is opened before the remaining guards, so each early exit below closes it
        ' itself.
        ldbHist = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

        If gstructDadosTrend.sintSizeSequencia = 0 Then
            ldbHist.Close()
            Exit Sub
        End If

        If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
            ldbHist.Close()
            Exit Sub
        End If

        ' The table is named after the equipment plus "_Grafico". Sorting by Index ascending makes
        ' the last record the highest Index of the current sequence.
        lstrSQL = "SELECT * FROM [" & lstrNomeEquipamento & "_Grafico]" & " WHERE Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " ORDER BY Sequencia, Index ASC ;"
        lrsHist = ldbHist.OpenRecordset(lstrSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot)

        If Not lrsHist.EOF Then
            lrsHist.MoveFirst()
            ' MoveLast puts the snapshot on the highest-Index row. Its Index becomes lintI, and
            ' the unit loop below reads its fields from that same row.
            lrsHist.MoveLast()
            lintI = CInt(lrsHist.Fields("Index").Value)
        Else
            lrsHist.Close()
            ldbHist.Close()
            Exit Sub
        End If

        'Lê se existe dados gravados e redefine a unidade da linha do gráfico
        For lintQtdColunas = 1 To lintQtdCampos
            ' A null Unidade_C_n leaves that channel's unit label with its previous text rather
            ' than clearing it.
            If Not (IsDBNull(lrsHist.Fields("Unidade_C_" & lintQtdColunas).Value)) Then
                fArrayOfUnitLabel(lintQtdColunas).Text = CStr(lrsHist.Fields("Unidade_C_" & lintQtdColunas).Value)
            End If
        Next lintQtdColunas

        lrsHist.Close()

        ' The window never asks for more points than the sequence holds. For example, a last Index
        ' of 40 with PontosJanela 100 sets both fintQtdPontos and PontosJanela to 40.
        If lintI < fintQtdPontos Then
            fintQtdPontos = lintI
            gstrucChart.PontosJanela = CInt(fintQtdPontos.ToString)
        End If

        'Define os limites do Scroll Bar
        Offset = CInt(fintQtdPontos / 2)

        ' Offset is half the window, rounded by CInt, which rounds halves to even: 101 gives 50
        ' but 103 gives 52. With 100 points and pintNewValue 250, the first minimum is 250 - 50 -
        ' 1 = 199 and the maximum is 300.
        MinimumValue = pintNewValue - Offset - 1
        If MinimumValue < 0 Then MinimumValue = 0

        MaximumValue = pintNewValue + Offset
        ' The upper bound never passes the scroll bar's Maximum. With Maximum 1000, pintNewValue
        ' 980 and Offset 50, the maximum 1030 is cut to 1000.
        If MaximumValue > HScrollBar1.Maximum Then MaximumValue = HScrollBar1.Maximum

        ' The minimum is taken again from the clamped maximum, so the window keeps its full width
        ' at the end of the data. In the examples above it becomes 300 - 100 = 200 and 1000 - 100
        ' = 900, and it is floored at 0.
        MinimumValue = MaximumValue - fintQtdPontos : If MinimumValue < 0 Then MinimumValue = 0

        Dim myOleDBDP As New GraphicsServer.GSNet.SeriesData.OleDBDataProvider
        ' The chart provider reads the same history file as the DAO database, through the Jet OLE
        ' DB provider.
        myOleDBDP.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend

        ' Both bounds are inclusive, so up to fintQtdPontos + 1 rows are selected. Index is
        ' bracketed here.
        myOleDBDP.SelectString = "Select * From [" & lstrNomeEquipamento & "_Grafico] Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " AND [Index] >= " & MinimumValue & " AND [Index] <= " & MaximumValue & " ORDER BY Index ASC ;"

        myOleDBDP.OpenConnection()

        Dim ReadData As Boolean = False
        ' sub_SelectTipoGrafico runs before any series is named or bound.
        sub_SelectTipoGrafico()

        Select Case lintIdEquipamento
            Case EnumIDandNomeEqui.HCS10, EnumIDandNomeEqui.HMI10

                ' Each series name is the GetStrings text at an index offset by gintLanguage,
                ' followed by the channel number. Each series takes its Y values from the matching
                ' Canal_n column.
                Channel_1_H.SeriesName = GetStrings(CInt(93 + gintLanguage)) & "_1"
                Channel_1_H.BindComponent(SeriesComponent.ValueY, myOleDBDP, "Canal_1")

                Channel_2_H.SeriesName = GetStrings(CInt(93 + gintLanguage)) & "_2"
                Channel_2_H.BindComponent(SeriesComponent.ValueY, myOleDBDP, "Canal_2")

                Channel_3_H.SeriesName = GetStrings(CInt(93 + gintLanguage)) & "_3"
                Channel_3_H.BindComponent(SeriesComponent.ValueY, myOleDBDP, "Canal_3")

                Channel_4_H.SeriesName = GetStrings(CInt(93 + gintLanguage)) & "_4"
                Channel_4_H.BindComponent(SeriesComponent.ValueY, myOleDBDP, "Canal_4")

                Channel_5_H.SeriesName = GetStrings(CInt(93 + gintLanguage)) & "_5"
                Channel_5_H.BindComponent(SeriesComponent.ValueY, myOleDBDP, "Canal_5")

                Channel_6_H.SeriesName = GetStrings(CInt(93 + gintLanguage)) & "_6"
                Channel_6_H.BindComponent(SeriesComponent.ValueY, myOleDBDP, "Canal_6")

                Channel_7_H.SeriesName = GetStrings(CInt(93 + gintLanguage)) & "_7"
                Channel_7_H.BindComponent(SeriesComponent.ValueY, myOleDBDP, "Canal_7")

                Channel_8_H.SeriesName = GetStrings(CInt(93 + gintLanguage)) & "_8"
                Channel_8_H.BindComponent(SeriesComponent.ValueY, myOleDBDP, "Canal_8")

                Channel_9_H.SeriesName = GetStrings(CInt(93 + gintLanguage)) & "_9"
                Channel_9_H.BindComponent(SeriesComponent.ValueY, myOleDBDP, "Canal_9")

                Channel_10_H.SeriesName = GetStrings(CInt(93 + gintLanguage)) & "_10"
                Channel_10_H.BindComponent(SeriesComponent.ValueY, myOleDBDP, "Canal_10")
                ' Only the last channel is bound to Date_time as its X labels.
                Channel_10_H.BindComponent(SeriesComponent.LabelX, myOleDBDP, "Date_time")

                With VbChartWin1.Chart

                    ' Clearing the series first keeps repeated calls from stacking duplicate
                    ' series. The stored Channel_n_Index_H values are replaced by the new
                    ' AddSeries results.
                    .RemoveAllSeries()

                    ' LabelSeries is overwritten after every AddSeries, so only the last
                    ' assignment holds. That is Channel_10_H, the series bound to Date_time.
                    Channel_1_Index_H = .AddSeries(Channel_1_H) : .Grid.AxisX.LabelSeries = Channel_1_H
                    Channel_2_Index_H = .AddSeries(Channel_2_H) : .Grid.AxisX.LabelSeries = Channel_2_H
                    Channel_3_Index_H = .AddSeries(Channel_3_H) : .Grid.AxisX.LabelSeries = Channel_3_H
                    Channel_4_Index_H = .AddSeries(Channel_4_H) : .Grid.AxisX.LabelSeries = Channel_4_H
                    Channel_5_Index_H = .AddSeries(Channel_5_H) : .Grid.AxisX.LabelSeries = Channel_5_H
                    Channel_6_Index_H = .AddSeries(Channel_6_H) : .Grid.AxisX.LabelSeries = Channel_6_H
                    Channel_7_Index_H = .AddSeries(Channel_7_H) : .Grid.AxisX.LabelSeries = Channel_7_H
                    Channel_8_Index_H = .AddSeries(Channel_8_H) : .Grid.AxisX.LabelSeries = Channel_8_H
                    Channel_9_Index_H = .AddSeries(Channel_9_H) : .Grid.AxisX.LabelSeries = Channel_9_H
                    Channel_10_Index_H = .AddSeries(Channel_10_H) : .Grid.AxisX.LabelSeries = Channel_10_H

                    '-------------------------------------------------
                    If gstrucChart.VerValor = True Then
                        ' ReadData is reused as a plain flag. Here it follows VerValor for the
                        ' value labels; further down it follows VerMarcador for the symbols.
                        ReadData = True
                    Else
                        ReadData = False
                    End If
                    .GetSeriesDrawing(Channel_1_Index_H).MarkerLabelsOn = ReadData
                    .GetSeriesDrawing(Channel_2_Index_H).MarkerLabelsOn = ReadData
                    .GetSeriesDrawing(Channel_3_Index_H).MarkerLabelsOn = ReadData
                    .GetSeriesDrawing(Channel_4_Index_H).MarkerLabelsOn = ReadData
                    .GetSeriesDrawing(Channel_5_Index_H).MarkerLabelsOn = ReadData
                    .GetSeriesDrawing(Channel_6_Index_H).MarkerLabelsOn = ReadData
                    .GetSeriesDrawing(Channel_7_Index_H).MarkerLabelsOn = ReadData
                    .GetSeriesDrawing(Channel_8_Index_H).MarkerLabelsOn = ReadData
                    .GetSeriesDrawing(Channel_9_Index_H).MarkerLabelsOn = ReadData
                    .GetSeriesDrawing(Channel_10_Index_H).MarkerLabelsOn = ReadData

                    If gstrucChart.VerMarcador = True Then
                        ReadData = True
                    Else
                        ReadData = False
                    End If
                    .GetSeriesDrawing(Channel_1_Index_H).SymbolsOn = ReadData
                    .GetSeriesDrawing(Channel_2_Index_H).SymbolsOn = ReadData
                    .GetSeriesDrawing(Channel_3_Index_H).SymbolsOn = ReadData
                    .GetSeriesDrawing(Channel_4_Index_H).SymbolsOn = ReadData
                    .GetSeriesDrawing(Channel_5_Index_H).SymbolsOn = ReadData
                    .GetSeriesDrawing(Channel_6_Index_H).SymbolsOn = ReadData
                    .GetSeriesDrawing(Channel_7_Index_H).SymbolsOn = ReadData
                    .GetSeriesDrawing(Channel_8_Index_H).SymbolsOn = ReadData
                    .GetSeriesDrawing(Channel_9_Index_H).SymbolsOn = ReadData
                    .GetSeriesDrawing(Channel_10_Index_H).SymbolsOn = ReadData
                End With

            Case EnumIDandNomeEqui.HMI16, EnumIDandNomeEqui.HCS16

                Channel_1_H.SeriesName = GetStrings(CInt(93 + gintLanguage)) & "_1"
                Channel_1_H.BindComponent(SeriesComponent.ValueY, myOleDBDP, "Canal_1")

                Channel_2_H.SeriesName = GetStrings(CInt(93 + gintLanguage)) & "_2"
                Channel_2_H.BindComponent(SeriesComponent.ValueY, myOleDBDP, "Canal_2")

                Channel_3_H.SeriesName = GetStrings(CInt(93 + gintLanguage)) & "_3"
                Channel_3_H.BindComponent(SeriesComponent.ValueY, myOleDBDP, "Canal_3")

                Channel_4_H.SeriesName = GetStrings(CInt(93 + gintLanguage)) & "_4"
                Channel_4_H.BindComponent(SeriesComponent.ValueY, myOleDBDP, "Canal_4")

                Channel_5_H.SeriesName = GetStrings(CInt(93 + gintLanguage)) & "_5"
                Channel_5_H.BindComponent(SeriesComponent.ValueY, myOleDBDP, "Canal_5")

                Channel_6_H.SeriesName = GetStrings(CInt(93 + gintLanguage)) & "_6"
                Channel_6_H.BindComponent(SeriesComponent.ValueY, myOleDBDP, "Canal_6")

                Channel_7_H.SeriesName = GetStrings(CInt(93 + gintLanguage)) & "_7"
                Channel_7_H.BindComponent(SeriesComponent.ValueY, myOleDBDP, "Canal_7")

                Channel_8_H.SeriesName = GetStrings(CInt(93 + gintLanguage)) & "_8"
                Channel_8_H.BindComponent(SeriesComponent.ValueY, myOleDBDP, "Canal_8")

                Channel_9_H.SeriesName = GetStrings(CInt(93 + gintLanguage)) & "_9"
                Channel_9_H.BindComponent(SeriesComponent.ValueY, myOleDBDP, "Canal_9")

                Channel_10_H.SeriesName = GetStrings(CInt(93 + gintLanguage)) & "_10"
                Channel_10_H.BindComponent(SeriesComponent.ValueY, myOleDBDP, "Canal_10")

                Channel_11_H.SeriesName = GetStrings(CInt(93 + gintLanguage)) & "_11"
                Channel_11_H.BindComponent(SeriesComponent.ValueY, myOleDBDP, "Canal_11")

                Channel_12_H.SeriesName = GetStrings(CInt(93 + gintLanguage)) & "_12"
                Channel_12_H.BindComponent(SeriesComponent.ValueY, myOleDBDP, "Canal_12")

                Channel_13_H.SeriesName = GetStrings(CInt(93 + gintLanguage)) & "_13"
                Channel_13_H.BindComponent(SeriesComponent.ValueY, myOleDBDP, "Canal_13")

                Channel_14_H.SeriesName = GetStrings(CInt(93 + gintLanguage)) & "_14"
                Channel_14_H.BindComponent(SeriesComponent.ValueY, myOleDBDP, "Canal_14")

                Channel_15_H.SeriesName = GetStrings(CInt(93 + gintLanguage)) & "_15"
                Channel_15_H.BindComponent(SeriesComponent.ValueY, myOleDBDP, "Canal_15")

                Channel_16_H.SeriesName = GetStrings(CInt(93 + gintLanguage)) & "_16"
                Channel_16_H.BindComponent(SeriesComponent.ValueY, myOleDBDP, "Canal_16")
                Channel_16_H.BindComponent(SeriesComponent.LabelX, myOleDBDP, "Date_time")

                With VbChartWin1.Chart

                    .RemoveAllSeries()

                    ' As in the 10-channel case, the final LabelSeries is Channel_16_H, the series
                    ' that carries the Date_time labels.
                    Channel_1_Index_H = .AddSeries(Channel_1_H) : .Grid.AxisX.LabelSeries = Channel_1_H
                    Channel_2_Index_H = .AddSeries(Channel_2_H) : .Grid.AxisX.LabelSeries = Channel_2_H
                    Channel_3_Index_H = .AddSeries(Channel_3_H) : .Grid.AxisX.LabelSeries = Channel_3_H
                    Channel_4_Index_H = .AddSeries(Channel_4_H) : .Grid.AxisX.LabelSeries = Channel_4_H
                    Channel_5_Index_H = .AddSeries(Channel_5_H) : .Grid.AxisX.LabelSeries = Channel_5_H
                    Channel_6_Index_H = .AddSeries(Channel_6_H) : .Grid.AxisX.LabelSeries = Channel_6_H
                    Channel_7_Index_H = .AddSeries(Channel_7_H) : .Grid.AxisX.LabelSeries = Channel_7_H
                    Channel_8_Index_H = .AddSeries(Channel_8_H) : .Grid.AxisX.LabelSeries = Channel_8_H
                    Channel_9_Index_H = .AddSeries(Channel_9_H) : .Grid.AxisX.LabelSeries = Channel_9_H
                    Channel_10_Index_H = .AddSeries(Channel_10_H) : .Grid.AxisX.LabelSeries = Channel_10_H
                    Channel_11_Index_H = .AddSeries(Channel_11_H) : .Grid.AxisX.LabelSeries = Channel_11_H
                    Channel_12_Index_H = .AddSeries(Channel_12_H) : .Grid.AxisX.LabelSeries = Channel_12_H
                    Channel_13_Index_H = .AddSeries(Channel_13_H) : .Grid.AxisX.LabelSeries = Channel_13_H
                    Channel_14_Index_H = .AddSeries(Channel_14_H) : .Grid.AxisX.LabelSeries = Channel_14_H
                    Channel_15_Index_H = .AddSeries(Channel_15_H) : .Grid.AxisX.LabelSeries = Channel_15_H
                    Channel_16_Index_H = .AddSeries(Channel_16_H) : .Grid.AxisX.LabelSeries = Channel_16_H

                    'Definindo a cor da valor do pixel
                    For lintQtdColunas = 0 To 15
                        ' The drawings are addressed by position 0 through 15 rather than by the
                        ' stored Channel_n_Index_H values. This sets white value labels and a
                        ' marker line thickness of 1 on sixteen series.
                        .GetSeriesDrawing(lintQtdColunas).MarkerLabelProperties.Color = System.Drawing.Color.White
                        .GetSeriesDrawing(lintQtdColunas).MarkerLine.Thickness = 1
                    Next lintQtdColunas

                    '-------------------------------------------------
                    If gstrucChart.VerValor = True Then
                        ReadData = True
                    Else
                        ReadData = False
                    End If
                    .GetSeriesDrawing(Channel_1_Index_H).MarkerLabelsOn = ReadData
                    .GetSeriesDrawing(Channel_2_Index_H).MarkerLabelsOn = ReadData
                    .GetSeriesDrawing(Channel_3_Index_H).MarkerLabelsOn = ReadData
                    .GetSeriesDrawing(Channel_4_Index_H).MarkerLabelsOn = ReadData
                    .GetSeriesDrawing(Channel_5_Index_H).MarkerLabelsOn = ReadData
                    .GetSeriesDrawing(Channel_6_Index_H).MarkerLabelsOn = ReadData
                    .GetSeriesDrawing(Channel_7_Index_H).MarkerLabelsOn = ReadData
                    .GetSeriesDrawing(Channel_8_Index_H).MarkerLabelsOn = ReadData
                    .GetSeriesDrawing(Channel_9_Index_H).MarkerLabelsOn = ReadData
                    .GetSeriesDrawing(Channel_10_Index_H).MarkerLabelsOn = ReadData
                    .GetSeriesDrawing(Channel_11_Index_H).MarkerLabelsOn = ReadData
                    .GetSeriesDrawing(Channel_12_Index_H).MarkerLabelsOn = ReadData
                    .GetSeriesDrawing(Channel_13_Index_H).MarkerLabelsOn = ReadData
                    .GetSeriesDrawing(Channel_14_Index_H).MarkerLabelsOn = ReadData
                    .GetSeriesDrawing(Channel_15_Index_H).MarkerLabelsOn = ReadData
                    .GetSeriesDrawing(Channel_16_Index_H).MarkerLabelsOn = ReadData

                    .GetSeriesDrawing(Channel_11_Index_H).MarkerLine.Thickness = 1
                    .GetSeriesDrawing(Channel_12_Index_H).MarkerLine.Thickness = 1
                    .GetSeriesDrawing(Channel_13_Index_H).MarkerLine.Thickness = 1
                    .GetSeriesDrawing(Channel_14_Index_H).MarkerLine.Thickness = 1
                    .GetSeriesDrawing(Channel_15_Index_H).MarkerLine.Thickness = 1
                    .GetSeriesDrawing(Channel_16_Index_H).MarkerLine.Thickness = 1

                    If gstrucChart.VerMarcador = True Then
                        ReadData = True
                    Else
                        ReadData = False
                    End If
                    .GetSeriesDrawing(Channel_1_Index_H).SymbolsOn = ReadData
                    .GetSeriesDrawing(Channel_2_Index_H).SymbolsOn = ReadData
                    .GetSeriesDrawing(Channel_3_Index_H).SymbolsOn = ReadData
                    .GetSeriesDrawing(Channel_4_Index_H).SymbolsOn = ReadData
                    .GetSeriesDrawing(Channel_5_Index_H).SymbolsOn = ReadData
                    .GetSeriesDrawing(Channel_6_Index_H).SymbolsOn = ReadData
                    .GetSeriesDrawing(Channel_7_Index_H).SymbolsOn = ReadData
                    .GetSeriesDrawing(Channel_8_Index_H).SymbolsOn = ReadData
                    .GetSeriesDrawing(Channel_9_Index_H).SymbolsOn = ReadData
                    .GetSeriesDrawing(Channel_10_Index_H).SymbolsOn = ReadData
                    .GetSeriesDrawing(Channel_11_Index_H).SymbolsOn = ReadData
                    .GetSeriesDrawing(Channel_12_Index_H).SymbolsOn = ReadData
                    .GetSeriesDrawing(Channel_13_Index_H).SymbolsOn = ReadData
                    .GetSeriesDrawing(Channel_14_Index_H).SymbolsOn = ReadData
                    .GetSeriesDrawing(Channel_15_Index_H).SymbolsOn = ReadData
                    .GetSeriesDrawing(Channel_16_Index_H).SymbolsOn = ReadData
                End With
        End Select

        With VbChartWin1.Chart

            'Definindo a escala e o posicionamento do eixo X
            .Grid.AxisX.AxisMode = AxisMode.ManualAxis
            ' The X axis is manual and linear, and it is drawn at the far position.
            .Grid.AxisX.AxisScale = AxisScaleType.Linear
            .Grid.AxisX.AxisPosition = AxisPositionType.FarPosition

            'Definindo a escala dos valores do eixo Y
            If gstrucChart.TipoEscala = EnumTypeScale.ESCALA_USER Then

                'Definindo a escala dos eixos Y
                .Grid.AxisY.AxisScale = AxisScaleType.Linear

                'Definindo o valor máximo da escala Y
                .Grid.AxisY.MaxAxisValueUser = CDbl(gstrucChart.EsUsVMaxY)

                'Definindo o valor mínimo da escala Y
                .Grid.AxisY.MinAxisValueUser = CDbl(gstrucChart.EsUsVMinY)

                'Definindo o número de divisões presentes na escala Y
                .Grid.AxisY.MajorTickCount = CInt(gstrucChart.EsUsDivY)

                'Seta se o Grid X será visualizado
                .Grid.AxisX.GridLinesOn = gstrucChart.VerGridX

                'Seta se o Grid Y será visualizado
                .Grid.AxisY.GridLinesOn = gstrucChart.VerGridY

            Else 'Define para ESCALA AUTO

                'Definindo a escala dos eixos Y
                .Grid.AxisY.AxisScale = AxisScaleType.Logarithmic

                'Definindo o número de divisões presentes na escala Y
                .Grid.AxisY.MajorTickCount = 5

                'Obtem o valor máximo do eixo-Y
                gstrucChart.EsUsVMaxY = CDec(.Grid.AxisY.GetActiveMaxValue)

                'Obtem o valor mínimo do eixo-Y
                gstrucChart.EsUsVMinY = CDec(.Grid.AxisY.GetActiveMinValue)

                'Obtem o número de divisões presente na escala Y
                gstrucChart.EsUsDivY = CDec(.Grid.AxisY.MajorTickCount)

                'Seta se o Grid X será visualizado
                gstrucChart.VerGridX = .Grid.AxisX.GridLinesOn

                'Seta se o Grid Y será visualizado
                gstrucChart.VerGridY = .Grid.AxisY.GridLinesOn

            End If

            'Definindo a cor de fundo do gráfico
            .Grid.AxisBackground.Color = gstrucChart.CorFundo

            'Defindo o número de valores no eixo X e suas devidas legendas
            .Grid.AxisX.MajorTickCount = 8
            ' The wide bottom margin leaves space for the X labels, which are rotated 270 degrees
            ' below.
            .Grid.MarginAxisBottom = 130

            'Definindo o angulo da legenda da escala X
            .Grid.AxisX.LabelProperties.RotateAngle = 270

            .Grid.MarginAxisLeft = 70

            'deixa o grid x transparente
            .Grid.AxisX.GridLineProperties.Transparency = 50

            ' In automatic scale the Y grid lines are shown; in user scale VerGridY decides.
            If gstrucChart.TipoEscala <> EnumTypeScale.ESCALA_USER Then .Grid.AxisY.GridLinesOn = True

            'deixa o grid y transparente
            .Grid.AxisY.GridLineProperties.Transparency = 50

            '----------------------------------------------------
            ' Muda o Background and o Borders da Legend
            '----------------------------------------------------
            With .Legend
                ' The legend gets no border and a fully transparent background.
                .Border.BorderType = GraphicsServer.GSNet.Charting.BorderType.NoBorder
                .Background.Color = System.Drawing.Color.Transparent
                .Background.Transparency = 100
            End With
            ' The layout is recalculated so the axis, margin and legend changes take effect before
            ' the Y range is read back.
            .RecalcLayout()
            '----------------------------------------------------

        End With

        ' The column count is mapped again for the value boxes, with the same mapping as at the
        ' top.
        Select Case lintIdEquipamento
            Case EnumIDandNomeEqui.HCS10, EnumIDandNomeEqui.HMI10
                lintQtdCampos = 10
            Case EnumIDandNomeEqui.HCS16, EnumIDandNomeEqui.HMI16
                lintQtdCampos = 16
        End Select

        ' This selects the single row at the scroll position itself, not the whole window.
        lstrSQL = "SELECT * FROM [" & lstrNomeEquipamento & "_Grafico]" & " WHERE Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " AND Index = " & pintNewValue & " ;"

        For lintQtdColunas = 1 To lintQtdCampos
            ' The boxes are emptied first, so a missing row or a null column leaves the box blank
            ' instead of showing an older value.
            fArrayOfTextBox(lintQtdColunas).Text = String.Empty
        Next lintQtdColunas

        'Seleciona registros dentro da faixa estabelecida
        lrsHist = ldbHist.OpenRecordset(lstrSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot)

        ' Without a matching row the text boxes stay empty.
        If Not lrsHist.EOF Then
            For lintQtdColunas = 1 To lintQtdCampos
                If Not (IsDBNull(lrsHist.Fields("Canal_" & lintQtdColunas).Value)) Then
                    fArrayOfTextBox(lintQtdColunas).Text = CStr(lrsHist.Fields("Canal_" & lintQtdColunas).Value)
                End If
            Next lintQtdColunas
        End If

        lrsHist.Close()
        ' The DAO database is closed here. The chart keeps its own OLE DB connection until the
        ' end.
        ldbHist.Close()

        'Obtem o valor máximo do eixo-Y
        gstrucChart.EsUsVMaxY = CDec(VbChartWin1.Chart.Grid.AxisY.GetActiveMaxValue)

        'Obtem o valor mínimo do eixo-Y
        gstrucChart.EsUsVMinY = CDec(VbChartWin1.Chart.Grid.AxisY.GetActiveMinValue)

        'Obtem o número de divisões presente na escala Y
        gstrucChart.EsUsDivY = CDec(VbChartWin1.Chart.Grid.AxisY.MajorTickCount)

        'Seta se o Grid X será visualizado
        gstrucChart.VerGridX = VbChartWin1.Chart.Grid.AxisX.GridLinesOn

        'Seta se o Grid Y será visualizado
        gstrucChart.VerGridY = VbChartWin1.Chart.Grid.AxisY.GridLinesOn

        ' These values are copied after all settings are in place, so gstrucChart holds the scale
        ' the chart actually uses. In user scale the chart's active range may still differ from
        ' the values the user entered.
        VbChartWin1.Chart.RecalcLayout()

        lintMaxValues = Channel_1_H.DataPointCount(SeriesComponent.ValueY)
        Dim TimerTrocaGrafico2 As Double = Timer
        ' VB's Timer returns seconds since midnight. The difference is the time this method took,
        ' and it goes to the debug output only.
        System.Diagnostics.Debug.Print(CStr(TimerTrocaGrafico2 - TimerTrocaGrafico))

        ' On a normal run the provider connection is closed only after the chart has been
        ' configured and measured.
        myOleDBDP.CloseConnection()
        Exit Sub
ErrorHandler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        ' GoTo -1 clears the active error so that On Error Resume Next can take effect. Without
        ' it, a failure while closing would not be skipped.
        On Error GoTo -1
        On Error Resume Next
        ' The recordset, database and provider are closed with errors ignored, because the failure
        ' may have happened before some of them were opened or after they were closed.
        lrsHist.Close()
        ldbHist.Close()
        myOleDBDP.CloseConnection()
    End Sub

End Class
