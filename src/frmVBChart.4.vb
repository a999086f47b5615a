' Runs one refresh cycle of a live trend. It reads fresh channel readings, shifts a fixed-width
' history buffer one place left and puts the new sample, with a timestamp, in the last row. It
' also saves that sample as one row of a per-equipment DAO table and redraws the chart. State
' shared with the rest of the form is sArray (column 0 holds time labels, columns 1..fintNumOfChan
' hold values), sVecCanalSelected (which channel feeds each column) and the
' fintIndex/fintIndexTotal counters used by the table and the scroll bar. Series, tooltips and
' axis settings are rebuilt from sArray on every call, and run-time errors go to a handler that
' closes the DAO objects and then restarts or stops the trend.
Option Strict Off
Option Explicit On
Imports GraphicsServer.GSNet
Imports GraphicsServer.GSNet.SeriesData
Imports GraphicsServer.GSNet.Charting
Imports GraphicsServer.GSNet.Utils
Imports Microsoft.VisualBasic.Compatibility

Partial Public Class frmVBChart
    Inherits System.Windows.Forms.Form
#Region "Functions"

    ''' <summary>
    ''' Returns True only when the whole cycle, including the chart redraw and the form-show check,
    ''' finishes. Every early exit and the error handler keep the False set on entry.
    ''' pblnErrorLeitura seeds the read-error flag: when it is set, the stored readings are zeroed
    ''' and the time label of the new point carries a leading ** mark.
    ''' </summary>
    Public Function FunblnUpdateChartWUI211(ByVal pblnErrorLeitura As Boolean) As Boolean

        ' Set first so that every Exit Function before the final assignment reports failure.
        FunblnUpdateChartWUI211 = False
        'Declaração das variaveis locais
        Dim scont As Short
        Dim schan As Short
        Dim ULimpa As Short
        Dim strSQL As String
        Dim strNumCanal As String = String.Empty
        Dim struni As String
        Dim sindex As Short
        Dim ID_Equipamento As Integer
        Dim Nome_Equipamento As String = ""

        ' From here any run-time error jumps to L0. L0 is also reached by explicit GoTo after
        ' failed reads, when the DAO handles may not yet be assigned.
        On Error GoTo L0

        'Demonstrações de erro
        If (IsNothing(gstructDadosTrend.strPathFileHistoricoTrend)) Then Exit Function
        ' Without a history database path nothing is read, shifted or saved, and the function
        ' returns False.
        If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then Exit Function

        ' Timer counts seconds since midnight. The difference printed at the end is the duration
        ' of this cycle for the debug output.
        Dim Start As Single = DateAndTime.Timer

        'Atualiza o nome do equipamento, para utilizar a function Sub_GetIDandNomeEqui
        Sub_GetIDandNomeEqui(ID_Equipamento, Nome_Equipamento)

        Dim sCounterSeries As Integer = 0
        'Objetos do grafico
        'passagem dos pontos para o gráfico
        Dim vbSeries1 As New GraphicsServer.GSNet.SeriesData.Series
        ' Together with vbSeries1 these are one Series per channel, created new on every call.
        ' Series n receives the history of channel n, and vbSeries17 receives the ambient
        ' temperature channel.
        Dim vbSeries2 As New GraphicsServer.GSNet.SeriesData.Series
        Dim vbSeries3 As New GraphicsServer.GSNet.SeriesData.Series
        Dim vbSeries4 As New GraphicsServer.GSNet.SeriesData.Series
        Dim vbSeries5 As New GraphicsServer.GSNet.SeriesData.Series
        Dim vbSeries6 As New GraphicsServer.GSNet.SeriesData.Series
        Dim vbSeries7 As New GraphicsServer.GSNet.SeriesData.Series
        Dim vbSeries8 As New GraphicsServer.GSNet.SeriesData.Series
        Dim vbSeries9 As New GraphicsServer.GSNet.SeriesData.Series
        Dim vbSeries10 As New GraphicsServer.GSNet.SeriesData.Series

        Dim vbSeries11 As New GraphicsServer.GSNet.SeriesData.Series
        Dim vbSeries12 As New GraphicsServer.GSNet.SeriesData.Series
        Dim vbSeries13 As New GraphicsServer.GSNet.SeriesData.Series
        Dim vbSeries14 As New GraphicsServer.GSNet.SeriesData.Series
        Dim vbSeries15 As New GraphicsServer.GSNet.SeriesData.Series
        Dim vbSeries16 As New GraphicsServer.GSNet.SeriesData.Series
        Dim vbSeries17 As New GraphicsServer.GSNet.SeriesData.Series

        ' Chart positions returned by AddSeries. Each one is needed to reach that series' drawing
        ' properties through GetSeriesDrawing.
        Dim sindexChart1 As Integer = 0
        Dim sindexChart2 As Integer = 0
        Dim sindexChart3 As Integer = 0
        Dim sindexChart4 As Integer = 0
        Dim sindexChart5 As Integer = 0
        Dim sindexChart6 As Integer = 0
        Dim sindexChart7 As Integer = 0
        Dim sindexChart8 As Integer = 0
        Dim sindexChart9 As Integer = 0
        Dim sindexChart10 As Integer = 0

        Dim sindexChart11 As Integer = 0
        Dim sindexChart12 As Integer = 0
        Dim sindexChart13 As Integer = 0
        Dim sindexChart14 As Integer = 0
        Dim sindexChart15 As Integer = 0
        Dim sindexChart16 As Integer = 0
        Dim sindexChart17 As Integer = 0


        ' Series 1..16 share one localized prefix followed by their channel number. Series 17 gets
        ' a fixed name that does not follow gintLanguage.
        vbSeries1.SeriesName = GetStrings(93 + gintLanguage) & "_1"
        vbSeries2.SeriesName = GetStrings(93 + gintLanguage) & "_2"
        vbSeries3.SeriesName = GetStrings(93 + gintLanguage) & "_3"
        vbSeries4.SeriesName = GetStrings(93 + gintLanguage) & "_4"
        vbSeries5.SeriesName = GetStrings(93 + gintLanguage) & "_5"
        vbSeries6.SeriesName = GetStrings(93 + gintLanguage) & "_6"
        vbSeries7.SeriesName = GetStrings(93 + gintLanguage) & "_7"
        vbSeries8.SeriesName = GetStrings(93 + gintLanguage) & "_8"
        vbSeries9.SeriesName = GetStrings(93 + gintLanguage) & "_9"
        vbSeries10.SeriesName = GetStrings(93 + gintLanguage) & "_10"

        vbSeries11.SeriesName = GetStrings(93 + gintLanguage) & "_11"
        vbSeries12.SeriesName = GetStrings(93 + gintLanguage) & "_12"
        vbSeries13.SeriesName = GetStrings(93 + gintLanguage) & "_13"
        vbSeries14.SeriesName = GetStrings(93 + gintLanguage) & "_14"
        vbSeries15.SeriesName = GetStrings(93 + gintLanguage) & "_15"
        vbSeries16.SeriesName = GetStrings(93 + gintLanguage) & "_16"
        vbSeries17.SeriesName = "Temp_Amb"


        ' Carries labels only, not values. Column 0 of sArray (the time stamps) is copied into it,
        ' and it becomes the label source of the X axis.
        Dim vbSeriesLabel As GraphicsServer.GSNet.SeriesData.Series
        vbSeriesLabel = New GraphicsServer.GSNet.SeriesData.Series

        Dim ErroLeitura As Boolean = pblnErrorLeitura

        ' A failed read jumps to L0 without raising a run-time error. The handler's Err.Number
        ' test then does not match 9, so the trend is stopped and the error message is shown.
        If Not FunBln_GetDataFromModbusTable() Then
            ErroLeitura = True
            GoTo L0

        End If

        ' Only equipment IDs 2 and 26 read the extra ambient temperature value (TAMB) after the
        ' main table. Both reads must succeed before the buffer is touched.
        If ID_Equipamento = 2 Or ID_Equipamento = 26 Then
            If Not FunBln_GetEachDataFromModbusTable("TAMB") Then
                ErroLeitura = True
                GoTo L0

            End If
        End If

        'Verifica quantidade de canais habilitados e os nomes destes canais
        If Not Funbln_RefreshQtdChannelEnabled() Then GoTo L0

        Dim ObjectDataBase As DAO.Database
        Dim ObjectRecordSet As DAO.Recordset
        Dim sSQLCmd As String

        ' Loop bounds are inclusive, so the outer loop visits fintNumOfChan + 1 columns: column 0
        ' for the time label and one column per enabled channel.
        Dim supperBound_scont As Short = fintNumOfChan
        schan = 0

        'Shifting to left one place ( FIFO )
        Do While schan <= supperBound_scont

            ' Moves rows 1..fintQtdPontos to 0..fintQtdPontos-1 and drops row 0, so sArray needs
            ' at least fintQtdPontos + 1 rows. With fintQtdPontos = 3, rows (a,b,c,d) become
            ' (b,c,d,d), and row 3 is then overwritten by the new sample.
            Dim supperBound_ULimpa As Short = fintQtdPontos - 1
            scont = 0
            Do While scont <= supperBound_ULimpa
                ' Reading scont + 1 before writing scont keeps the copy correct in place. Running
                ' the loop from the top index downward would spread one value over the whole
                ' column.
                sArray(scont, schan) = sArray(scont + 1, schan)
                scont = scont + 1
            Loop

            schan = schan + 1
        Loop

        'TRATAMENTO PARA NÃO DAR ERRO DE INDICE DE VETOR NA OPERACAO ABAIXO
        If (fintNumOfChan = 0) Then
            ' With no channels enabled the trend is stopped and the function returns False. The
            ' shift above has already run on column 0 by this point.
            MsgBox("Nenhum canal habilitado. A função Trend irá parar.", MsgBoxStyle.Information, Nothing)
            Call cmdStop_Click(cmdStop, New System.EventArgs())
            Exit Function
        End If
        'ReDim se utiliza para mudar o tamanho do vetor
        ReDim sVecCanalSelected(fintNumOfChan)


        'Verifica se os canais habilitados antes deste ponto foram alterado
        Dim upperBound_fArrayOfTextBox As Short = fArrayOfTextBox.Length - 1
        ' Starts at 1, so element 0 of fArrayOfTextBox is never cleared. Boxes 1..n are blanked,
        ' and only channels placed in a column below get a value again.
        scont = 1
        Do While scont <= upperBound_fArrayOfTextBox
            fArrayOfTextBox(scont).Text = String.Empty
            scont = scont + 1
        Loop

        strSQL = String.Empty
        ' Opens the history database at the path checked on entry. Both handles are closed on the
        ' normal path and again in L0.
        ObjectDataBase = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

        'Atualiza o nome do equipamento, para utilizar a function Sub_GetIDandNomeEqui
        Sub_GetIDandNomeEqui(ID_Equipamento, Nome_Equipamento)

        ' Each equipment has its own table, named from Nome_Equipamento plus _Grafico. The
        ' brackets keep names with spaces or symbols valid in the query.
        strSQL = "SELECT * FROM [" & Nome_Equipamento & "_Grafico] ;"

        ObjectRecordSet = ObjectDataBase.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' Starts a new record. Nothing is written to the table until Update further down, so an
        ' error before that point leaves the table unchanged.
        ObjectRecordSet.AddNew()

        ObjectRecordSet.Fields("Sequencia").Value = fintSequencia
        ' Index is stored before fintIndex is incremented, but IndexTotal is incremented before it
        ' is stored. With both counters at 5, the row gets Index 5 and IndexTotal 6, and both
        ' counters end at 6.
        ObjectRecordSet.Fields("Index").Value = fintIndex

        fintIndexTotal = fintIndexTotal + 1
        ObjectRecordSet.Fields("IndexTotal").Value = fintIndexTotal


        HScrollBar1.Minimum = 0
        ' The scroll range ends at the index of the row just saved, and the thumb is placed at
        ' that end. sintSizeSequencia and TPontosHis receive the same value.
        HScrollBar1.Maximum = fintIndex
        HScrollBar1.Value = fintIndex
        'REGISTRA NA VARIAVEL GLOBAL gstintIndex O VALOR DA VARIAVEL LOCAL cont, utilizado no evento click do objeto HScroll1
        gstructDadosTrend.sintSizeSequencia = fintIndex
        gstrucChart.TPontosHis = gstructDadosTrend.sintSizeSequencia
        Debug.Print(CStr(fintIndex))

        ' Scan setting and chart type are saved with each row alongside the sequence counters.
        ObjectRecordSet.Fields("Varredura").Value = fintVarredura
        ObjectRecordSet.Fields("Tipo_Grafico").Value = fintTypeOfChart

        ' Incremented only after the record fields and the scroll bar have used the old value.
        fintIndex = fintIndex + 1


        ' Fills the newest row of sArray (index fintQtdPontos). The ReDim above gave
        ' sVecCanalSelected indexes 0..fintNumOfChan, all reset to 0, and each value column
        ' records its channel number there.
        Dim supperBound_schan As Short = fintNumOfChan
        schan = 0
        Do While schan <= supperBound_schan
            If schan = 0 Then
                If ErroLeitura Then
                    ' On a read error the time label is prefixed with ** so the point can be
                    ' picked out on the X axis. The format is day/month/two-digit year with a
                    ' 24-hour clock.
                    sArray(fintQtdPontos, 0) = " **" & VB6.Format(Date.Now, "d/M/yy HH:mm:ss", FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                Else
                    sArray(fintQtdPontos, 0) = " " & VB6.Format(Date.Now, "d/M/yy HH:mm:ss", FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                End If
            Else
                '1
                If chkCanal_1.Checked And funblnChecaCanal(1) = False Then
                    If ErroLeitura Then
                        fVecValorLeitura(1).valor = 0
                    End If
                    sArray(fintQtdPontos, schan) = fVecValorLeitura(1).valor
                    ' The text box indexed by channel number shows the newest value of that
                    ' channel.
                    fArrayOfTextBox(1).Text = fVecValorLeitura(1).valor
                    sVecCanalSelected(schan) = 1
                    strNumCanal = "Canal_" & sVecCanalSelected(schan)
                    '2
                ElseIf chkCanal_2.Checked And funblnChecaCanal(2) = False Then
                    If ErroLeitura Then
                        fVecValorLeitura(2).valor = 0
                    End If
                    sArray(fintQtdPontos, schan) = fVecValorLeitura(2).valor
                    fArrayOfTextBox(2).Text = fVecValorLeitura(2).valor
                    sVecCanalSelected(schan) = 2
                    strNumCanal = "Canal_" & sVecCanalSelected(schan)
                    '3
                ElseIf chkCanal_3.Checked And funblnChecaCanal(3) = False Then
                    If ErroLeitura Then
                        fVecValorLeitura(3).valor = 0
                    End If
                    sArray(fintQtdPontos, schan) = fVecValorLeitura(3).valor
                    fArrayOfTextBox(3).Text = fVecValorLeitura(3).valor
                    sVecCanalSelected(schan) = 3
                    strNumCanal = "Canal_" & sVecCanalSelected(schan)
                    '4
                ElseIf chkCanal_4.Checked And funblnChecaCanal(4) = False Then
                    If ErroLeitura Then
                        fVecValorLeitura(4).valor = 0
                    End If
                    sArray(fintQtdPontos, schan) = fVecValorLeitura(4).valor
                    fArrayOfTextBox(4).Text = fVecValorLeitura(4).valor
                    sVecCanalSelected(schan) = 4
                    strNumCanal = "Canal_" & sVecCanalSelected(schan)
                    '5
                ElseIf chkCanal_5.Checked And funblnChecaCanal(5) = False Then
                    If ErroLeitura Then
                        fVecValorLeitura(5).valor = 0
                    End If
                    sArray(fintQtdPontos, schan) = fVecValorLeitura(5).valor
                    fArrayOfTextBox(5).Text = fVecValorLeitura(5).valor
                    sVecCanalSelected(schan) = 5
                    strNumCanal = "Canal_" & sVecCanalSelected(schan)
                    '6
                ElseIf chkCanal_6.Checked And funblnChecaCanal(6) = False Then
                    If ErroLeitura Then
                        fVecValorLeitura(6).valor = 0
                    End If
                    sArray(fintQtdPontos, schan) = fVecValorLeitura(6).valor
                    fArrayOfTextBox(6).Text = fVecValorLeitura(6).valor
                    sVecCanalSelected(schan) = 6
                    strNumCanal = "Canal_" & sVecCanalSelected(schan)
                    '7
                ElseIf chkCanal_7.Checked And funblnChecaCanal(7) = False Then
                    If ErroLeitura Then
                        fVecValorLeitura(7).valor = 0
                    End If
                    sArray(fintQtdPontos, schan) = fVecValorLeitura(7).valor
                    fArrayOfTextBox(7).Text = fVecValorLeitura(7).valor
                    sVecCanalSelected(schan) = 7
                    strNumCanal = "Canal_" & sVecCanalSelected(schan)
                    '8
                ElseIf chkCanal_8.Checked And funblnChecaCanal(8) = False Then
                    If ErroLeitura Then
                        fVecValorLeitura(8).valor = 0
                    End If
                    sArray(fintQtdPontos, schan) = fVecValorLeitura(8).valor
                    fArrayOfTextBox(8).Text = fVecValorLeitura(8).valor
                    sVecCanalSelected(schan) = 8
                    strNumCanal = "Canal_" & sVecCanalSelected(schan)
                    '9
                ElseIf chkCanal_9.Checked And funblnChecaCanal(9) = False Then
                    If ErroLeitura Then
                        fVecValorLeitura(9).valor = 0
                    End If
                    sArray(fintQtdPontos, schan) = fVecValorLeitura(9).valor
                    fArrayOfTextBox(9).Text = fVecValorLeitura(9).valor
                    sVecCanalSelected(schan) = 9
                    strNumCanal = "Canal_" & sVecCanalSelected(schan)
                    '10
                ElseIf chkCanal_10.Checked And funblnChecaCanal(10) = False Then
                    If ErroLeitura Then
                        fVecValorLeitura(10).valor = 0
                    End If
                    sArray(fintQtdPontos, schan) = fVecValorLeitura(10).valor
                    fArrayOfTextBox(10).Text = fVecValorLeitura(10).valor
                    sVecCanalSelected(schan) = 10
                    strNumCanal = "Canal_" & sVecCanalSelected(schan)

                    '11
                ElseIf chkCanal_11.Checked And funblnChecaCanal(11) = False Then
                    If ErroLeitura Then
                        fVecValorLeitura(11).valor = 0
                    End If
                    sArray(fintQtdPontos, schan) = fVecValorLeitura(11).valor
                    fArrayOfTextBox(11).Text = fVecValorLeitura(11).valor
                    sVecCanalSelected(schan) = 11
                    strNumCanal = "Canal_" & sVecCanalSelected(schan)
                    '12
                ElseIf chkCanal_12.Checked And funblnChecaCanal(12) = False Then
                    If ErroLeitura Then
                        fVecValorLeitura(12).valor = 0
                    End If
                    sArray(fintQtdPontos, schan) = fVecValorLeitura(12).valor
                    fArrayOfTextBox(12).Text = fVecValorLeitura(12).valor
                    sVecCanalSelected(schan) = 12
                    strNumCanal = "Canal_" & sVecCanalSelected(schan)
                    '13
                ElseIf chkCanal_13.Checked And funblnChecaCanal(13) = False Then
                    If ErroLeitura Then
                        fVecValorLeitura(13).valor = 0
                    End If
                    sArray(fintQtdPontos, schan) = fVecValorLeitura(13).valor
                    fArrayOfTextBox(13).Text = fVecValorLeitura(13).valor
                    sVecCanalSelected(schan) = 13
                    strNumCanal = "Canal_" & sVecCanalSelected(schan)
                    '14
                ElseIf chkCanal_14.Checked And funblnChecaCanal(14) = False Then
                    If ErroLeitura Then
                        fVecValorLeitura(14).valor = 0
                    End If
                    sArray(fintQtdPontos, schan) = fVecValorLeitura(14).valor
                    fArrayOfTextBox(14).Text = fVecValorLeitura(14).valor
                    sVecCanalSelected(schan) = 14
                    strNumCanal = "Canal_" & sVecCanalSelected(schan)
                    '15
                ElseIf chkCanal_15.Checked And funblnChecaCanal(15) = False Then
                    If ErroLeitura Then
                        fVecValorLeitura(15).valor = 0
                    End If
                    sArray(fintQtdPontos, schan) = fVecValorLeitura(15).valor
                    fArrayOfTextBox(15).Text = fVecValorLeitura(15).valor
                    sVecCanalSelected(schan) = 15
                    strNumCanal = "Canal_" & sVecCanalSelected(schan)
                    '16
                ElseIf chkCanal_16.Checked And funblnChecaCanal(16) = False Then
                    If ErroLeitura Then
                        fVecValorLeitura(16).valor = 0
                    End If
                    sArray(fintQtdPontos, schan) = fVecValorLeitura(16).valor
                    fArrayOfTextBox(16).Text = fVecValorLeitura(16).valor
                    sVecCanalSelected(schan) = 16
                    strNumCanal = "Canal_" & sVecCanalSelected(schan)
                    'TAMB
                ElseIf chkTempAmb.Checked And funblnChecaCanal(17) = False Then

                    If ErroLeitura Then
                        fVecValorLeitura(17).valor = 0
                    End If

                    sArray(fintQtdPontos, schan) = fVecValorLeitura(17).valor

                    fArrayOfTextBox(17).Text = fVecValorLeitura(17).valor

                    sVecCanalSelected(schan) = 17
                    strNumCanal = "TempAmbiente" 'Name of Field on Database

                End If

                ' If no branch matched, sVecCanalSelected(schan) stays 0 and strNumCanal keeps the
                ' previous column's field name. Date_Time is overwritten for each column, so the
                ' row keeps the timestamp of the last channel written.
                struni = "Unidade_C_" & sVecCanalSelected(schan)
                ObjectRecordSet.Fields(strNumCanal).Value = fVecValorLeitura(sVecCanalSelected(schan)).valor
                ObjectRecordSet.Fields("Date_Time").Value = fVecValorLeitura(sVecCanalSelected(schan)).datatime
                If sVecCanalSelected(schan) <> 17 Then

                    ' The unit field Unidade_C_n is filled from FunStrGetUnidade for channels
                    ' 1..16 only.
                    ObjectRecordSet.Fields(struni).Value = FunStrGetUnidade(sVecCanalSelected(schan))

                Else
                    'sem unidade de medida
                End If

            End If
            schan = schan + 1

        Loop

        ' Records which equipment produced the row, using the ID fetched at the start.
        ObjectRecordSet.Fields("Tipo_Equip").Value = ID_Equipamento

        ' Commits the record built since AddNew. Both objects are then closed and set to Nothing,
        ' so the handler's Nothing checks skip them if a later step fails.
        ObjectRecordSet.Update()

        ObjectRecordSet.Close()
        ObjectRecordSet = Nothing
        ObjectDataBase.Close()
        ObjectDataBase = Nothing


        ' Called after the row is saved and before the series are rebuilt from the buffer.
        Call sub_SelectTipoGrafico()

        ' Seventeen collections (indexes 0..16), created empty on every call. Channel n writes its
        ' tooltip text to toolTips(n - 1), so each entry matches one point of that channel.
        ReDim toolTips(16)
        scont = 0
        Do While scont <= 16
            toolTips(scont) = New System.Collections.Specialized.StringCollection
            scont = scont + 1
        Loop

        ' Copies the whole shifted buffer into the series. Column 0 feeds the label series, and
        ' each value column feeds the series whose number equals the channel recorded in
        ' sVecCanalSelected. Equipment IDs not listed here leave every series empty, including ID
        ' 26.
        Select Case ID_Equipamento

            ' IDs 1 and 6 map channels 1..10 only. A column holding a higher channel number gets
            ' tooltip text but no plotted points.
            Case 1, 6

                Dim upperBound_schan_121A As Short = fintNumOfChan
                schan = 0
                Do While schan <= upperBound_schan_121A

                    Dim upperBound_scont As Short = fintQtdPontos - 1
                    scont = 0
                    Do While scont <= upperBound_scont

                        If schan <> 0 Then
                            ' The text is the prefix, the channel number, the value and the unit
                            ' label. fArrayOfUnitLabel is indexed by column position, not by
                            ' channel number.
                            toolTips(sVecCanalSelected(schan) - 1).Add(GetStrings(93 + gintLanguage) & " " & sVecCanalSelected(schan) & ": " & sArray(scont, schan) & " " & fArrayOfUnitLabel(schan).Text)
                        End If

                        If schan = 0 Then
                            ' Point index scont is shared by the labels and every value series, so
                            ' label k sits under the k-th value of each channel.
                            vbSeriesLabel.SetValue(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentLabel, scont, sArray(scont, schan))
                        Else
                            If sVecCanalSelected(schan) = 1 Then
                                vbSeries1.SetValue(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentY, scont, (sArray(scont, schan)))
                            ElseIf sVecCanalSelected(schan) = 2 Then
                                vbSeries2.SetValue(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentY, scont, (sArray(scont, schan)))
                            ElseIf sVecCanalSelected(schan) = 3 Then
                                vbSeries3.SetValue(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentY, scont, (sArray(scont, schan)))
                            ElseIf sVecCanalSelected(schan) = 4 Then
                                vbSeries4.SetValue(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentY, scont, (sArray(scont, schan)))
                            ElseIf sVecCanalSelected(schan) = 5 Then
                                vbSeries5.SetValue(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentY, scont, (sArray(scont, schan)))
                            ElseIf sVecCanalSelected(schan) = 6 Then
                                vbSeries6.SetValue(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentY, scont, (sArray(scont, schan)))
                            ElseIf sVecCanalSelected(schan) = 7 Then
                                vbSeries7.SetValue(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentY, scont, (sArray(scont, schan)))
                            ElseIf sVecCanalSelected(schan) = 8 Then
                                vbSeries8.SetValue(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentY, scont, (sArray(scont, schan)))
                            ElseIf sVecCanalSelected(schan) = 9 Then
                                vbSeries9.SetValue(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentY, scont, (sArray(scont, schan)))
                            ElseIf sVecCanalSelected(schan) = 10 Then
                                vbSeries10.SetValue(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentY, scont, (sArray(scont, schan)))
                            End If
                        End If

                        scont = scont + 1
                    Loop

                    schan = schan + 1
                Loop

            ' IDs 2 and 5 map all seventeen channels. Channel 17 gets a fixed tooltip in degrees
            ' Celsius instead of the localized prefix and unit label.
            Case 2, 5
                Dim upperBound_schan_111 As Short = fintNumOfChan
                schan = 0
                Do While schan <= upperBound_schan_111

                    Dim upperBound_scont As Short = fintQtdPontos - 1
                    scont = 0
                    Do While scont <= upperBound_scont


                        If schan <> 0 Then
                            If sVecCanalSelected(schan) = 17 Then
                                toolTips(sVecCanalSelected(schan) - 1).Add("Temp Ambiente: " & sArray(scont, schan) & " ºC")
                            Else
                                toolTips(sVecCanalSelected(schan) - 1).Add(GetStrings(93 + gintLanguage) & " " & sVecCanalSelected(schan) & ": " & sArray(scont, schan) & " " & fArrayOfUnitLabel(schan).Text)
                            End If

                        End If

                        If schan = 0 Then
                            vbSeriesLabel.SetValue(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentLabel, scont, sArray(scont, schan))

                        Else
                            If sVecCanalSelected(schan) = 1 Then
                                vbSeries1.SetValue(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentY, scont, (sArray(scont, schan)))
                            ElseIf sVecCanalSelected(schan) = 2 Then
                                vbSeries2.SetValue(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentY, scont, (sArray(scont, schan)))
                            ElseIf sVecCanalSelected(schan) = 3 Then
                                vbSeries3.SetValue(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentY, scont, (sArray(scont, schan)))
                            ElseIf sVecCanalSelected(schan) = 4 Then
                                vbSeries4.SetValue(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentY, scont, (sArray(scont, schan)))
                            ElseIf sVecCanalSelected(schan) = 5 Then
                                vbSeries5.SetValue(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentY, scont, (sArray(scont, schan)))
                            ElseIf sVecCanalSelected(schan) = 6 Then
                                vbSeries6.SetValue(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentY, scont, (sArray(scont, schan)))
                            ElseIf sVecCanalSelected(schan) = 7 Then
                                vbSeries7.SetValue(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentY, scont, (sArray(scont, schan)))
                            ElseIf sVecCanalSelected(schan) = 8 Then
                                vbSeries8.SetValue(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentY, scont, (sArray(scont, schan)))
                            ElseIf sVecCanalSelected(schan) = 9 Then
                                vbSeries9.SetValue(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentY, scont, (sArray(scont, schan)))
                            ElseIf sVecCanalSelected(schan) = 10 Then
                                vbSeries10.SetValue(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentY, scont, (sArray(scont, schan)))

                            ElseIf sVecCanalSelected(schan) = 11 Then
                                vbSeries11.SetValue(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentY, scont, (sArray(scont, schan)))
                            ElseIf sVecCanalSelected(schan) = 12 Then
                                vbSeries12.SetValue(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentY, scont, (sArray(scont, schan)))
                            ElseIf sVecCanalSelected(schan) = 13 Then
                                vbSeries13.SetValue(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentY, scont, (sArray(scont, schan)))
                            ElseIf sVecCanalSelected(schan) = 14 Then
                                vbSeries14.SetValue(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentY, scont, (sArray(scont, schan)))
                            ElseIf sVecCanalSelected(schan) = 15 Then
                                vbSeries15.SetValue(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentY, scont, (sArray(scont, schan)))
                            ElseIf sVecCanalSelected(schan) = 16 Then
                                vbSeries16.SetValue(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentY, scont, (sArray(scont, schan)))
                            ElseIf sVecCanalSelected(schan) = 17 Then
                                ' The ambient temperature column goes to vbSeries17, which is
                                ' added to the chart only in this same equipment case.
                                vbSeries17.SetValue(GraphicsServer.GSNet.SeriesData.SeriesComponent.ComponentY, scont, (sArray(scont, schan)))
                            End If
                        End If

                        scont = scont + 1
                    Loop

                    schan = schan + 1
                Loop
        End Select

        ' All series objects are new on each call, so removing the chart's old series leaves only
        ' this call's data on display.
        Dim gchart As GraphicsServer.GSNet.Charting.Chart = VbChartWin1.Chart
        'ZERA A LISTA DE SERIES ANTES DE ADICIONAR NOVAMENTE OS PONTOS, PARA NÃO APARECEREM PONTOS DUPLICADOS
        gchart.RemoveAllSeries()

        'AJUSTA O EIXO DE TEMPO
        VbChartWin1.Chart.Grid.AxisX.AxisMode = GraphicsServer.GSNet.Charting.AxisMode.Slave
        ' The X axis is linear and sits at the low edge of the grid. Its labels come from
        ' vbSeriesLabel, bound further down.
        CType(VbChartWin1.Chart.Grid.AxisX, GraphicsServer.GSNet.Charting.AxisLinear).AxisScale = GraphicsServer.GSNet.Charting.AxisScaleType.Linear
        CType(VbChartWin1.Chart.Grid.AxisX, GraphicsServer.GSNet.Charting.Axis2DLinear).AxisPosition = GraphicsServer.GSNet.Charting.AxisPositionType.Low

        ' function chart com mesmo formato para o eixo x e o eixo y
        VbChartWin1.Chart.Grid.AxisX.LabelFormatMask = "#0.##"
        VbChartWin1.Chart.Grid.AxisY.LabelFormatMask = "#0.##"


        'AJUSTA A ESCALA DO GRAFICO
        If gstrucChart.TipoEscala = 1 Then
            'Fixa a escala do eixo Y entre os valores Maximo e Minimo funcao: gstrucChart.EsUsVMaxY
            'Define a quant. de Divisions Principais do eixo Y: gstrucChart.EsUsDivY
            CType(VbChartWin1.Chart.Grid.AxisY, GraphicsServer.GSNet.Charting.AxisLinear).AxisScale = GraphicsServer.GSNet.Charting.AxisScaleType.Linear
            ' Fixed scale mode (TipoEscala = 1) applies the user's Y maximum, minimum and major
            ' tick count, plus the user's grid line choices for both axes.
            CType(VbChartWin1.Chart.Grid.AxisY, GraphicsServer.GSNet.Charting.AxisLinear).MaxAxisValueUser = gstrucChart.EsUsVMaxY
            CType(VbChartWin1.Chart.Grid.AxisY, GraphicsServer.GSNet.Charting.AxisLinear).MinAxisValueUser = gstrucChart.EsUsVMinY
            CType(VbChartWin1.Chart.Grid.AxisY, GraphicsServer.GSNet.Charting.AxisLinear).MajorTickCount = gstrucChart.EsUsDivY

            VbChartWin1.Chart.Grid.AxisX.GridLinesOn = gstrucChart.VerGridX
            VbChartWin1.Chart.Grid.AxisY.GridLinesOn = gstrucChart.VerGridY
        Else
            'Faz a escala do eixo Y se ajustar automaticamente ao range das variaveis exibidas
            'Define a quant. de Demarcacoes do eixo Y para 10
            CType(VbChartWin1.Chart.Grid.AxisY, GraphicsServer.GSNet.Charting.AxisLinear).AxisScale = GraphicsServer.GSNet.Charting.AxisScaleType.AutoSmart
            CType(VbChartWin1.Chart.Grid.AxisY, GraphicsServer.GSNet.Charting.AxisLinear).MajorTickCount = 10
            ' In automatic mode the axis's active range, its tick count and both grid flags are
            ' copied back into gstrucChart. gstrucChart thus holds the automatic settings after a
            ' refresh in this mode.
            gstrucChart.EsUsVMaxY = CType(VbChartWin1.Chart.Grid.AxisY, GraphicsServer.GSNet.Charting.AxisLinear).GetActiveMaxValue
            gstrucChart.EsUsVMinY = CType(VbChartWin1.Chart.Grid.AxisY, GraphicsServer.GSNet.Charting.AxisLinear).GetActiveMinValue
            gstrucChart.EsUsDivY = CType(VbChartWin1.Chart.Grid.AxisY, GraphicsServer.GSNet.Charting.AxisLinear).MajorTickCount

            gstrucChart.VerGridX = VbChartWin1.Chart.Grid.AxisX.GridLinesOn
            gstrucChart.VerGridY = VbChartWin1.Chart.Grid.AxisY.GridLinesOn

        End If

        ' The X axis always gets 8 major ticks, whatever the Y scale mode.
        CType(VbChartWin1.Chart.Grid.AxisX, GraphicsServer.GSNet.Charting.AxisLinear).MajorTickCount = 8

        ' The plot area background follows the colour stored in gstrucChart.
        VbChartWin1.Chart.Grid.AxisBackground.Color = gstrucChart.CorFundo

        ' Series 1..10 are added for every equipment ID, even when they hold no points. AddSeries
        ' returns the position that is later passed to GetSeriesDrawing.
        sindexChart1 = gchart.AddSeries(vbSeries1)
        sindexChart2 = gchart.AddSeries(vbSeries2)
        sindexChart3 = gchart.AddSeries(vbSeries3)
        sindexChart4 = gchart.AddSeries(vbSeries4)
        sindexChart5 = gchart.AddSeries(vbSeries5)
        sindexChart6 = gchart.AddSeries(vbSeries6)
        sindexChart7 = gchart.AddSeries(vbSeries7)
        sindexChart8 = gchart.AddSeries(vbSeries8)
        sindexChart9 = gchart.AddSeries(vbSeries9)
        sindexChart10 = gchart.AddSeries(vbSeries10)


        ' Point value labels are drawn in white on series 1..10.
        gchart.GetSeriesDrawing(sindexChart1).MarkerLabelProperties.Color = Color.White
        gchart.GetSeriesDrawing(sindexChart2).MarkerLabelProperties.Color = Color.White
        gchart.GetSeriesDrawing(sindexChart3).MarkerLabelProperties.Color = Color.White
        gchart.GetSeriesDrawing(sindexChart4).MarkerLabelProperties.Color = Color.White
        gchart.GetSeriesDrawing(sindexChart5).MarkerLabelProperties.Color = Color.White
        gchart.GetSeriesDrawing(sindexChart6).MarkerLabelProperties.Color = Color.White
        gchart.GetSeriesDrawing(sindexChart7).MarkerLabelProperties.Color = Color.White
        gchart.GetSeriesDrawing(sindexChart8).MarkerLabelProperties.Color = Color.White
        gchart.GetSeriesDrawing(sindexChart9).MarkerLabelProperties.Color = Color.White
        gchart.GetSeriesDrawing(sindexChart10).MarkerLabelProperties.Color = Color.White

        ' Every series line is drawn one unit thick.
        gchart.GetSeriesDrawing(sindexChart1).MarkerLine.Thickness = 1
        gchart.GetSeriesDrawing(sindexChart2).MarkerLine.Thickness = 1
        gchart.GetSeriesDrawing(sindexChart3).MarkerLine.Thickness = 1
        gchart.GetSeriesDrawing(sindexChart4).MarkerLine.Thickness = 1
        gchart.GetSeriesDrawing(sindexChart5).MarkerLine.Thickness = 1
        gchart.GetSeriesDrawing(sindexChart6).MarkerLine.Thickness = 1
        gchart.GetSeriesDrawing(sindexChart7).MarkerLine.Thickness = 1
        gchart.GetSeriesDrawing(sindexChart8).MarkerLine.Thickness = 1
        gchart.GetSeriesDrawing(sindexChart9).MarkerLine.Thickness = 1
        gchart.GetSeriesDrawing(sindexChart10).MarkerLine.Thickness = 1


        ' VerValor switches point value labels and VerMarcador switches point symbols on series
        ' 1..10. The same two flags are applied to series 11..17 below.
        If gstrucChart.VerValor = True Then
            gchart.GetSeriesDrawing(sindexChart1).MarkerLabelsOn = True
            gchart.GetSeriesDrawing(sindexChart2).MarkerLabelsOn = True
            gchart.GetSeriesDrawing(sindexChart3).MarkerLabelsOn = True
            gchart.GetSeriesDrawing(sindexChart4).MarkerLabelsOn = True
            gchart.GetSeriesDrawing(sindexChart5).MarkerLabelsOn = True
            gchart.GetSeriesDrawing(sindexChart6).MarkerLabelsOn = True
            gchart.GetSeriesDrawing(sindexChart7).MarkerLabelsOn = True
            gchart.GetSeriesDrawing(sindexChart8).MarkerLabelsOn = True
            gchart.GetSeriesDrawing(sindexChart9).MarkerLabelsOn = True
            gchart.GetSeriesDrawing(sindexChart10).MarkerLabelsOn = True
        Else
            gchart.GetSeriesDrawing(sindexChart1).MarkerLabelsOn = False
            gchart.GetSeriesDrawing(sindexChart2).MarkerLabelsOn = False
            gchart.GetSeriesDrawing(sindexChart3).MarkerLabelsOn = False
            gchart.GetSeriesDrawing(sindexChart4).MarkerLabelsOn = False
            gchart.GetSeriesDrawing(sindexChart5).MarkerLabelsOn = False
            gchart.GetSeriesDrawing(sindexChart6).MarkerLabelsOn = False
            gchart.GetSeriesDrawing(sindexChart7).MarkerLabelsOn = False
            gchart.GetSeriesDrawing(sindexChart8).MarkerLabelsOn = False
            gchart.GetSeriesDrawing(sindexChart9).MarkerLabelsOn = False
            gchart.GetSeriesDrawing(sindexChart10).MarkerLabelsOn = False
        End If

        If gstrucChart.VerMarcador = True Then

            gchart.GetSeriesDrawing(sindexChart1).SymbolsOn = True
            gchart.GetSeriesDrawing(sindexChart2).SymbolsOn = True
            gchart.GetSeriesDrawing(sindexChart3).SymbolsOn = True
            gchart.GetSeriesDrawing(sindexChart4).SymbolsOn = True
            gchart.GetSeriesDrawing(sindexChart5).SymbolsOn = True
            gchart.GetSeriesDrawing(sindexChart6).SymbolsOn = True
            gchart.GetSeriesDrawing(sindexChart7).SymbolsOn = True
            gchart.GetSeriesDrawing(sindexChart8).SymbolsOn = True
            gchart.GetSeriesDrawing(sindexChart9).SymbolsOn = True
            gchart.GetSeriesDrawing(sindexChart10).SymbolsOn = True
        Else

            gchart.GetSeriesDrawing(sindexChart1).SymbolsOn = False
            gchart.GetSeriesDrawing(sindexChart2).SymbolsOn = False
            gchart.GetSeriesDrawing(sindexChart3).SymbolsOn = False
            gchart.GetSeriesDrawing(sindexChart4).SymbolsOn = False
            gchart.GetSeriesDrawing(sindexChart5).SymbolsOn = False
            gchart.GetSeriesDrawing(sindexChart6).SymbolsOn = False
            gchart.GetSeriesDrawing(sindexChart7).SymbolsOn = False
            gchart.GetSeriesDrawing(sindexChart8).SymbolsOn = False
            gchart.GetSeriesDrawing(sindexChart9).SymbolsOn = False
            gchart.GetSeriesDrawing(sindexChart10).SymbolsOn = False
        End If

        ' Only IDs 2 and 5 add series 11..17, with the same colour, thickness and flag styling as
        ' series 1..10. For IDs 1 and 6 those series stay off the chart.
        Select Case ID_Equipamento

            Case 1, 6

            Case 2, 5

                sindexChart11 = gchart.AddSeries(vbSeries11)
                sindexChart12 = gchart.AddSeries(vbSeries12)
                sindexChart13 = gchart.AddSeries(vbSeries13)
                sindexChart14 = gchart.AddSeries(vbSeries14)
                sindexChart15 = gchart.AddSeries(vbSeries15)
                sindexChart16 = gchart.AddSeries(vbSeries16)
                sindexChart17 = gchart.AddSeries(vbSeries17)

                gchart.GetSeriesDrawing(sindexChart11).MarkerLabelProperties.Color = Color.White
                gchart.GetSeriesDrawing(sindexChart12).MarkerLabelProperties.Color = Color.White
                gchart.GetSeriesDrawing(sindexChart13).MarkerLabelProperties.Color = Color.White
                gchart.GetSeriesDrawing(sindexChart14).MarkerLabelProperties.Color = Color.White
                gchart.GetSeriesDrawing(sindexChart15).MarkerLabelProperties.Color = Color.White
                gchart.GetSeriesDrawing(sindexChart16).MarkerLabelProperties.Color = Color.White
                gchart.GetSeriesDrawing(sindexChart17).MarkerLabelProperties.Color = Color.White


                gchart.GetSeriesDrawing(sindexChart11).MarkerLine.Thickness = 1
                gchart.GetSeriesDrawing(sindexChart12).MarkerLine.Thickness = 1
                gchart.GetSeriesDrawing(sindexChart13).MarkerLine.Thickness = 1
                gchart.GetSeriesDrawing(sindexChart14).MarkerLine.Thickness = 1
                gchart.GetSeriesDrawing(sindexChart15).MarkerLine.Thickness = 1
                gchart.GetSeriesDrawing(sindexChart16).MarkerLine.Thickness = 1
                gchart.GetSeriesDrawing(sindexChart17).MarkerLine.Thickness = 1


                If gstrucChart.VerValor = True Then
                    gchart.GetSeriesDrawing(sindexChart11).MarkerLabelsOn = True
                    gchart.GetSeriesDrawing(sindexChart12).MarkerLabelsOn = True
                    gchart.GetSeriesDrawing(sindexChart13).MarkerLabelsOn = True
                    gchart.GetSeriesDrawing(sindexChart14).MarkerLabelsOn = True
                    gchart.GetSeriesDrawing(sindexChart15).MarkerLabelsOn = True
                    gchart.GetSeriesDrawing(sindexChart16).MarkerLabelsOn = True
                    gchart.GetSeriesDrawing(sindexChart17).MarkerLabelsOn = True
                Else
                    gchart.GetSeriesDrawing(sindexChart11).MarkerLabelsOn = False
                    gchart.GetSeriesDrawing(sindexChart12).MarkerLabelsOn = False
                    gchart.GetSeriesDrawing(sindexChart13).MarkerLabelsOn = False
                    gchart.GetSeriesDrawing(sindexChart14).MarkerLabelsOn = False
                    gchart.GetSeriesDrawing(sindexChart15).MarkerLabelsOn = False
                    gchart.GetSeriesDrawing(sindexChart16).MarkerLabelsOn = False
                    gchart.GetSeriesDrawing(sindexChart17).MarkerLabelsOn = False
                End If

                If gstrucChart.VerMarcador = True Then
                    gchart.GetSeriesDrawing(sindexChart11).SymbolsOn = True
                    gchart.GetSeriesDrawing(sindexChart12).SymbolsOn = True
                    gchart.GetSeriesDrawing(sindexChart13).SymbolsOn = True
                    gchart.GetSeriesDrawing(sindexChart14).SymbolsOn = True
                    gchart.GetSeriesDrawing(sindexChart15).SymbolsOn = True
                    gchart.GetSeriesDrawing(sindexChart16).SymbolsOn = True
                    gchart.GetSeriesDrawing(sindexChart17).SymbolsOn = True
                Else
                    gchart.GetSeriesDrawing(sindexChart11).SymbolsOn = False
                    gchart.GetSeriesDrawing(sindexChart12).SymbolsOn = False
                    gchart.GetSeriesDrawing(sindexChart13).SymbolsOn = False
                    gchart.GetSeriesDrawing(sindexChart14).SymbolsOn = False
                    gchart.GetSeriesDrawing(sindexChart15).SymbolsOn = False
                    gchart.GetSeriesDrawing(sindexChart16).SymbolsOn = False
                    gchart.GetSeriesDrawing(sindexChart17).SymbolsOn = False
                End If

        End Select

        ' Bottom and left margins leave room for the long time labels and the Y values. The time
        ' labels are rotated 270 degrees so they read vertically.
        VbChartWin1.Chart.Grid.MarginAxisBottom = 130   ' saber da aonde partem os valores dos marcadores no eixo
        VbChartWin1.Chart.Grid.MarginAxisLeft = 70

        VbChartWin1.Chart.Grid.AxisX.LabelProperties.RotateAngle = 270

        ' Grid lines on both axes are half transparent and drawn dash-dot.
        VbChartWin1.Chart.Grid.AxisX.GridLineProperties.Transparency = 50
        VbChartWin1.Chart.Grid.AxisY.GridLineProperties.Transparency = 50

        ' Binds the time labels from column 0 of sArray to the X axis points.
        gchart.Grid.AxisX.LabelSeries = vbSeriesLabel

        gchart.Grid.AxisX.GridLineProperties.DashStyle = Drawing.Drawing2D.DashStyle.DashDot
        gchart.Grid.AxisY.GridLineProperties.DashStyle = Drawing.Drawing2D.DashStyle.DashDot

        'TIRA A BORDA E O FUNDO DA LEGENDA DO GRÁFICO
        With gchart.Legend
            .Border.BorderType = Charting.BorderType.None
            .Background.Color = Color.Transparent
            .Background.Transparency = 100
        End With

        ' Recomputes the layout after all series, axis and legend changes so that the redraw uses
        ' them.
        gchart.RecalcLayout()

        ' Releases only the local reference; the chart itself stays on VbChartWin1.
        gchart = Nothing

        ' Pending show flags are checked in a fixed priority order. Only the first flag found set
        ' is cleared and turned into a start of frmMain.tmrFormShow, each with its own Interval
        ' value from 1 to 17. Any other set flags stay set for a later call.
        If gblnShowFormGrafico = True Then
            gblnShowFormGrafico = False
            frmMain.tmrFormShow.Interval = 1
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowFormMonitoracao = True Then
            gblnShowFormMonitoracao = False
            frmMain.tmrFormShow.Interval = 2
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmConfigWUI211 = True Then
            gblnShowfrmConfigWUI211 = False
            frmMain.tmrFormShow.Interval = 3
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmTestComm = True Then
            gblnShowfrmTestComm = False
            frmMain.tmrFormShow.Interval = 4
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmMonitoraAlarme = True Then
            gblnShowfrmMonitoraAlarme = False
            frmMain.tmrFormShow.Interval = 5
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmWMP511 = True Then
            gblnShowfrmWMP511 = False
            frmMain.tmrFormShow.Interval = 6
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmConfigWUC711 = True Then
            gblnShowfrmConfigWUC711 = False
            frmMain.tmrFormShow.Interval = 7
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmWUC711_Dwl_Up = True Then
            gblnShowfrmWUC711_Dwl_Up = False
            frmMain.tmrFormShow.Interval = 8
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmWMB101_Dwl_Up = True Then
            gblnShowfrmWMB101_Dwl_Up = False
            frmMain.tmrFormShow.Interval = 9
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmMonitoraAlarmeWMB101 = True Then
            gblnShowfrmMonitoraAlarmeWMB101 = False
            frmMain.tmrFormShow.Interval = 10
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmConfigWMB101 = True Then
            gblnShowfrmConfigWMB101 = False
            frmMain.tmrFormShow.Interval = 11
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmConfigWUC401 = True Then
            gblnShowfrmConfigWUC401 = False
            frmMain.tmrFormShow.Interval = 12
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWUC401_Dwl_Up = True Then
            gblnShowfrmWUC401_Dwl_Up = False
            frmMain.tmrFormShow.Interval = 13
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarmeWUC401 = True Then
            gblnShowfrmMonitoraAlarmeWUC401 = False
            frmMain.tmrFormShow.Interval = 14
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarmeI200 = True Then
            gblnShowfrmMonitoraAlarmeI200 = False
            frmMain.tmrFormShow.Interval = 15
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmI200_Dwl_Up = True Then
            gblnShowfrmI200_Dwl_Up = False
            frmMain.tmrFormShow.Interval = 16
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigI200 = True Then
            gblnShowfrmConfigI200 = False
            frmMain.tmrFormShow.Interval = 17
            frmMain.tmrFormShow.Enabled = True
        End If


        ' Reached only when every step above completed without jumping to L0.
        FunblnUpdateChartWUI211 = True

        ' Prints the elapsed seconds since Start to the debug output.
        Debug.Print(CStr(DateAndTime.Timer - Start))

        Exit Function

' Error handler, also reached by explicit GoTo after failed reads. Err.Number 9 is the run-time
' error for an array index out of range. In that case the trend is stopped and started again; in
' any other case it is stopped and a localized message is shown. The function returns False on
' both paths.
L0:
        ' DAO handles are closed only if they were assigned. A failure before OpenDatabase leaves
        ' both Nothing, and closing a recordset with a pending AddNew discards that record.
        If Not ObjectRecordSet Is Nothing Then ObjectRecordSet.Close()
        If Not ObjectDataBase Is Nothing Then ObjectDataBase.Close()
        If Err.Number = 9 Then
            'a variavel t521 atinge o limite da tabela e muda o tipo para string zerando o contador
            Call cmdStop_Click(cmdStop, New System.EventArgs())
            ' Restarting right after stopping begins a new trend run through the form's own start
            ' handler.
            Call cmdStart_Click(cmdStart, New System.EventArgs())
        Else
            Call cmdStop_Click(cmdStop, New System.EventArgs())
            MsgBox(GetStrings(358 + gintLanguage), MsgBoxStyle.Critical, Nothing)
        End If

        Exit Function

    End Function


#End Region

End Class
