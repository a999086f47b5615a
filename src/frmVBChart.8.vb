' Moves the trend chart's visible window to a new scroll position, reloading historic records from
' a Jet database file whose path is held in gstructDadosTrend. A DAO query on the chosen sequence
' gives the first and last Index, which set the scroll bar range and cap the window size. A window
' of indices around pintNewValue is then computed and handed to the dp data provider, and the 10
' or 16 channel series, plus an ambient temperature series for some equipment codes, are rebound
' to that window. The axes are styled, and the row at pintNewValue fills the value text boxes.
' Per-channel tooltip texts are built from the same window, and axis state is copied back into
' gstrucChart. fblnScrollProcessing stays True while this runs and is reset on every exit after it
' is set, including the error handler.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Threading
Imports Nevron.System.Transformation
Imports Nevron.Chart.WinForm
Imports System.Math
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports Microsoft.VisualBasic.Compatibility.VB6.Support
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Data
Imports System.Drawing.Printing
Imports System.Collections.Specialized
Imports DevExpress.XtraEditors
Imports System.Runtime.Serialization.Formatters.Binary
Imports GraphicsServer.GSNet
Imports GraphicsServer.GSNet.Charting
Imports GraphicsServer.GSNet.SeriesData

Partial Public Class frmVBChart
    Inherits System.Windows.Forms.Form

