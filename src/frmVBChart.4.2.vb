' Each call of FunblnUpdateChartWUI211 takes one new sample for the trend. It reads the Modbus
' values, moves the in-memory history sArray back one row and puts the new sample in the last row.
' It stores the same readings as one new record in the trend's DAO history database, then rebuilds
' the chart series, tooltip lists and axis settings from sArray. Column 0 of sArray holds time
' stamps and columns 1 to fintNumOfChan hold channel values; sVecCanalSelected maps each column to
' a channel number 1 to 17, where 17 is the ambient temperature. Form state such as fintIndex,
' fintIndexTotal and the HScrollBar1 range persists between calls, so each successful call
' advances the history by one record, and any caught exception stops the trend.
Imports System.Drawing.Drawing2D
Imports System.Collections.Specialized
Imports System.Windows.Forms
Imports GraphicsServer
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Public Class frmVBChart
    Inherits System.Windows.Forms.Form

#Region "Funções WUI-211" 'Function to Trend Funcionar

    ''' <summary>
    ''' Returns True only when the history path is set and the whole update, including the database
    ''' write and the chart rebuild, finishes. It returns False when the path is Nothing or empty,
    ''' when no channel is enabled, or when an exception is caught. pblnErrorLeitura marks a read
    ''' failure found by the caller. It is combined with the failures found here, and a failed
    ''' sample is stored as zero with a flagged time stamp.
    ''' </summary>
    Public Function FunblnUpdateChartWUI211(ByVal pblnErrorLeitura As Boolean) As Boolean
        ' fblnRet stays False on every early exit and is set to True only as the last step of the
        ' success path.
        Dim fblnRet As Boolean = False
        Dim I As Short = 0
        Dim J As Short = 0
        Dim xTag As String = String.Empty
        ' ws and rs are declared outside the Try so the Finally block can close them when an
        ' exception leaves them open.
        Dim ws As DAO.Database = Nothing
        Dim rs As DAO.Recordset = Nothing

        Try

            ' sintTipoEquip selects which reads, tooltips and series are done. Types 2 and 26 add
            ' the ambient read, types 1 and 6 plot channels 1 to 10, and types 2 and 5 plot
            ' channels 1 to 16 plus the ambient temperature. sNomeTable is the base name of the
            ' history table.
            Dim sintTipoEquip As Integer = 0
            Dim sNomeTable As String = ""
            Dim sngTempo1, sngTempo2 As Single


            ' The whole update runs only when a history file path is set; with Nothing or an empty
            ' path nothing is read, shifted or drawn and False is returned.
            If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) = False Then
                If gstructDadosTrend.strPathFileHistoricoTrend.Length <> 0 Then

                    sngTempo1 = Timer


                    ' Fills sintTipoEquip and sNomeTable by reference; the type is needed this
                    ' early to decide on the extra ambient-temperature read.
                    Call Sub_GetIDandNomeEqui(sintTipoEquip, sNomeTable)

                    ' seriesTemp receives the time stamps from column 0 of sArray and later
                    ' becomes the label series of the X axis, so plotted points are labeled with
                    ' date and time.
                    Dim seriesTemp As New GSNet.SeriesData.Series

                    ' One series per channel is created on every call, so the chart is rebuilt
                    ' from sArray each time rather than appended to.
                    Dim series1 As New GSNet.SeriesData.Series
                    Dim series2 As New GSNet.SeriesData.Series
                    Dim series3 As New GSNet.SeriesData.Series
                    Dim series4 As New GSNet.SeriesData.Series
                    Dim series5 As New GSNet.SeriesData.Series
                    Dim series6 As New GSNet.SeriesData.Series
                    Dim series7 As New GSNet.SeriesData.Series
                    Dim series8 As New GSNet.SeriesData.Series
                    Dim series9 As New GSNet.SeriesData.Series
                    Dim series10 As New GSNet.SeriesData.Series
                    Dim series11 As New GSNet.SeriesData.Series
                    Dim series12 As New GSNet.SeriesData.Series
                    Dim series13 As New GSNet.SeriesData.Series
                    Dim series14 As New GSNet.SeriesData.Series
                    Dim series15 As New GSNet.SeriesData.Series
                    Dim series16 As New GSNet.SeriesData.Series
                    Dim seriesAmb As New GSNet.SeriesData.Series


                    ' These hold the index each series gets from ch.AddSeries; GetSeriesDrawing
                    ' needs that index to style the series.
                    Dim IndexForSerie1 As Integer = 0
                    Dim IndexForSerie2 As Integer = 0
                    Dim IndexForSerie3 As Integer = 0
                    Dim IndexForSerie4 As Integer = 0
                    Dim IndexForSerie5 As Integer = 0
                    Dim IndexForSerie6 As Integer = 0
                    Dim IndexForSerie7 As Integer = 0
                    Dim IndexForSerie8 As Integer = 0
                    Dim IndexForSerie9 As Integer = 0
                    Dim IndexForSerie10 As Integer = 0
                    Dim IndexForSerie11 As Integer = 0
                    Dim IndexForSerie12 As Integer = 0
                    Dim IndexForSerie13 As Integer = 0
                    Dim IndexForSerie14 As Integer = 0
                    Dim IndexForSerie15 As Integer = 0
                    Dim IndexForSerie16 As Integer = 0
                    Dim IndexForSerieAmb As Integer = 0

                    ' Each name is the localized channel word, taken from the string table at 93
                    ' offset by gintLanguage, followed by "_" and the channel number; channel 3,
                    ' for example, gets that word plus "_3".
                    series1.SeriesName = GetStrings(93 + gintLanguage) & "_" & "1"
                    series2.SeriesName = GetStrings(93 + gintLanguage) & "_" & "2"
                    series3.SeriesName = GetStrings(93 + gintLanguage) & "_" & "3"
                    series4.SeriesName = GetStrings(93 + gintLanguage) & "_" & "4"
                    series5.SeriesName = GetStrings(93 + gintLanguage) & "_" & "5"
                    series6.SeriesName = GetStrings(93 + gintLanguage) & "_" & "6"
                    series7.SeriesName = GetStrings(93 + gintLanguage) & "_" & "7"
                    series8.SeriesName = GetStrings(93 + gintLanguage) & "_" & "8"
                    series9.SeriesName = GetStrings(93 + gintLanguage) & "_" & "9"
                    series10.SeriesName = GetStrings(93 + gintLanguage) & "_" & "10"
                    series11.SeriesName = GetStrings(93 + gintLanguage) & "_" & "11"
                    series12.SeriesName = GetStrings(93 + gintLanguage) & "_" & "12"
                    series13.SeriesName = GetStrings(93 + gintLanguage) & "_" & "13"
                    series14.SeriesName = GetStrings(93 + gintLanguage) & "_" & "14"
                    series15.SeriesName = GetStrings(93 + gintLanguage) & "_" & "15"
                    series16.SeriesName = GetStrings(93 + gintLanguage) & "_" & "16"
                    ' The ambient-temperature series keeps a fixed, non-localized name.
                    seriesAmb.SeriesName = "Temp_Amb"


                    ' A local copy lets failures found during this call be added to the caller's
                    ' flag; once True it stays True for the rest of the call.
                    Dim pblnError As Boolean = pblnErrorLeitura

                    ' A failed read does not abort the update. It only marks the sample as
                    ' erroneous, which later zeroes the stored values and puts two asterisks
                    ' before the time stamp.
                    If FunBln_GetDataFromModbusTable() = False Then
                        pblnError = True
                    End If


                    ' Only types 2 and 26 read the "TAMB" value separately; a failure here also
                    ' marks the whole sample as erroneous.
                    If sintTipoEquip = 2 Or sintTipoEquip = 26 Then
                        If FunBln_GetEachDataFromModbusTable("TAMB") = False Then
                            pblnError = True
                        End If
                    End If

                    'Adaptação do Sensoguard X
                    Call Funbln_RefreshQtdChannelEnabled()

                    'Os valores são deslocados uma posição para trás
                    'perdendo assim o primeiro valor.
                    'Deslocando os valores
                    For J = 0 To fintNumOfChan
                        ' Every column, including the time stamp column 0, moves one row toward
                        ' index 0. This drops row 0 and frees row fintQtdPontos for the new
                        ' sample, so sArray needs fintQtdPontos + 1 rows. With fintQtdPontos = 3,
                        ' rows 1, 2 and 3 move to rows 0, 1 and 2, and row 3 is overwritten below.
                        ' The column count is fintNumOfChan as it stands after
                        ' Funbln_RefreshQtdChannelEnabled.
                        For I = 0 To fintQtdPontos - 1 Step 1
                            sArray(I, J) = sArray(I + 1, J)
                        Next
                    Next

                    ' With no channel the trend stops and the update ends here, returning False.
                    If fintNumOfChan = 0 Then
                        ' The shift has already happened at this point. Stopping goes through the
                        ' Stop button's handler, and since no database has been opened yet,
                        ' Finally has nothing to close.
                        MsgBox("Nenhum canal habilitado. A função Trend irá parar.", MsgBoxStyle.Information)
                        Call cmdStop_Click(cmdStop, New System.EventArgs())
                        Return fblnRet
                    End If
                    ' Index 0 is not assigned because column 0 holds the time stamp; indices 1 to
                    ' fintNumOfChan receive the channel number shown in each column. ReDim without
                    ' Preserve resets the mapping on each call.
                    ReDim sVecCanalSelected(fintNumOfChan)


                    ' The value boxes are cleared from index 1 up. Only the boxes of channels that
                    ' get a column below are filled again, so boxes of unselected channels stay
                    ' empty.
                    For I = 1 To fArrayOfTextBox.Length - 1 Step 1
                        fArrayOfTextBox(I).Text = String.Empty
                    Next


                    'Grava no Arquivo mdb
                    Dim strSQL As String = String.Empty

                    ' The database is opened on every call and closed before the chart work, so
                    ' the history file is not held open between samples.
                    ws = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

                    ' Refreshes sintTipoEquip and sNomeTable right before the table name goes into
                    ' the query.
                    Call Sub_GetIDandNomeEqui(sintTipoEquip, sNomeTable)

                    ' The table name is the equipment name with "_Grafico" appended, in brackets
                    ' so names with spaces or symbols still parse; with sNomeTable = "X" the query
                    ' reads [X_Grafico].
                    strSQL = "SELECT * FROM [" & sNomeTable & "_Grafico] ;"
                    rs = ws.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                    ' A dynaset is opened so AddNew can append one row; every field set from here
                    ' until Update belongs to this single new record.
                    rs.AddNew()
                    ' Sequencia and Index place the record in the current run; Index takes
                    ' fintIndex before the increment further down.
                    rs.Fields("Sequencia").Value = fintSequencia
                    rs.Fields("Index").Value = fintIndex

                    ' IndexTotal is incremented before it is written, so a counter starting at 0
                    ' gives the first record IndexTotal 1.
                    fintIndexTotal += 1

                    rs.Fields("IndexTotal").Value = fintIndexTotal

                    ' The scroll bar range ends at the index of the record being written, and the
                    ' thumb is put there, so it shows the newest sample. With fintIndex = 5, the
                    ' record gets Index 5 and the scroll bar runs 0 to 5 at position 5; fintIndex
                    ' then becomes 6.
                    HScrollBar1.Minimum = 0
                    HScrollBar1.Maximum = fintIndex
                    HScrollBar1.Value = fintIndex

                    ' The sequence size and the chart's count of history points are both set to
                    ' the index of the record being written.
                    gstructDadosTrend.sintSizeSequencia = fintIndex
                    gstrucChart.TPontosHis = gstructDadosTrend.sintSizeSequencia

                    ' Varredura and Tipo_Grafico store the scan value and chart type in effect
                    ' when this sample was taken.
                    rs.Fields("Varredura").Value = fintVarredura

                    rs.Fields("Tipo_Grafico").Value = fintTypeOfChart

                    ' The increment comes after the scroll bar and record fields, so the next call
                    ' writes the next index.
                    fintIndex += 1

                    For J = 0 To fintNumOfChan
                        ' Column 0 gets the time stamp of the new sample, and each column from 1
                        ' up receives one channel value.
                        If J = 0 Then
                            If pblnError = True Then
                                ' The " **" prefix marks a sample taken with a read error, whose
                                ' values are stored as zero; a good sample gets a single space
                                ' instead. The format is day/month/two-digit year and 24-hour
                                ' time, with no leading zero on day and month.
                                sArray(fintQtdPontos, 0) = " **" & VB6.Format(Date.Now, "d/M/yy HH:mm:ss")
                            Else
                                sArray(fintQtdPontos, 0) = " " & VB6.Format(Date.Now, "d/M/yy HH:mm:ss")
                            End If

                        Else
                            ' The chain binds column J to the first channel, tried from 1 to 16
                            ' and then the ambient temperature, whose check box is ticked and for
                            ' which funblnChecaCanal returns False. Each branch follows the same
                            ' pattern: zero the reading on error, copy it into sArray and the
                            ' channel's text box, record the channel number, and build the
                            ' database field name "Canal_" plus that number.
                            If chkCanal_1.Checked = True And funblnChecaCanal(1) = False Then
                                If pblnError = True Then
                                    ' Zeroing overwrites the reading itself in fVecValorLeitura,
                                    ' so the text box and the database record also get 0, not only
                                    ' the chart.
                                    fVecValorLeitura(1).valor = 0
                                End If
                                ' The value goes into row fintQtdPontos, which the shift above has
                                ' freed.
                                sArray(fintQtdPontos, J) = fVecValorLeitura(1).valor
                                fArrayOfTextBox(1).Text = fVecValorLeitura(1).valor
                                ' This records which channel column J shows; all later series,
                                ' tooltip and database lookups for the column go through this
                                ' mapping.
                                sVecCanalSelected(J) = 1
                                xTag = "Canal_" & sVecCanalSelected(J)
                            ElseIf chkCanal_2.Checked = True And funblnChecaCanal(2) = False Then
                                If pblnError = True Then
                                    fVecValorLeitura(2).valor = 0
                                End If
                                sArray(fintQtdPontos, J) = fVecValorLeitura(2).valor
                                fArrayOfTextBox(2).Text = fVecValorLeitura(2).valor
                                sVecCanalSelected(J) = 2
                                xTag = "Canal_" & sVecCanalSelected(J)
                            ElseIf chkCanal_3.Checked = True And funblnChecaCanal(3) = False Then
                                If pblnError = True Then
                                    fVecValorLeitura(3).valor = 0
                                End If
                                sArray(fintQtdPontos, J) = fVecValorLeitura(3).valor
                                fArrayOfTextBox(3).Text = fVecValorLeitura(3).valor
                                sVecCanalSelected(J) = 3
                                xTag = "Canal_" & sVecCanalSelected(J)
                            ElseIf chkCanal_4.Checked = True And funblnChecaCanal(4) = False Then
                                If pblnError = True Then
                                    fVecValorLeitura(4).valor = 0
                                End If
                                sArray(fintQtdPontos, J) = fVecValorLeitura(4).valor
                                fArrayOfTextBox(4).Text = fVecValorLeitura(4).valor
                                sVecCanalSelected(J) = 4
                                xTag = "Canal_" & sVecCanalSelected(J)
                            ElseIf chkCanal_5.Checked = True And funblnChecaCanal(5) = False Then
                                If pblnError = True Then
                                    fVecValorLeitura(5).valor = 0
                                End If
                                sArray(fintQtdPontos, J) = fVecValorLeitura(5).valor
                                fArrayOfTextBox(5).Text = fVecValorLeitura(5).valor
                                sVecCanalSelected(J) = 5
                                xTag = "Canal_" & sVecCanalSelected(J)
                            ElseIf chkCanal_6.Checked = True And funblnChecaCanal(6) = False Then
                                If pblnError = True Then
                                    fVecValorLeitura(6).valor = 0
                                End If
                                sArray(fintQtdPontos, J) = fVecValorLeitura(6).valor
                                fArrayOfTextBox(6).Text = fVecValorLeitura(6).valor
                                sVecCanalSelected(J) = 6
                                xTag = "Canal_" & sVecCanalSelected(J)
                            ElseIf chkCanal_7.Checked = True And funblnChecaCanal(7) = False Then
                                If pblnError = True Then
                                    fVecValorLeitura(7).valor = 0
                                End If
                                sArray(fintQtdPontos, J) = fVecValorLeitura(7).valor
                                fArrayOfTextBox(7).Text = fVecValorLeitura(7).valor
                                sVecCanalSelected(J) = 7
                                xTag = "Canal_" & sVecCanalSelected(J)
                            ElseIf chkCanal_8.Checked = True And funblnChecaCanal(8) = False Then
                                If pblnError = True Then
                                    fVecValorLeitura(8).valor = 0
                                End If
                                sArray(fintQtdPontos, J) = fVecValorLeitura(8).valor
                                fArrayOfTextBox(8).Text = fVecValorLeitura(8).valor
                                sVecCanalSelected(J) = 8
                                xTag = "Canal_" & sVecCanalSelected(J)
                            ElseIf chkCanal_9.Checked = True And funblnChecaCanal(9) = False Then
                                If pblnError = True Then
                                    fVecValorLeitura(9).valor = 0
                                End If
                                sArray(fintQtdPontos, J) = fVecValorLeitura(9).valor
                                fArrayOfTextBox(9).Text = fVecValorLeitura(9).valor
                                sVecCanalSelected(J) = 9
                                xTag = "Canal_" & sVecCanalSelected(J)
                            ElseIf chkCanal_10.Checked = True And funblnChecaCanal(10) = False Then
                                If pblnError = True Then
                                    fVecValorLeitura(10).valor = 0
                                End If
                                sArray(fintQtdPontos, J) = fVecValorLeitura(10).valor
                                fArrayOfTextBox(10).Text = fVecValorLeitura(10).valor
                                sVecCanalSelected(J) = 10
                                xTag = "Canal_" & sVecCanalSelected(J)
                            ElseIf chkCanal_11.Checked = True And funblnChecaCanal(11) = False Then
                                If pblnError = True Then
                                    fVecValorLeitura(11).valor = 0
                                End If
                                sArray(fintQtdPontos, J) = fVecValorLeitura(11).valor
                                fArrayOfTextBox(11).Text = fVecValorLeitura(11).valor
                                sVecCanalSelected(J) = 11
                                xTag = "Canal_" & sVecCanalSelected(J)
                            ElseIf chkCanal_12.Checked = True And funblnChecaCanal(12) = False Then
                                If pblnError = True Then
                                    fVecValorLeitura(12).valor = 0
                                End If
                                sArray(fintQtdPontos, J) = fVecValorLeitura(12).valor
                                fArrayOfTextBox(12).Text = fVecValorLeitura(12).valor
                                sVecCanalSelected(J) = 12
                                xTag = "Canal_" & sVecCanalSelected(J)
                            ElseIf chkCanal_13.Checked = True And funblnChecaCanal(13) = False Then
                                If pblnError = True Then
                                    fVecValorLeitura(13).valor = 0
                                End If
                                sArray(fintQtdPontos, J) = fVecValorLeitura(13).valor
                                fArrayOfTextBox(13).Text = fVecValorLeitura(13).valor
                                sVecCanalSelected(J) = 13
                                xTag = "Canal_" & sVecCanalSelected(J)
                            ElseIf chkCanal_14.Checked = True And funblnChecaCanal(14) = False Then
                                If pblnError = True Then
                                    fVecValorLeitura(14).valor = 0
                                End If
                                sArray(fintQtdPontos, J) = fVecValorLeitura(14).valor
                                fArrayOfTextBox(14).Text = fVecValorLeitura(14).valor
                                sVecCanalSelected(J) = 14
                                xTag = "Canal_" & sVecCanalSelected(J)
                            ElseIf chkCanal_15.Checked = True And funblnChecaCanal(15) = False Then
                                If pblnError = True Then
                                    fVecValorLeitura(15).valor = 0
                                End If
                                sArray(fintQtdPontos, J) = fVecValorLeitura(15).valor
                                fArrayOfTextBox(15).Text = fVecValorLeitura(15).valor
                                sVecCanalSelected(J) = 15
                                xTag = "Canal_" & sVecCanalSelected(J)
                            ElseIf chkCanal_16.Checked = True And funblnChecaCanal(16) = False Then
                                If pblnError = True Then
                                    fVecValorLeitura(16).valor = 0
                                End If
                                sArray(fintQtdPontos, J) = fVecValorLeitura(16).valor
                                fArrayOfTextBox(16).Text = fVecValorLeitura(16).valor
                                sVecCanalSelected(J) = 16
                                xTag = "Canal_" & sVecCanalSelected(J)
                            ElseIf chkTempAmb.Checked = True And funblnChecaCanal(17) = False Then
                                If pblnError = True Then
                                    fVecValorLeitura(17).valor = 0
                                End If
                                sArray(fintQtdPontos, J) = fVecValorLeitura(17).valor
                                fArrayOfTextBox(17).Text = fVecValorLeitura(17).valor
                                sVecCanalSelected(J) = 17
                                ' The ambient temperature uses the field name "TempAmbiente"
                                ' instead of the "Canal_" pattern.
                                xTag = "TempAmbiente"
                            End If
                            Dim xTag2 As String
                            ' Unit field names follow "Unidade_C_" plus the channel number, for
                            ' example "Unidade_C_4" for channel 4.
                            xTag2 = "Unidade_C_" & sVecCanalSelected(J)
                            ' The stored value is read from fVecValorLeitura through the mapping,
                            ' so it is the same value, zeroed on error, that went into sArray.
                            rs.Fields(CStr(xTag)).Value = fVecValorLeitura(sVecCanalSelected(J)).valor
                            ' Date_Time is one field per record, so it is overwritten for each
                            ' column and ends with the reading time of the last column's channel.
                            rs.Fields("Date_Time").Value = fVecValorLeitura(sVecCanalSelected(J)).datatime
                            ' No unit is stored for the ambient temperature, so channel 17 has no
                            ' unit field.
                            If sVecCanalSelected(J) <> 17 Then
                                rs.Fields(CStr(xTag2)).Value = FunStrGetUnidade(sVecCanalSelected(J))
                            End If
                        End If

                    Next

                    ' Tipo_Equip is set last, then Update commits the single new record.
                    rs.Fields("Tipo_Equip").Value = sintTipoEquip
                    rs.Update()
                    rs.Close()
                    ' Setting rs and ws to Nothing after closing them keeps the Finally block from
                    ' closing them a second time.
                    rs = Nothing

                    ws.Close()
                    ws = Nothing

                    ' The chart type is applied after the record is saved and before the series
                    ' are rebuilt.
                    Call sub_SelectTipoGrafico()


                    ' There are seventeen lists, indices 0 to 16: channel n uses list n - 1, so
                    ' the ambient temperature (channel 17) uses list 16. They are created anew on
                    ' each call, so they hold only the current contents of sArray.
                    ReDim toolTips(16)

                    For I = 0 To 16
                        toolTips(I) = New System.Collections.Specialized.StringCollection
                    Next I

                    ' The equipment type decides which channels get series data; types 3 and 4
                    ' fill none, so their series stay empty.
                    Select Case sintTipoEquip
                        Case 1, 6
                            'WUR201, WUI201, WUC301
                            'Para criar os tooltips para os Canais de Ventilação
                            For J = 0 To fintNumOfChan
                                ' The walk covers rows 0 to fintQtdPontos - 1 of every column.
                                ' Column 0 feeds seriesTemp, and the other columns feed the
                                ' tooltip list and series of their mapped channel.
                                For I = 0 To fintQtdPontos - 1 Step 1
                                    If J <> 0 Then
                                        ' The tooltip text is the localized channel word, the
                                        ' channel number, the value and the text of the unit label
                                        ' at column J. For types 1 and 6, channels above 10 still
                                        ' get a tooltip in this form, but no series data, since
                                        ' the chain below ends at channel 10.
                                        toolTips(sVecCanalSelected(J) - 1).Add(GetStrings(93 + gintLanguage) & " " & sVecCanalSelected(J) & ": " & sArray(I, J) & " " & fArrayOfUnitLabel(J).Text)
                                    End If

                                    If J = 0 Then
                                        ' seriesTemp gets the time stamp text for types 1, 2, 5
                                        ' and 6, and the X axis later uses it as labels.
                                        seriesTemp.SetValue(9, I, sArray(I, J))
                                    ElseIf sVecCanalSelected(J) = 1 Then
                                        series1.SetValue(1, I, sArray(I, J))
                                    ElseIf sVecCanalSelected(J) = 2 Then
                                        series2.SetValue(1, I, sArray(I, J))
                                    ElseIf sVecCanalSelected(J) = 3 Then
                                        series3.SetValue(1, I, sArray(I, J))
                                    ElseIf sVecCanalSelected(J) = 4 Then
                                        series4.SetValue(1, I, sArray(I, J))
                                    ElseIf sVecCanalSelected(J) = 5 Then
                                        series5.SetValue(1, I, sArray(I, J))
                                    ElseIf sVecCanalSelected(J) = 6 Then
                                        series6.SetValue(1, I, sArray(I, J))
                                    ElseIf sVecCanalSelected(J) = 7 Then
                                        series7.SetValue(1, I, sArray(I, J))
                                    ElseIf sVecCanalSelected(J) = 8 Then
                                        series8.SetValue(1, I, sArray(I, J))
                                    ElseIf sVecCanalSelected(J) = 9 Then
                                        series9.SetValue(1, I, sArray(I, J))
                                    ElseIf sVecCanalSelected(J) = 10 Then
                                        series10.SetValue(1, I, sArray(I, J))
                                    End If

                                Next I
                            Next J
                        ' This is the same walk as above, but it also covers channels 11 to 16 and
                        ' the ambient temperature.
                        Case 2, 5
                            'CMT-R00 e WUI-211
                            'Para criar os tooltips para os Canais de Ventilação

                            For J = 0 To fintNumOfChan
                                For I = 0 To fintQtdPontos - 1 Step 1
                                    If J <> 0 Then
                                        ' The ambient channel gets a fixed tooltip in degrees
                                        ' Celsius instead of the unit label; a value of 23.5 gives
                                        ' "Temp Ambiente: 23.5 ºC".
                                        If sVecCanalSelected(J) = 17 Then
                                            'Temperatura Ambiente
                                            toolTips(sVecCanalSelected(J) - 1).Add("Temp Ambiente: " & sArray(I, J) & " ºC")
                                        Else
                                            toolTips(sVecCanalSelected(J) - 1).Add(GetStrings(93 + gintLanguage) & " " & sVecCanalSelected(J) & ": " & sArray(I, J) & " " & fArrayOfUnitLabel(J).Text)
                                        End If
                                    End If

                                    If J = 0 Then
                                        seriesTemp.SetValue(9, I, sArray(I, J))
                                    ElseIf sVecCanalSelected(J) = 1 Then
                                        series1.SetValue(1, I, sArray(I, J))
                                    ElseIf sVecCanalSelected(J) = 2 Then
                                        series2.SetValue(1, I, sArray(I, J))
                                    ElseIf sVecCanalSelected(J) = 3 Then
                                        series3.SetValue(1, I, sArray(I, J))
                                    ElseIf sVecCanalSelected(J) = 4 Then
                                        series4.SetValue(1, I, sArray(I, J))
                                    ElseIf sVecCanalSelected(J) = 5 Then
                                        series5.SetValue(1, I, sArray(I, J))
                                    ElseIf sVecCanalSelected(J) = 6 Then
                                        series6.SetValue(1, I, sArray(I, J))
                                    ElseIf sVecCanalSelected(J) = 7 Then
                                        series7.SetValue(1, I, sArray(I, J))
                                    ElseIf sVecCanalSelected(J) = 8 Then
                                        series8.SetValue(1, I, sArray(I, J))
                                    ElseIf sVecCanalSelected(J) = 9 Then
                                        series9.SetValue(1, I, sArray(I, J))
                                    ElseIf sVecCanalSelected(J) = 10 Then
                                        series10.SetValue(1, I, sArray(I, J))
                                    ElseIf sVecCanalSelected(J) = 11 Then
                                        series11.SetValue(1, I, sArray(I, J))
                                    ElseIf sVecCanalSelected(J) = 12 Then
                                        series12.SetValue(1, I, sArray(I, J))
                                    ElseIf sVecCanalSelected(J) = 13 Then
                                        series13.SetValue(1, I, sArray(I, J))
                                    ElseIf sVecCanalSelected(J) = 14 Then
                                        series14.SetValue(1, I, sArray(I, J))
                                    ElseIf sVecCanalSelected(J) = 15 Then
                                        series15.SetValue(1, I, sArray(I, J))
                                    ElseIf sVecCanalSelected(J) = 16 Then
                                        series16.SetValue(1, I, sArray(I, J))
                                    ElseIf sVecCanalSelected(J) = 17 Then
                                        ' The ambient temperature goes into its own series, which
                                        ' has the fixed name set above.
                                        seriesAmb.SetValue(1, I, sArray(I, J))
                                    End If

                                Next I

                            Next J
                        ' No series are filled for these types; series 1 to 10 are still added to
                        ' the chart below, but empty.
                        Case 3, 4
                            'Outros

                    End Select


                    ' ch refers to the chart of VbChartWin1, and the code below uses both names
                    ' for the same chart.
                    Dim ch As GSNet.Charting.Chart = VbChartWin1.Chart

                    ' All series are removed first, so the ones added below replace those of the
                    ' previous call instead of piling up.
                    ch.RemoveAllSeries()

                    'add series to the chart
                    VbChartWin1.Chart.Grid.AxisX.AxisMode = GSNet.Charting.AxisMode.Logical
                    ' The X axis gets a logarithmic scale type and is positioned at the minimum
                    ' axis value; its labels come from seriesTemp, set further down.
                    DirectCast(VbChartWin1.Chart.Grid.AxisX, GSNet.Charting.AxisLinear).AxisScale = GSNet.Charting.AxisScaleType.Logarithmic
                    DirectCast(VbChartWin1.Chart.Grid.AxisX, GSNet.Charting.Axis2DLinear).AxisPosition = GSNet.Charting.AxisPositionType.MinAxisValue

                    'Formata números do eixo X 
                    VbChartWin1.Chart.Grid.AxisX.LabelFormatMask = "#0.##"
                    ' Both axes show numbers with at least one integer digit and up to two
                    ' decimals, so 3.14159 shows as 3.14 and 0.5 as 0.5.
                    VbChartWin1.Chart.Grid.AxisY.LabelFormatMask = "#0.##"


                    ' TipoEscala 1 selects the user scale: the Y limits, tick count and grid lines
                    ' come from gstrucChart, and the Y axis is logarithmic.
                    If gstrucChart.TipoEscala = 1 Then ' Usuario
                        DirectCast(VbChartWin1.Chart.Grid.AxisY, GSNet.Charting.AxisLinear).AxisScale = GSNet.Charting.AxisScaleType.Logarithmic
                        DirectCast(VbChartWin1.Chart.Grid.AxisY, GSNet.Charting.AxisLinear).MaxAxisValueUser = gstrucChart.EsUsVMaxY
                        DirectCast(VbChartWin1.Chart.Grid.AxisY, GSNet.Charting.AxisLinear).MinAxisValueUser = gstrucChart.EsUsVMinY
                        DirectCast(VbChartWin1.Chart.Grid.AxisY, GSNet.Charting.AxisLinear).MajorTickCount = gstrucChart.EsUsDivY
                        VbChartWin1.Chart.Grid.AxisX.GridLinesOn = gstrucChart.VerGridX
                        VbChartWin1.Chart.Grid.AxisY.GridLinesOn = gstrucChart.VerGridY
                    Else ' Automatico
                        ' The automatic scale uses a linear Y axis with 10 major ticks. The
                        ' current axis range, tick count and grid settings are copied back into
                        ' gstrucChart, so a later switch to the user scale starts from the values
                        ' now in effect.
                        DirectCast(VbChartWin1.Chart.Grid.AxisY, GSNet.Charting.AxisLinear).AxisScale = GSNet.Charting.AxisScaleType.Linear
                        DirectCast(VbChartWin1.Chart.Grid.AxisY, GSNet.Charting.AxisLinear).MajorTickCount = 10
                        gstrucChart.EsUsVMaxY = DirectCast(VbChartWin1.Chart.Grid.AxisY, GSNet.Charting.AxisLinear).GetActiveMaxValue
                        gstrucChart.EsUsVMinY = DirectCast(VbChartWin1.Chart.Grid.AxisY, GSNet.Charting.AxisLinear).GetActiveMinValue
                        gstrucChart.EsUsDivY = DirectCast(VbChartWin1.Chart.Grid.AxisY, GSNet.Charting.AxisLinear).MajorTickCount
                        gstrucChart.VerGridX = VbChartWin1.Chart.Grid.AxisX.GridLinesOn
                        gstrucChart.VerGridY = VbChartWin1.Chart.Grid.AxisY.GridLinesOn
                    End If

                    ' The X axis gets 8 major ticks in both scale modes.
                    DirectCast(VbChartWin1.Chart.Grid.AxisX, GSNet.Charting.AxisLinear).MajorTickCount = 8
                    'Define Cor de fundo do gráfico 
                    VbChartWin1.Chart.Grid.AxisBackground.Color = gstrucChart.CorFundo

                    ' Series 1 to 10 are added for every equipment type, and the index returned by
                    ' AddSeries is what the styling below addresses.
                    IndexForSerie1 = ch.AddSeries(series1)
                    IndexForSerie2 = ch.AddSeries(series2)
                    IndexForSerie3 = ch.AddSeries(series3)
                    IndexForSerie4 = ch.AddSeries(series4)
                    IndexForSerie5 = ch.AddSeries(series5)
                    IndexForSerie6 = ch.AddSeries(series6)
                    IndexForSerie7 = ch.AddSeries(series7)
                    IndexForSerie8 = ch.AddSeries(series8)
                    IndexForSerie9 = ch.AddSeries(series9)
                    IndexForSerie10 = ch.AddSeries(series10)

                    '*** Define a cor do MarkerLabel para BRANCO
                    DirectCast(ch.GetSeriesDrawing(IndexForSerie1).MarkerLabelProperties, GSNet.Charting.TextPainter).Color = System.Drawing.Color.White
                    DirectCast(ch.GetSeriesDrawing(IndexForSerie2).MarkerLabelProperties, GSNet.Charting.TextPainter).Color = System.Drawing.Color.White
                    DirectCast(ch.GetSeriesDrawing(IndexForSerie3).MarkerLabelProperties, GSNet.Charting.TextPainter).Color = System.Drawing.Color.White
                    DirectCast(ch.GetSeriesDrawing(IndexForSerie4).MarkerLabelProperties, GSNet.Charting.TextPainter).Color = System.Drawing.Color.White
                    DirectCast(ch.GetSeriesDrawing(IndexForSerie5).MarkerLabelProperties, GSNet.Charting.TextPainter).Color = System.Drawing.Color.White
                    DirectCast(ch.GetSeriesDrawing(IndexForSerie6).MarkerLabelProperties, GSNet.Charting.TextPainter).Color = System.Drawing.Color.White
                    DirectCast(ch.GetSeriesDrawing(IndexForSerie7).MarkerLabelProperties, GSNet.Charting.TextPainter).Color = System.Drawing.Color.White
                    DirectCast(ch.GetSeriesDrawing(IndexForSerie8).MarkerLabelProperties, GSNet.Charting.TextPainter).Color = System.Drawing.Color.White
                    DirectCast(ch.GetSeriesDrawing(IndexForSerie9).MarkerLabelProperties, GSNet.Charting.TextPainter).Color = System.Drawing.Color.White
                    DirectCast(ch.GetSeriesDrawing(IndexForSerie10).MarkerLabelProperties, GSNet.Charting.TextPainter).Color = System.Drawing.Color.White

                    ' All ten series get a marker line thickness of 1.
                    ch.GetSeriesDrawing(IndexForSerie1).MarkerLine.Thickness = 1
                    ch.GetSeriesDrawing(IndexForSerie2).MarkerLine.Thickness = 1
                    ch.GetSeriesDrawing(IndexForSerie3).MarkerLine.Thickness = 1
                    ch.GetSeriesDrawing(IndexForSerie4).MarkerLine.Thickness = 1
                    ch.GetSeriesDrawing(IndexForSerie5).MarkerLine.Thickness = 1
                    ch.GetSeriesDrawing(IndexForSerie6).MarkerLine.Thickness = 1
                    ch.GetSeriesDrawing(IndexForSerie7).MarkerLine.Thickness = 1
                    ch.GetSeriesDrawing(IndexForSerie8).MarkerLine.Thickness = 1
                    ch.GetSeriesDrawing(IndexForSerie9).MarkerLine.Thickness = 1
                    ch.GetSeriesDrawing(IndexForSerie10).MarkerLine.Thickness = 1

                    ' VerValor decides whether each point shows its value as a label, and
                    ' VerMarcador below decides whether point symbols are drawn. Both are set
                    ' explicitly to True or False on each call, so turning an option off takes
                    ' effect on the next update.
                    If gstrucChart.VerValor Then ' Se a seleçao é para visualizar os rótulos do ponto amostrado no grafico
                        ch.GetSeriesDrawing(IndexForSerie1).MarkerLabelsOn = True
                        ch.GetSeriesDrawing(IndexForSerie2).MarkerLabelsOn = True
                        ch.GetSeriesDrawing(IndexForSerie3).MarkerLabelsOn = True
                        ch.GetSeriesDrawing(IndexForSerie4).MarkerLabelsOn = True
                        ch.GetSeriesDrawing(IndexForSerie5).MarkerLabelsOn = True
                        ch.GetSeriesDrawing(IndexForSerie6).MarkerLabelsOn = True
                        ch.GetSeriesDrawing(IndexForSerie7).MarkerLabelsOn = True
                        ch.GetSeriesDrawing(IndexForSerie8).MarkerLabelsOn = True
                        ch.GetSeriesDrawing(IndexForSerie9).MarkerLabelsOn = True
                        ch.GetSeriesDrawing(IndexForSerie10).MarkerLabelsOn = True
                    Else
                        ch.GetSeriesDrawing(IndexForSerie1).MarkerLabelsOn = False
                        ch.GetSeriesDrawing(IndexForSerie2).MarkerLabelsOn = False
                        ch.GetSeriesDrawing(IndexForSerie3).MarkerLabelsOn = False
                        ch.GetSeriesDrawing(IndexForSerie4).MarkerLabelsOn = False
                        ch.GetSeriesDrawing(IndexForSerie5).MarkerLabelsOn = False
                        ch.GetSeriesDrawing(IndexForSerie6).MarkerLabelsOn = False
                        ch.GetSeriesDrawing(IndexForSerie7).MarkerLabelsOn = False
                        ch.GetSeriesDrawing(IndexForSerie8).MarkerLabelsOn = False
                        ch.GetSeriesDrawing(IndexForSerie9).MarkerLabelsOn = False
                        ch.GetSeriesDrawing(IndexForSerie10).MarkerLabelsOn = False
                    End If

                    If gstrucChart.VerMarcador Then
                        ch.GetSeriesDrawing(IndexForSerie1).SymbolsOn = True
                        ch.GetSeriesDrawing(IndexForSerie2).SymbolsOn = True
                        ch.GetSeriesDrawing(IndexForSerie3).SymbolsOn = True
                        ch.GetSeriesDrawing(IndexForSerie4).SymbolsOn = True
                        ch.GetSeriesDrawing(IndexForSerie5).SymbolsOn = True
                        ch.GetSeriesDrawing(IndexForSerie6).SymbolsOn = True
                        ch.GetSeriesDrawing(IndexForSerie7).SymbolsOn = True
                        ch.GetSeriesDrawing(IndexForSerie8).SymbolsOn = True
                        ch.GetSeriesDrawing(IndexForSerie9).SymbolsOn = True
                        ch.GetSeriesDrawing(IndexForSerie10).SymbolsOn = True
                    Else
                        ch.GetSeriesDrawing(IndexForSerie1).SymbolsOn = False
                        ch.GetSeriesDrawing(IndexForSerie2).SymbolsOn = False
                        ch.GetSeriesDrawing(IndexForSerie3).SymbolsOn = False
                        ch.GetSeriesDrawing(IndexForSerie4).SymbolsOn = False
                        ch.GetSeriesDrawing(IndexForSerie5).SymbolsOn = False
                        ch.GetSeriesDrawing(IndexForSerie6).SymbolsOn = False
                        ch.GetSeriesDrawing(IndexForSerie7).SymbolsOn = False
                        ch.GetSeriesDrawing(IndexForSerie8).SymbolsOn = False
                        ch.GetSeriesDrawing(IndexForSerie9).SymbolsOn = False
                        ch.GetSeriesDrawing(IndexForSerie10).SymbolsOn = False

                    End If

                    ' Only types 2 and 5 add series 11 to 16 and the ambient series, styled like
                    ' series 1 to 10; for the other types these channels have no series on the
                    ' chart.
                    Select Case sintTipoEquip
                        Case 1
                            'WUR201, WUC301, WUI101
                        Case 2, 5
                            'CMT-R00, WUI-211
                            IndexForSerie11 = ch.AddSeries(series11)
                            ' Each AddSeries index is kept so the same styling steps used for
                            ' series 1 to 10 can address these seven series.
                            IndexForSerie12 = ch.AddSeries(series12)
                            IndexForSerie13 = ch.AddSeries(series13)
                            IndexForSerie14 = ch.AddSeries(series14)
                            IndexForSerie15 = ch.AddSeries(series15)
                            IndexForSerie16 = ch.AddSeries(series16)
                            IndexForSerieAmb = ch.AddSeries(seriesAmb)

                            '*** Define a cor do MarkerLabel para BRANCO
                            DirectCast(ch.GetSeriesDrawing(IndexForSerie11).MarkerLabelProperties, GSNet.Charting.TextPainter).Color = System.Drawing.Color.White
                            DirectCast(ch.GetSeriesDrawing(IndexForSerie12).MarkerLabelProperties, GSNet.Charting.TextPainter).Color = System.Drawing.Color.White
                            DirectCast(ch.GetSeriesDrawing(IndexForSerie13).MarkerLabelProperties, GSNet.Charting.TextPainter).Color = System.Drawing.Color.White
                            DirectCast(ch.GetSeriesDrawing(IndexForSerie14).MarkerLabelProperties, GSNet.Charting.TextPainter).Color = System.Drawing.Color.White
                            DirectCast(ch.GetSeriesDrawing(IndexForSerie15).MarkerLabelProperties, GSNet.Charting.TextPainter).Color = System.Drawing.Color.White
                            DirectCast(ch.GetSeriesDrawing(IndexForSerie16).MarkerLabelProperties, GSNet.Charting.TextPainter).Color = System.Drawing.Color.White
                            DirectCast(ch.GetSeriesDrawing(IndexForSerieAmb).MarkerLabelProperties, GSNet.Charting.TextPainter).Color = System.Drawing.Color.White

                            ch.GetSeriesDrawing(IndexForSerie11).MarkerLine.Thickness = 1
                            ch.GetSeriesDrawing(IndexForSerie12).MarkerLine.Thickness = 1
                            ch.GetSeriesDrawing(IndexForSerie13).MarkerLine.Thickness = 1
                            ch.GetSeriesDrawing(IndexForSerie14).MarkerLine.Thickness = 1
                            ch.GetSeriesDrawing(IndexForSerie15).MarkerLine.Thickness = 1
                            ch.GetSeriesDrawing(IndexForSerie16).MarkerLine.Thickness = 1
                            ch.GetSeriesDrawing(IndexForSerieAmb).MarkerLine.Thickness = 1

                            If gstrucChart.VerValor Then ' Se a seleçao é para visualizar os rótulos do ponto amostrado no grafico
                                ch.GetSeriesDrawing(IndexForSerie11).MarkerLabelsOn = True
                                ch.GetSeriesDrawing(IndexForSerie12).MarkerLabelsOn = True
                                ch.GetSeriesDrawing(IndexForSerie13).MarkerLabelsOn = True
                                ch.GetSeriesDrawing(IndexForSerie14).MarkerLabelsOn = True
                                ch.GetSeriesDrawing(IndexForSerie15).MarkerLabelsOn = True
                                ch.GetSeriesDrawing(IndexForSerie16).MarkerLabelsOn = True
                                ch.GetSeriesDrawing(IndexForSerieAmb).MarkerLabelsOn = True
                            Else
                                ch.GetSeriesDrawing(IndexForSerie11).MarkerLabelsOn = False
                                ch.GetSeriesDrawing(IndexForSerie12).MarkerLabelsOn = False
                                ch.GetSeriesDrawing(IndexForSerie13).MarkerLabelsOn = False
                                ch.GetSeriesDrawing(IndexForSerie14).MarkerLabelsOn = False
                                ch.GetSeriesDrawing(IndexForSerie15).MarkerLabelsOn = False
                                ch.GetSeriesDrawing(IndexForSerie16).MarkerLabelsOn = False
                                ch.GetSeriesDrawing(IndexForSerieAmb).MarkerLabelsOn = False
                            End If

                            If gstrucChart.VerMarcador Then
                                ch.GetSeriesDrawing(IndexForSerie11).SymbolsOn = True
                                ch.GetSeriesDrawing(IndexForSerie12).SymbolsOn = True
                                ch.GetSeriesDrawing(IndexForSerie13).SymbolsOn = True
                                ch.GetSeriesDrawing(IndexForSerie14).SymbolsOn = True
                                ch.GetSeriesDrawing(IndexForSerie15).SymbolsOn = True
                                ch.GetSeriesDrawing(IndexForSerie16).SymbolsOn = True
                                ch.GetSeriesDrawing(IndexForSerieAmb).SymbolsOn = True
                            Else
                                ch.GetSeriesDrawing(IndexForSerie11).SymbolsOn = False
                                ch.GetSeriesDrawing(IndexForSerie12).SymbolsOn = False
                                ch.GetSeriesDrawing(IndexForSerie13).SymbolsOn = False
                                ch.GetSeriesDrawing(IndexForSerie14).SymbolsOn = False
                                ch.GetSeriesDrawing(IndexForSerie15).SymbolsOn = False
                                ch.GetSeriesDrawing(IndexForSerie16).SymbolsOn = False
                                ch.GetSeriesDrawing(IndexForSerieAmb).SymbolsOn = False
                            End If


                        ' Types 3, 4 and 6 add nothing beyond series 1 to 10.
                        Case 3, 4
                            'Em Cascata

                        Case 6
                            'WiMBo
                    End Select

                    ' The bottom margin of 130 and left margin of 70 leave room for the axis
                    ' labels; the X labels are rotated 270 degrees below and carry full date and
                    ' time text.
                    VbChartWin1.Chart.Grid.MarginAxisBottom = 130
                    VbChartWin1.Chart.Grid.MarginAxisLeft = 70

                    'Teste para Rotacionar Texto:
                    DirectCast(VbChartWin1.Chart.Grid.AxisX, GSNet.Charting.AxisBase).LabelProperties.RotateAngle = 270

                    ' *** ADICIONAR TRANSPARENCIA ***
                    DirectCast(VbChartWin1.Chart.Grid.AxisX, GSNet.Charting.AxisBase).GridLineProperties.Transparency = 50
                    ' Grid lines on both axes get transparency 50, and further down a dash-dot
                    ' style.
                    DirectCast(VbChartWin1.Chart.Grid.AxisY, GSNet.Charting.AxisBase).GridLineProperties.Transparency = 50

                    'set labels series to the X axis
                    DirectCast(ch.Grid.AxisX, GSNet.Charting.AxisBase).LabelSeries = seriesTemp
                    DirectCast(ch.Grid.AxisX, GSNet.Charting.AxisBase).GridLineProperties.DashStyle = DashStyle.DashDot
                    DirectCast(ch.Grid.AxisY, GSNet.Charting.AxisBase).GridLineProperties.DashStyle = DashStyle.DashDot

                    'set charting properties
                    With ch.Legend
                        ' The legend has no border and a fully transparent background.
                        .Border.BorderType = GSNet.Charting.BorderType.None
                        .Background.Color = Color.Transparent
                        .Background.Transparency = 100
                    End With

                    ' The layout is recalculated after all axis, series and legend changes;
                    ' setting ch to Nothing only drops the local reference and leaves the chart in
                    ' place.
                    ch.RecalcLayout()
                    ch = Nothing

                    ' One pending form request is taken per call: the first flag found set is
                    ' cleared, its number from 1 to 17 goes into the Interval of
                    ' frmMain.tmrFormShow, and the timer is started. Interval is in milliseconds,
                    ' so the timer fires almost at once. Any other flags that are set stay set for
                    ' a later call.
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

                    ' This line is reached only when the record was written and the chart rebuilt
                    ' without an exception.
                    fblnRet = True

                End If
            End If

        Catch ex As Exception

            ' Err is filled from the caught exception. Number 9 is the subscript-out-of-range
            ' error, raised by an index outside sArray or the other arrays, and it is handled by
            ' stopping and restarting the trend through the button handlers.
            If Err.Number = 9 Then
                Call cmdStop_Click(cmdStop, New System.EventArgs())
                Call cmdStart_Click(cmdStart, New System.EventArgs())
            Else
                ' Any other error stops the trend and shows the localized error text, taken from
                ' the string table at 358 offset by gintLanguage.
                Call cmdStop_Click(cmdStop, New System.EventArgs())
                MsgBox(GetStrings(358 + gintLanguage), MsgBoxStyle.Critical)
            End If
        Finally
            ' The recordset and database are closed here only when an exception left them open; on
            ' the normal path both are already Nothing.
            If rs IsNot Nothing Then
                rs.Close()
                rs = Nothing
            End If
            If ws IsNot Nothing Then
                ws.Close()
                ws = Nothing
            End If
        End Try

        ' The result is False unless the success path above ran to its end.
        Return fblnRet
    End Function
#End Region

End Class