#Region "Ponto Novo"


    ''' <summary>
    ''' Recomputes the window, rebinds the series and redraws; pintNewValue is an Index value of the
    ''' current sequence and becomes the centre of the window where the range allows.
    ''' </summary>
    Public Sub Sub_UpdateScrollBarGrafico(ByVal pintNewValue As Integer, Optional ByVal pstrPathFile As String = "")
        Dim i As Integer = 0
        Dim lstartP As Integer = 0
        Dim lendP As Integer = 0
        Dim rs As DAO.Recordset
        Dim iHScrollMin As Integer = 0
        Dim iHScrollMax As Integer = 0
        Dim iloop As Integer = 0

        Dim intEquip As Integer = 0
        Dim strNomeEquip As String = ""
        Dim stringRec As String = ""

        ' Both path checks run before anything is opened or the busy flag is set, so these early
        ' exits leave fblnScrollProcessing untouched.
        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
            Exit Sub
        End If
        If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
            Exit Sub
        End If

        ' Set before any resource is opened; each later Exit Sub, the normal end and ErrHandler
        ' all put it back to False.
        fblnScrollProcessing = True

        Dim mydbcon As OleDbConnection = New OleDbConnection()
        Dim mydbcmd As OleDbCommand = New OleDbCommand()
        Dim myadap As OleDbDataAdapter = New OleDbDataAdapter()

        ' From here any runtime error jumps to ErrHandler, which shows the message and closes what
        ' it can.
        On Error GoTo ErrHandler

        If gstructDadosTrend.strPathFileHistoricoTrend Is Nothing Then
            fblnScrollProcessing = False
            Exit Sub
        End If

        ' The same database file is used three ways: this OleDb connection for the text boxes and
        ' tooltips, DAO for the Index range, and dp for the chart series.
        mydbcon.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
        mydbcmd.Connection = mydbcon
        mydbcon.Open()

        ' A window size of zero or less would leave nothing to plot, so the method returns after
        ' closing the connection.
        If gstrucChart.PontosJanela <= 0 Then
            fblnScrollProcessing = False
            mydbcon.Close()
            Exit Sub
        End If

        ' When bit 4 of gintOnLineStatus is clear, the window size is taken from the chart
        ' settings; when it is set, fintQtdPontos keeps whatever value it already had.
        If (gintOnLineStatus And 4) <> 4 Then
            fintQtdPontos = gstrucChart.PontosJanela
        End If

        ' intEquip selects the channel layout and strNomeEquip prefixes the table name
        ' "<name>_Grafico"; codes 1 and 6 have 10 channels, 2 and 5 have 16, and any other code
        ' leaves qtd_canais at 0 and binds no series.
        Call Sub_GetIDandNomeEqui(intEquip, strNomeEquip)
        Dim qtd_canais = 0
        Select Case intEquip
            Case 1, 6
                qtd_canais = 10

            Case 2, 5
                qtd_canais = 16
        End Select
        ' DateAndTime.Timer is seconds since midnight; the difference with end_time is printed to
        ' debug output at the end.
        Dim start_time = DateAndTime.Timer
        Dim mydb As DAO.Database = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)


        ' Ordered by Index so that MoveFirst and MoveLast give the smallest and largest Index of
        ' this sequence, which become the scroll bar limits.
        stringRec = "SELECT * FROM [" & strNomeEquip & "_Grafico]" & " Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " ORDER BY Index, Index " & "ASC ;"
        rs = mydb.OpenRecordset(stringRec, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' An empty sequence closes the recordset, the DAO database and the OleDb connection and
        ' returns without changing the chart.
        If Not rs.EOF = True Then
            rs.MoveFirst()
            iHScrollMin = rs.Fields("Index").Value   'minimo
            rs.MoveLast()
            iHScrollMax = rs.Fields("Index").Value
            'maximo
            HScrollBar1.Minimum = iHScrollMin
            HScrollBar1.Maximum = iHScrollMax
            ' The largest Index is kept as the sequence size and is tested for zero below.
            gstructDadosTrend.sintSizeSequencia = iHScrollMax
        Else
            rs.Close()
            mydb.Close()
            mydbcon.Close()
            fblnScrollProcessing = False
            Exit Sub    'no reg found
        End If


        rs.Close()
        mydb.Close()

        ' A largest Index of 0 leaves nothing to scroll through, so the method stops here.
        If gstructDadosTrend.sintSizeSequencia = 0 Then
            fblnScrollProcessing = False
            mydbcon.Close()
            Exit Sub
        End If

        If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
            fblnScrollProcessing = False
            mydbcon.Close()
            Exit Sub
        End If

        ' The window can't be wider than the sequence, e.g. a largest Index of 50 with a 100-point
        ' window gives 50 points; the reduced size is saved in PontosJanela only when bit 4 of
        ' gintOnLineStatus is clear.
        If iHScrollMax < fintQtdPontos Then
            fintQtdPontos = iHScrollMax
            If (gintOnLineStatus And 4) <> 4 Then
                gstrucChart.PontosJanela = CInt(fintQtdPontos.ToString)
            End If
        End If

        ' Half the window size; the / gives a Double that is rounded when stored into the Integer,
        ' e.g. 100 points gives 50.
        i = fintQtdPontos / 2

        lstartP = pintNewValue - i - 1
        If lstartP < 0 Then lstartP = 0

        ' The end sits half a window past the new position, capped at the scroll bar maximum (the
        ' largest Index).
        lendP = pintNewValue + i

        If lendP > HScrollBar1.Maximum Then
            lendP = HScrollBar1.Maximum
        End If

        ' The start is re-derived from the end so the window keeps its full width near the top of
        ' the range. With 100 points and max 1000: position 200 gives 150..250, and position 990
        ' gives end 1000, start 900. Position 10 gives end 60 and start -40, clamped to 0, a
        ' narrower window.
        lstartP = lendP - fintQtdPontos
        If lstartP < 0 Then lstartP = 0
        'Change query
        dp.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend


        ' The chart's data provider reads only the rows with Index from lstartP to lendP
        ' inclusive, in Index order; every series below binds its Y values to columns of this
        ' result.
        dp.SelectString = "Select * From [" & strNomeEquip & "_Grafico]" & " Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " AND [Index] >= " & lstartP & " AND [Index] <= " & lendP & " ORDER BY Index ASC ;"

        ' The provider's connection is opened before the series are bound to it and is closed
        ' after the text boxes are filled.
        dp.OpenConnection()


        ' Stored window bounds, the same values used in the dp and tooltip queries.
        gstrucChart.PlotPontoInicial = lstartP
        gstrucChart.PlotPontoFinal = lendP

        Dim bShowMarkerAndValue As Boolean = False
        Call sub_SelectTipoGrafico()

        ' Each series name is the localized text GetStrings(93 + gintLanguage) followed by "_" and
        ' the channel number, and its Y values come from column Canal_n.
        Select Case intEquip
            Case 1, 6
                Channel_1_H.SeriesName = GetStrings(93 + gintLanguage) & "_1"
                Channel_1_H.BindComponent(SeriesComponent.Y, dp, "Canal_1")
                Channel_2_H.SeriesName = GetStrings(93 + gintLanguage) & "_2"
                Channel_2_H.BindComponent(SeriesComponent.Y, dp, "Canal_2")
                Channel_3_H.SeriesName = GetStrings(93 + gintLanguage) & "_3"
                Channel_3_H.BindComponent(SeriesComponent.Y, dp, "Canal_3")
                Channel_4_H.SeriesName = GetStrings(93 + gintLanguage) & "_4"
                Channel_4_H.BindComponent(SeriesComponent.Y, dp, "Canal_4")
                Channel_5_H.SeriesName = GetStrings(93 + gintLanguage) & "_5"
                Channel_5_H.BindComponent(SeriesComponent.Y, dp, "Canal_5")
                Channel_6_H.SeriesName = GetStrings(93 + gintLanguage) & "_6"
                Channel_6_H.BindComponent(SeriesComponent.Y, dp, "Canal_6")
                Channel_7_H.SeriesName = GetStrings(93 + gintLanguage) & "_7"
                Channel_7_H.BindComponent(SeriesComponent.Y, dp, "Canal_7")
                Channel_8_H.SeriesName = GetStrings(93 + gintLanguage) & "_8"
                Channel_8_H.BindComponent(SeriesComponent.Y, dp, "Canal_8")
                Channel_9_H.SeriesName = GetStrings(93 + gintLanguage) & "_9"
                Channel_9_H.BindComponent(SeriesComponent.Y, dp, "Canal_9")
                Channel_10_H.SeriesName = GetStrings(93 + gintLanguage) & "_10"
                Channel_10_H.BindComponent(SeriesComponent.Y, dp, "Canal_10")
                ' Only channel 10 gets the Date_time column as its Label component, so it is the
                ' series whose labels can appear on the X axis.
                Channel_10_H.BindComponent(SeriesComponent.Label, dp, "Date_time")
                With VbChartWin1.Chart
                    ' All series are removed before re-adding, so repeated scrolling doesn't stack
                    ' copies. LabelSeries is reassigned after each AddSeries, and the last
                    ' assignment, Channel_10_H, is the one left in effect.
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

                    ' The stored indices returned by AddSeries address each series' drawing
                    ' settings.
                    .GetSeriesDrawing(Channel_1_Index_H).MarkerLabelProperties.Color = Color.White
                    .GetSeriesDrawing(Channel_2_Index_H).MarkerLabelProperties.Color = Color.White
                    .GetSeriesDrawing(Channel_3_Index_H).MarkerLabelProperties.Color = Color.White
                    .GetSeriesDrawing(Channel_4_Index_H).MarkerLabelProperties.Color = Color.White
                    .GetSeriesDrawing(Channel_5_Index_H).MarkerLabelProperties.Color = Color.White
                    .GetSeriesDrawing(Channel_6_Index_H).MarkerLabelProperties.Color = Color.White
                    .GetSeriesDrawing(Channel_7_Index_H).MarkerLabelProperties.Color = Color.White
                    .GetSeriesDrawing(Channel_8_Index_H).MarkerLabelProperties.Color = Color.White
                    .GetSeriesDrawing(Channel_9_Index_H).MarkerLabelProperties.Color = Color.White
                    .GetSeriesDrawing(Channel_10_Index_H).MarkerLabelProperties.Color = Color.White

                    ' VerValor turns the value labels on each point on or off for all ten series.
                    If gstrucChart.VerValor = True Then
                        bShowMarkerAndValue = True
                    Else
                        bShowMarkerAndValue = False
                    End If

                    .GetSeriesDrawing(Channel_1_Index_H).MarkerLabelsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_2_Index_H).MarkerLabelsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_3_Index_H).MarkerLabelsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_4_Index_H).MarkerLabelsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_5_Index_H).MarkerLabelsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_6_Index_H).MarkerLabelsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_7_Index_H).MarkerLabelsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_8_Index_H).MarkerLabelsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_9_Index_H).MarkerLabelsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_10_Index_H).MarkerLabelsOn = bShowMarkerAndValue

                    ' VerMarcador turns the point symbols on or off for all ten series.
                    If gstrucChart.VerMarcador = True Then
                        bShowMarkerAndValue = True
                    Else
                        bShowMarkerAndValue = False
                    End If

                    .GetSeriesDrawing(Channel_1_Index_H).SymbolsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_2_Index_H).SymbolsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_3_Index_H).SymbolsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_4_Index_H).SymbolsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_5_Index_H).SymbolsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_6_Index_H).SymbolsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_7_Index_H).SymbolsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_8_Index_H).SymbolsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_9_Index_H).SymbolsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_10_Index_H).SymbolsOn = bShowMarkerAndValue
                End With

            ' Sixteen-channel layout; the bindings follow the same pattern as the ten-channel
            ' case.
            Case 2, 5
                Channel_1_H.SeriesName = GetStrings(93 + gintLanguage) & "_1"
                Channel_1_H.BindComponent(SeriesComponent.Y, dp, "Canal_1")
                Channel_2_H.SeriesName = GetStrings(93 + gintLanguage) & "_2"
                Channel_2_H.BindComponent(SeriesComponent.Y, dp, "Canal_2")
                Channel_3_H.SeriesName = GetStrings(93 + gintLanguage) & "_3"
                Channel_3_H.BindComponent(SeriesComponent.Y, dp, "Canal_3")
                Channel_4_H.SeriesName = GetStrings(93 + gintLanguage) & "_4"
                Channel_4_H.BindComponent(SeriesComponent.Y, dp, "Canal_4")
                Channel_5_H.SeriesName = GetStrings(93 + gintLanguage) & "_5"
                Channel_5_H.BindComponent(SeriesComponent.Y, dp, "Canal_5")
                Channel_6_H.SeriesName = GetStrings(93 + gintLanguage) & "_6"
                Channel_6_H.BindComponent(SeriesComponent.Y, dp, "Canal_6")
                Channel_7_H.SeriesName = GetStrings(93 + gintLanguage) & "_7"
                Channel_7_H.BindComponent(SeriesComponent.Y, dp, "Canal_7")
                Channel_8_H.SeriesName = GetStrings(93 + gintLanguage) & "_8"
                Channel_8_H.BindComponent(SeriesComponent.Y, dp, "Canal_8")
                Channel_9_H.SeriesName = GetStrings(93 + gintLanguage) & "_9"
                Channel_9_H.BindComponent(SeriesComponent.Y, dp, "Canal_9")
                Channel_10_H.SeriesName = GetStrings(93 + gintLanguage) & "_10"
                Channel_10_H.BindComponent(SeriesComponent.Y, dp, "Canal_10")
                Channel_11_H.SeriesName = GetStrings(93 + gintLanguage) & "_11"
                Channel_11_H.BindComponent(SeriesComponent.Y, dp, "Canal_11")
                Channel_12_H.SeriesName = GetStrings(93 + gintLanguage) & "_12"
                Channel_12_H.BindComponent(SeriesComponent.Y, dp, "Canal_12")
                Channel_13_H.SeriesName = GetStrings(93 + gintLanguage) & "_13"
                Channel_13_H.BindComponent(SeriesComponent.Y, dp, "Canal_13")
                Channel_14_H.SeriesName = GetStrings(93 + gintLanguage) & "_14"
                Channel_14_H.BindComponent(SeriesComponent.Y, dp, "Canal_14")
                Channel_15_H.SeriesName = GetStrings(93 + gintLanguage) & "_15"
                Channel_15_H.BindComponent(SeriesComponent.Y, dp, "Canal_15")
                Channel_16_H.SeriesName = GetStrings(93 + gintLanguage) & "_16"
                Channel_16_H.BindComponent(SeriesComponent.Y, dp, "Canal_16")

                ' For code 2 (and 26) an extra series plots column TempAmbiente and carries the
                ' Date_time labels; otherwise channel 16 carries them.
                If intEquip = 2 Or intEquip = 26 Then
                    Temp_Amb_H.SeriesName = "Temp_Amb"
                    Temp_Amb_H.BindComponent(SeriesComponent.Y, dp, "TempAmbiente")
                    Temp_Amb_H.BindComponent(SeriesComponent.Label, dp, "Date_time")
                Else
                    Channel_16_H.BindComponent(SeriesComponent.Label, dp, "Date_time")
                End If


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

                    ' The ambient series is added last, so when present it is the final
                    ' LabelSeries, matching the series bound to Date_time.
                    If intEquip = 2 Or intEquip = 26 Then
                        TempAmb_Index_H = .AddSeries(Temp_Amb_H)
                        .Grid.AxisX.LabelSeries = Temp_Amb_H
                    End If

                    ' Drawing positions 0 to 15 are styled directly rather than through the stored
                    ' indices; the ambient series gets the same white labels and line thickness
                    ' separately below.
                    For iloop = 0 To 15
                        .GetSeriesDrawing(iloop).MarkerLabelProperties.Color = Color.White
                        .GetSeriesDrawing(iloop).MarkerLine.Thickness = 1
                    Next

                    If gstrucChart.VerValor = True Then
                        bShowMarkerAndValue = True
                    Else
                        bShowMarkerAndValue = False
                    End If

                    .GetSeriesDrawing(Channel_1_Index_H).MarkerLabelsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_2_Index_H).MarkerLabelsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_3_Index_H).MarkerLabelsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_4_Index_H).MarkerLabelsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_5_Index_H).MarkerLabelsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_6_Index_H).MarkerLabelsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_7_Index_H).MarkerLabelsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_8_Index_H).MarkerLabelsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_9_Index_H).MarkerLabelsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_10_Index_H).MarkerLabelsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_11_Index_H).MarkerLabelsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_12_Index_H).MarkerLabelsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_13_Index_H).MarkerLabelsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_14_Index_H).MarkerLabelsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_15_Index_H).MarkerLabelsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_16_Index_H).MarkerLabelsOn = bShowMarkerAndValue

                    ' The ambient series follows the same value-label switch as the channels.
                    If intEquip = 2 Or intEquip = 26 Then
                        .GetSeriesDrawing(TempAmb_Index_H).MarkerLabelsOn = bShowMarkerAndValue
                        .GetSeriesDrawing(TempAmb_Index_H).MarkerLabelProperties.Color = Color.White
                        .GetSeriesDrawing(TempAmb_Index_H).MarkerLine.Thickness = 1
                    End If

                    If gstrucChart.VerMarcador = True Then
                        bShowMarkerAndValue = True
                    Else
                        bShowMarkerAndValue = False
                    End If
                    .GetSeriesDrawing(Channel_1_Index_H).SymbolsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_2_Index_H).SymbolsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_3_Index_H).SymbolsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_4_Index_H).SymbolsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_5_Index_H).SymbolsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_6_Index_H).SymbolsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_7_Index_H).SymbolsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_8_Index_H).SymbolsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_9_Index_H).SymbolsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_10_Index_H).SymbolsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_11_Index_H).SymbolsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_12_Index_H).SymbolsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_13_Index_H).SymbolsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_14_Index_H).SymbolsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_15_Index_H).SymbolsOn = bShowMarkerAndValue
                    .GetSeriesDrawing(Channel_16_Index_H).SymbolsOn = bShowMarkerAndValue

                    If intEquip = 2 Or intEquip = 26 Then
                        .GetSeriesDrawing(TempAmb_Index_H).SymbolsOn = bShowMarkerAndValue
                    End If

                End With
        End Select

        ' X positions follow the series point order, on a fixed manual scale with 8 major ticks
        ' unless raised below.
        With VbChartWin1.Chart
            .Grid.AxisX.AxisMode = AxisMode.Series
            CType(.Grid.AxisX, AxisLinear).AxisScale = AxisScaleType.ManualFixed
            CType(.Grid.AxisX, Axis2DLinear).AxisPosition = AxisPositionType.Edge
            CType(.Grid.AxisX, AxisLinear).MajorTickCount = 8

            ' TipoEscala 1 applies the user's Y limits, tick count and grid settings from
            ' gstrucChart. Any other value lets the chart pick the Y scale and copies the chart's
            ' values back into gstrucChart.
            If gstrucChart.TipoEscala = 1 Then
                CType(.Grid.AxisY, AxisLinear).AxisScale = AxisScaleType.ManualFixed
                CType(.Grid.AxisY, AxisLinear).MaxAxisValueUser = gstrucChart.EsUsVMaxY
                CType(.Grid.AxisY, AxisLinear).MinAxisValueUser = gstrucChart.EsUsVMinY
                CType(.Grid.AxisY, AxisLinear).MajorTickCount = gstrucChart.EsUsDivY
                .Grid.AxisX.GridLinesOn = gstrucChart.VerGridX
                .Grid.AxisY.GridLinesOn = gstrucChart.VerGridY

                ' Windows of more than 20 points get 20 X ticks, but only under the user scale.
                If gstrucChart.PontosJanela > 20 Then
                    CType(.Grid.AxisX, AxisLinear).MajorTickCount = 20
                End If
            Else
                CType(.Grid.AxisY, AxisLinear).AxisScale = AxisScaleType.AutomaticFixed
                CType(.Grid.AxisY, AxisLinear).MajorTickCount = 5
                ' These reads happen before RecalcLayout; the same fields are read again after
                ' layout near the end, and those later values overwrite these.
                gstrucChart.EsUsVMaxY = CType(.Grid.AxisY, AxisLinear).GetActiveMaxValue
                gstrucChart.EsUsVMinY = CType(.Grid.AxisY, AxisLinear).GetActiveMinValue
                gstrucChart.EsUsDivY = CType(.Grid.AxisY, AxisLinear).MajorTickCount
                gstrucChart.VerGridX = .Grid.AxisX.GridLinesOn
                gstrucChart.VerGridY = .Grid.AxisY.GridLinesOn
            End If

            .Grid.AxisBackground.Color = gstrucChart.CorFundo
            .Grid.AxisY.LabelFormatMask = "#0.##"

            ' The large bottom margin and 270-degree rotation leave room for the vertical X labels
            ' taken from Date_time.
            .Grid.MarginAxisBottom = 130
            CType(.Grid.AxisX, Axis2DLinear).LabelProperties.RotateAngle = 270

            .Grid.MarginAxisLeft = 70

            .Grid.AxisX.GridLineProperties.Transparency = 50
            ' Under the automatic scale, Y grid lines are always shown, whatever was copied from
            ' the axis earlier.
            If gstrucChart.TipoEscala <> 1 Then .Grid.AxisY.GridLinesOn = True
            .Grid.AxisY.GridLineProperties.Transparency = 50
        End With

        ' The legend is drawn with no border and a fully transparent background.
        With VbChartWin1.Chart.Legend
            .Border.BorderType = BorderType.None
            .Background.Color = Color.Transparent
            .Background.Transparency = 100
        End With

        ' Layout is recalculated with the new series and axes before the form is repainted.
        VbChartWin1.Chart.RecalcLayout()
        Me.Refresh()

        Dim dt As New DataTable
        Select Case intEquip
            Case 1, 6
                qtd_canais = 10

            Case 2, 5
                qtd_canais = 16
        End Select
        ' Reads only the row at the new position, whose values are shown in the per-channel text
        ' boxes and the ambient temperature box.
        mydbcmd.CommandText = "SELECT * FROM [" & strNomeEquip & "_Grafico]" & " WHERE Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " AND Index = " & pintNewValue & " ;"
        myadap.SelectCommand = mydbcmd
        myadap.Fill(dt)

        ' fArrayOfTextBox is used from index 1 up to the channel count; every box is cleared first
        ' so a NULL column leaves its box empty rather than showing the previous position's value.
        For iloop = 1 To qtd_canais
            fArrayOfTextBox(iloop).Text = String.Empty
        Next

        txtTempAmb.Text = ""

        For Each datarow As DataRow In dt.Rows
            For iloop = 1 To qtd_canais
                Dim strColumnName As String = "Canal_" & CStr(iloop)
                If Not IsDBNull(datarow.Item(strColumnName)) Then
                    fArrayOfTextBox(iloop).Text = datarow.Item(strColumnName)
                End If
            Next
            ' TempAmbiente is read for every equipment type here, so the result must have that
            ' column even when no ambient series is plotted.
            If Not IsDBNull(datarow.Item("TempAmbiente")) Then
                txtTempAmb.Text = datarow.Item("TempAmbiente")
            End If
        Next

        mydbcmd.Dispose()
        myadap.Dispose()
        dt.Dispose()

        ' The chart's provider connection is released once the series are bound and drawn.
        dp.CloseConnection()

        ' Populate the tooltips for each channel
        Dim mydbcmd_grafico As OleDbCommand = New OleDbCommand()
        ' An array with upper bound 16 gives 17 collections: indices 0..15 for channels 1..16 and
        ' index 16 for ambient temperature.
        toolTips = New StringCollection(16) {}
        For iloop = 0 To UBound(toolTips)
            toolTips(iloop) = New StringCollection()
        Next
        Dim strCommand As String
        ' Same window and order as the dp query, read through the OleDb connection that is still
        ' open from the start of the method.
        strCommand = "Select * From [" & strNomeEquip & "_Grafico]" & " Where Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " AND [Index] >= " & lstartP & " AND [Index] <= " & lendP & " ORDER BY Index ASC ;"
        mydbcmd_grafico.Connection = mydbcon
        mydbcmd_grafico.CommandText = strCommand
        Dim mydbreader_grafico As OleDbDataReader = mydbcmd_grafico.ExecuteReader
        Dim qtd_tooltip_canal As Integer
        Dim strcanal As String
        Dim i_loop As Integer
        Dim strTempAmb As String
        ' One extra tooltip slot is used when the ambient series is plotted, so i_loop reaches 17
        ' only for 16 channels plus ambient.
        qtd_tooltip_canal = qtd_canais
        If intEquip = 2 Or intEquip = 26 Then
            qtd_tooltip_canal = qtd_tooltip_canal + 1   'TempAMb
        End If
        Do While mydbreader_grafico.Read
            strcanal = ""
            strTempAmb = ""

            ' Values below 17 are channel columns; 17 is the ambient temperature and lands in
            ' toolTips(16).
            For i_loop = 1 To qtd_tooltip_canal
                If i_loop < 17 Then   'actually will zwork for 16, but TRDx704 has only 10, so qtd_tooltip_canal will be 10
                    strcanal = "Canal_" & CStr(i_loop)
                    If Not IsDBNull(mydbreader_grafico.Item(strcanal)) Then
                        ' Each entry is the localized channel text, the channel number, the value
                        ' and that channel's unit label. NULL values are skipped, so a collection
                        ' holds one entry per non-null row, not per row.
                        toolTips(i_loop - 1).Add(GetStrings(93 + gintLanguage) & " " & CStr(i_loop) & ": " & mydbreader_grafico.Item(strcanal).ToString & " " & fArrayOfUnitLabel(i_loop).Text)
                    End If
                Else
                    strTempAmb = "TempAmbiente"
                    If Not IsDBNull(mydbreader_grafico.Item(strTempAmb)) Then
                        toolTips(i_loop - 1).Add("Temp Ambiente" & ": " & mydbreader_grafico.Item(strTempAmb).ToString & " ºC")
                    End If
                End If
            Next
        Loop
        ' The reader must be closed before its connection; the connection is then disposed since
        ' it isn't reused.
        mydbreader_grafico.Close()
        mydbcon.Close()
        mydbcon.Dispose()
        mydbcmd_grafico.Dispose()

        ' Axis values are read again after layout so gstrucChart matches what the chart now shows,
        ' under either scale type.
        gstrucChart.EsUsVMaxY = CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).GetActiveMaxValue
        gstrucChart.EsUsVMinY = CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).GetActiveMinValue
        gstrucChart.EsUsDivY = CType(VbChartWin1.Chart.Grid.AxisY, AxisLinear).MajorTickCount
        gstrucChart.VerGridX = VbChartWin1.Chart.Grid.AxisX.GridLinesOn
        gstrucChart.VerGridY = VbChartWin1.Chart.Grid.AxisY.GridLinesOn

        Dim countpoints = Channel_1_H.DataPointCount(SeriesComponent.X)
        ' Prints the elapsed seconds of the whole reload to debug output.
        Dim end_time = DateAndTime.Timer
        Debug.Print(end_time - start_time)
        dp.CloseConnection()
        fblnScrollProcessing = False

        Exit Sub

' The error handler shows the error text to the user and then cleans up.
ErrHandler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        ' GoTo -1 clears the active error so Resume Next can take effect. Each close below is then
        ' attempted, and any close that fails, for example on an object not yet opened, is
        ' skipped. The busy flag is always cleared.
        On Error GoTo -1
        On Error Resume Next
        mydbreader_grafico.Close()
        mydbcon.Close()
        rs.Close()
        mydb.Close()
        dp.CloseConnection()
        fblnScrollProcessing = False
    End Sub

#End Region
End Class
