' Appends one trend sample per call to the equipment's "_grafico" table in the shared history
' database, then redraws the chart from that table. FunblnUpdateChartWBT306 finds the last row to
' number the new one, writes either live readings from the "_Modbus" table in Trab.mdb or zeros,
' stamps the time, and then either just refreshes the chart or calls SubUpdateWBT306Chart with the
' current sequence. SubUpdateWBT306Chart loads that sequence through OleDb into seven series, each
' bound to its own axis, and ShowScale decides whether the extra axes are visible. The history
' file path in gstructDadosTrend is shared by both methods and is cleared when the form closes,
' while Sub_RemoveAllSeries detaches the series and custom axes from the chart.
Imports System.Data.OleDb
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports Nevron.System
Imports Nevron.Dom
Imports Nevron.UI.WinForm.Controls
Imports Nevron.UI.WinForm.Docking

Partial Public Class frmWBT306_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when every step succeeds; any error jumps to ErrorUpdateTrend, which exits
    ''' with the Boolean default False. When pblnErrorLeitura is True, or the start/finish flag is
    ''' set, the sample is written as zeros instead of live readings.
    ''' </summary>
    Public Function FunblnUpdateChartWBT306(ByVal pblnErrorLeitura As Boolean) As Boolean

        Dim DB As DAO.Database
        Dim TB1 As DAO.Recordset '' History data trend

        Dim intSequence As Integer = 0
        Dim intIndex As Integer = 0

      
        Dim strSQL As String = ""
        Dim sngValueAux As Single = 0

        ' The handler below closes whatever recordset and database are still open, so no error
        ' path leaves the history file locked.
        On Error GoTo ErrorUpdateTrend

        Dim intId As Integer
        Dim strNomeEqui As String
        Dim intLastIndexTotal As Integer = 0
        ' strNomeEqui becomes the table-name prefix for both "_grafico" and "_Modbus", and intId
        ' is stored as Tipo_Equip on the new row.
        Call Sub_GetIDandNomeEqui(intId, strNomeEqui)


        ' The history file path is shared with SubUpdateWBT306Chart and is emptied in FormClosed.
        DB = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

        strSQL = "SELECT * FROM " & strNomeEqui & "_grafico " & _
                 "ORDER BY IndexTotal ASC;"

        ' Type 2 is the DAO dynaset, which allows AddNew on the same recordset that was used to
        ' read the last row.
        TB1 = DB.OpenRecordset(strSQL, 2)

        If TB1.EOF = False Then

            ' Because the query orders by IndexTotal ascending, MoveLast lands on the newest
            ' sample, whose counters are continued below.
            TB1.MoveLast()

            intLastIndexTotal = TB1.Fields("IndexTotal").Value

            intIndex = TB1.Fields("Index").Value
            intSequence = TB1.Fields("Sequencia").Value

            intIndex += 1

            intLastIndexTotal += 1

        Else

            ' An empty table starts numbering at Sequencia 1, Index 1, IndexTotal 1.
            intLastIndexTotal = 1

            intIndex = 1
            intSequence = 1

        End If

        ' Index restarts inside a new sequence while IndexTotal keeps counting. For example, a
        ' last row of Sequencia 2, Index 32767, IndexTotal 70000 gives Index 32768, so the new row
        ' becomes Sequencia 3, Index 1, IndexTotal 70001.
        If intIndex = 32768 Then

            intSequence += 1
            intIndex = 1

        End If

        ' The new row is only buffered until TB1.Update further down, so an error before that
        ' point writes nothing.
        TB1.AddNew()

        TB1.Fields("Sequencia").Value = intSequence
        TB1.Fields("Index").Value = intIndex
        TB1.Fields("Varredura").Value = 1
        TB1.Fields("Tipo_Grafico").Value = 1 ' 1 - trend 
        TB1.Fields("IndexTotal").Value = intLastIndexTotal

        ' Both flags are reset here, so only the one sample taken at a start or finish is zeroed
        ' and the following calls record real values.
        If pblnErrorLeitura = True Or fblnIsStartingTrendWBT306 = True Or fblnIsFinishingTrendWBT306 = True Then
            TB1.Fields("CXSV").Value = 0
            TB1.Fields("CXSL").Value = 0
            TB1.Fields("CRSL").Value = 0
            TB1.Fields("CM").Value = 0
            TB1.Fields("CCOR").Value = 0
            TB1.Fields("CRSV").Value = 0
            TB1.Fields("TEMPI").Value = 0
            fblnIsStartingTrendWBT306 = False
            fblnIsFinishingTrendWBT306 = False
        Else

            Dim strMnemonico As String = ""

            ' Each pass maps the counter to a mnemonic, reads its value from the "_Modbus" table,
            ' stores it in the "_grafico" column of the same name, and shows it in the matching
            ' text box. Mnemonic strings must therefore match both the Modbus rows and the chart
            ' column names.
            For bytIndex As Byte = 1 To 7

                Select Case bytIndex

                    Case 1

                        strMnemonico = "CXSV"

                    Case 2

                        strMnemonico = "CXSL"

                    Case 3

                        strMnemonico = "CRSL"

                    Case 4

                        strMnemonico = "CM"

                    Case 5

                        strMnemonico = "CCOR"

                    Case 6

                        strMnemonico = "CRSV"

                End Select

                strSQL = "SELECT * FROM [" & strNomeEqui & "_Modbus]" & _
                         " WHERE Mnemonico = '" & strMnemonico & "' ;"

                sngValueAux = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

                ' The field is addressed by the mnemonic itself, so a mnemonic with no matching
                ' column raises an error and sends control to the handler.
                TB1.Fields(strMnemonico).Value = sngValueAux

                Select Case bytIndex

                    Case 1

                        Me.txtCanalXS.Text = sngValueAux

                    Case 2

                        Me.txtXSLin.Text = sngValueAux

                    Case 3

                        Me.txtRSLin.Text = sngValueAux

                    Case 4

                        Me.txtMeta.Text = sngValueAux

                    Case 5

                        Me.txtCanalCorrente.Text = sngValueAux

                    Case 6

                        Me.txtCanalRS.Text = sngValueAux

                End Select

            Next

            ' TEMPI is read outside the loop and shown in txtTAMB.
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Modbus]" & _
                     " WHERE Mnemonico = 'TEMPI' ;"

            sngValueAux = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            TB1.Fields("TEMPI").Value = sngValueAux

            Me.txtTAMB.Text = sngValueAux

        End If

        ' A single Now value is captured so that Date_Time, its text form, the OA date and the
        ' split parts all describe the same instant.
        Dim DateTimeValue As Date = Date.Now()

        TB1.Fields("Date_Time").Value = DateTimeValue

        TB1.Fields("date_Time_Text").Value = DateTimeValue.ToString()

        ' The parts are derived from the stored field value rather than from DateTimeValue.
        Dim DateCurrent As Date = CDate(TB1.Fields("Date_Time").Value)

        Dim dbdOADateTime As Double = DateCurrent.ToOADate

        TB1.Fields("ToOADate").Value = dbdOADateTime

        ' Each time part goes into its own column; for example, a time of 14:05:09 stores Hora 14,
        ' Minuto 5 and Segundo 9.
        TB1.Fields("Ano").Value = CDate(TB1.Fields("Date_Time").Value).Year

        TB1.Fields("Mes").Value = CDate(TB1.Fields("Date_Time").Value).Month

        TB1.Fields("Dia").Value = CDate(TB1.Fields("Date_Time").Value).Day

        TB1.Fields("Hora").Value = CDate(TB1.Fields("Date_Time").Value).Hour

        TB1.Fields("Minuto").Value = CDate(TB1.Fields("Date_Time").Value).Minute

        TB1.Fields("Segundo").Value = CDate(TB1.Fields("Date_Time").Value).Second

        TB1.Fields("Tipo_Equip").Value = intId

        ' Update commits the row before the recordset is closed; closing without it would discard
        ' the AddNew.
        TB1.Update()

        TB1.Close()
        TB1 = Nothing

        DB.Close()
        DB = Nothing

        ' With interactivity option 3 selected, the scrollbar is shown and the chart is only
        ' repainted, without reloading data. Otherwise the current sequence is reloaded, so after
        ' a rollover the chart restarts with the single new point.
        If InteractivityToolComboBox.SelectedIndex = 3 Then

            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True

            chartControl.Refresh()

        Else

            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False

            Call SubUpdateWBT306Chart(intSequence)

        End If

        ' Pending form-show requests are checked in this order, and only the first set flag is
        ' cleared per call. Each one gives frmMain.tmrFormShow a distinct Interval value before
        ' enabling it, so any remaining requests wait for later samples.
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

        ElseIf gblnShowfrmMonitoraAlarmeWBT306 = True Then

            gblnShowfrmMonitoraAlarmeWBT306 = False
            frmMain.tmrFormShow.Interval = 10
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmConfigWBT306 = True Then

            gblnShowfrmConfigWBT306 = False
            frmMain.tmrFormShow.Interval = 11
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmConfigWUC401 = True Then

            gblnShowfrmConfigWUC401 = False
            frmMain.tmrFormShow.Interval = 12
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmConfigI200 = True Then

            gblnShowfrmConfigI200 = False
            frmMain.tmrFormShow.Interval = 17
            frmMain.tmrFormShow.Enabled = True

        ElseIf gblnShowfrmWBT306_DataLog = True Then

            gblnShowfrmWBT306_DataLog = False
            frmMain.tmrFormShow.Interval = 18
            frmMain.tmrFormShow.Enabled = True

        End If

        FunblnUpdateChartWBT306 = True
        Exit Function

' TB1 and DB are set to Nothing after a normal close, so an error raised after that point does not
' close them twice.
ErrorUpdateTrend:

        If TB1 IsNot Nothing Then TB1.Close()
        If DB IsNot Nothing Then DB.Close()
        Exit Function

    End Function
    ''' <summary>
    ''' Restores the graph menu and toolbar state through frmMain and empties the shared history
    ''' path. It also closes frmHistorico when that form is open.
    ''' </summary>
    Private Sub frmWBT306_Chart_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, frmMain._tbToolBar_Grafico, Nothing, True, False)

        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty

        If MGE_CheckIsFormOpened("frmHistorico") = True Then

            frmHistorico.Close()

        End If


    End Sub
    ''' <summary>
    ''' Rebuilds every series from the rows of one Sequencia, ordered by IndexTotal, and does
    ''' nothing while the trend is paused. Any exception is reported with a generic message box,
    ''' leaving the chart as it was before the failing step.
    ''' </summary>
    Public Sub SubUpdateWBT306Chart(ByVal pintSequence As Integer)

        Try

            If fblnIsPauseTrendWBT306 = True Then Exit Sub

            Call Sub_CheckFieldDate_Time_Text()
            Call Sub_CheckFields_Ano_Mes_Dia_Hora_Min_Seg()

            Dim myConnection As New OleDb.OleDbConnection
            Dim myCommand As New OleDb.OleDbCommand
            Dim myAdapter As New OleDb.OleDbDataAdapter
            Dim myTable As DataTable

            Dim intId As Integer
            Dim strNomeEqui As String
            Call Sub_GetIDandNomeEqui(intId, strNomeEqui)

            ' The same history file that FunblnUpdateChartWBT306 writes through DAO is read here
            ' through the Jet OLEDB provider.
            myConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & _
                                            gstructDadosTrend.strPathFileHistoricoTrend

            myCommand.Connection = myConnection

            ' Filtering by Sequencia limits the chart to one numbering block, never to the whole
            ' history.
            myCommand.CommandText = "Select * FROM " & strNomeEqui & "_Grafico" & _
                                    " WHERE Sequencia = " & pintSequence & _
                                    " ORDER BY IndexTotal ASC ;"

            ' minha tabela a partir da consulta
            myAdapter.SelectCommand = myCommand

            ' minha tabela
            myTable = New DataTable

            ' adaptador abastece minha tabela
            myAdapter.Fill(myTable)

            ' Each series is cleared before filling so that data does not accumulate across calls.
            ' Its Y values come from one column and its X values from Date_Time of the same table,
            ' which keeps the points paired row by row.
            Me.NlineCanalXS.Values.Clear()

            Me.NlineCanalXS.Values.FillFromDataTable(myTable, "CXSV")

            CType(Me.NlineCanalXS, NXYScatterSeries).XValues.Clear()

            CType(Me.NlineCanalXS, NXYScatterSeries).XValues.FillFromDataTable(myTable, "Date_Time")

            Me.NlineCanalXSLin.Values.Clear()
            Me.NlineCanalXSLin.Values.FillFromDataTable(myTable, "CXSL")
            CType(Me.NlineCanalXSLin, NXYScatterSeries).XValues.Clear()
            CType(Me.NlineCanalXSLin, NXYScatterSeries).XValues.FillFromDataTable(myTable, "Date_Time")
            Me.NlineRSLin.Values.Clear()
            Me.NlineRSLin.Values.FillFromDataTable(myTable, "CRSL")
            CType(Me.NlineRSLin, NXYScatterSeries).XValues.Clear()
            CType(Me.NlineRSLin, NXYScatterSeries).XValues.FillFromDataTable(myTable, "Date_Time")
            Me.NlineMETA.Values.Clear()
            Me.NlineMETA.Values.FillFromDataTable(myTable, "CM")
            CType(Me.NlineMETA, NXYScatterSeries).XValues.Clear()
            CType(Me.NlineMETA, NXYScatterSeries).XValues.FillFromDataTable(myTable, "Date_Time")
            Me.NlineCanalCorrente.Values.Clear()
            Me.NlineCanalCorrente.Values.FillFromDataTable(myTable, "CCOR")
            CType(Me.NlineCanalCorrente, NXYScatterSeries).XValues.Clear()
            CType(Me.NlineCanalCorrente, NXYScatterSeries).XValues.FillFromDataTable(myTable, "Date_Time")
            Me.NlineCanalRS.Values.Clear()
            Me.NlineCanalRS.Values.FillFromDataTable(myTable, "CRSV")
            CType(Me.NlineCanalRS, NXYScatterSeries).XValues.Clear()
            CType(Me.NlineCanalRS, NXYScatterSeries).XValues.FillFromDataTable(myTable, "Date_Time")
            Me.NlineTAMB.Values.Clear()
            Me.NlineTAMB.Values.FillFromDataTable(myTable, "TEMPI")
            CType(Me.NlineTAMB, NXYScatterSeries).XValues.Clear()
            CType(Me.NlineTAMB, NXYScatterSeries).XValues.FillFromDataTable(myTable, "Date_Time")

            AjusteScalaEixos()

            ' Labels are formatted as full date and time, rotated 45 degrees, and tick rounding is
            ' off so the X axis starts and ends at the first and last samples.
            Dim DateTimeScaleConfigurator1 As NDateTimeScaleConfigurator = New NDateTimeScaleConfigurator()
            DateTimeScaleConfigurator1.EnableUnitSensitiveFormatting = False
            DateTimeScaleConfigurator1.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")

            With DateTimeScaleConfigurator1

                .LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45.0F)
                .LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8.0F, Drawing.FontStyle.Bold)
                .RoundToTickMax = False
                .RoundToTickMin = False

            End With

            Me.m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = DateTimeScaleConfigurator1

            ' Only NlineCanalXS stays on the primary Y axis and NlineCanalXSLin uses the secondary
            ' Y axis. The remaining series each get their own custom axis, and series names come
            ' from GetStrings shifted by gintLanguage.
            MostrarMarcador_Valor(Me.NlineCanalXS, False, False)
            Me.NlineCanalXS.DisplayOnAxis(StandardAxis.PrimaryY, True)
            Me.NlineCanalXS.DisplayOnAxis(StandardAxis.SecondaryY, False)
            Me.NlineCanalXS.Name = GetStrings(584 + gintLanguage)
            Me.NlineCanalXS.Labels.ValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

            MostrarMarcador_Valor(Me.NlineCanalXSLin, False, False)
            Me.NlineCanalXSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)
            Me.NlineCanalXSLin.DisplayOnAxis(StandardAxis.SecondaryY, True)
            Me.NlineCanalXSLin.Name = "Brix XS"
            Me.NlineCanalXSLin.Labels.ValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

            MostrarMarcador_Valor(Me.NlineRSLin, False, False)
            Me.NlineRSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)
            Me.NlineRSLin.DisplayOnAxis(StandardAxis.SecondaryY, False)
            Me.NlineRSLin.DisplayOnAxis(Me.m_BlueAxis.AxisId, True)
            Me.NlineRSLin.Name = "Brix RS"

            Me.NlineRSLin.Labels.ValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

            MostrarMarcador_Valor(Me.NlineMETA, False, False)
            Me.NlineMETA.DisplayOnAxis(StandardAxis.PrimaryY, False)
            Me.NlineMETA.DisplayOnAxis(StandardAxis.SecondaryY, False)
            Me.NlineMETA.DisplayOnAxis(Me.m_VioletAxis.AxisId, True)
            Me.NlineMETA.Name = GetStrings(588 + gintLanguage)
            Me.NlineMETA.Labels.ValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

            MostrarMarcador_Valor(Me.NlineCanalCorrente, False, False)
            Me.NlineCanalCorrente.DisplayOnAxis(StandardAxis.PrimaryY, False)
            Me.NlineCanalCorrente.DisplayOnAxis(StandardAxis.SecondaryY, False)
            Me.NlineCanalCorrente.DisplayOnAxis(Me.m_BrownAxis.AxisId, True)
            Me.NlineCanalCorrente.Name = GetStrings(25 + gintLanguage)
            Me.NlineCanalCorrente.Labels.ValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

            MostrarMarcador_Valor(Me.NlineCanalRS, False, False)
            Me.NlineCanalRS.DisplayOnAxis(StandardAxis.PrimaryY, False)
            Me.NlineCanalRS.DisplayOnAxis(StandardAxis.SecondaryY, False)
            Me.NlineCanalRS.DisplayOnAxis(Me.m_OrangeAxis.AxisId, True)
            Me.NlineCanalRS.Name = GetStrings(585 + gintLanguage)
            Me.NlineCanalRS.Labels.ValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

            MostrarMarcador_Valor(Me.NlineTAMB, False, False)
            Me.NlineTAMB.DisplayOnAxis(StandardAxis.PrimaryY, False)
            Me.NlineTAMB.DisplayOnAxis(Me.m_TurquoiseAxis.AxisId, True)
            Me.NlineTAMB.Name = "Temp Amb"
            Me.NlineTAMB.Labels.ValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

            Call UpdateAxis(myTable)

            Call ShowSeriesChart()

            ' ShowScale runs after the axis assignments above, so when the checkbox is unchecked
            ' it re-attaches the six other series to the primary Y axis.
            Call ShowScale(Me.chkShowScale.Checked)

            Me.chartControl.Refresh()

            ' The OleDb objects are disposed only after the series have been filled and the chart
            ' refreshed.
            myConnection.Dispose()
            myCommand.Dispose()
            myAdapter.Dispose()
            myTable.Dispose()

            Me.chartControl.Refresh()

            ' FindMaxValue and FindMinValue return indices, so Item reads the actual extreme
            ' values of the XS series, which are kept in form fields.
            fdbdMaxValueXS = Me.NlineCanalXS.Values.Item(Me.NlineCanalXS.Values.FindMaxValue)
            fdbdMinValueXS = Me.NlineCanalXS.Values.Item(Me.NlineCanalXS.Values.FindMinValue)

        Catch ex As Exception

            MsgBox("Error internal!", MsgBoxStyle.Critical)

        End Try

    End Sub
    ''' <summary>
    ''' Toggles six custom axes, but not m_RedAxis. When the scales are hidden, the six series other
    ''' than NlineCanalXS are also plotted against the primary Y axis; when they are shown, those
    ''' series are detached from it and use only their own axes.
    ''' </summary>
    Public Sub ShowScale(ByVal pblnShow As Boolean)

        Try


            Me.m_GreenAxis.Visible = pblnShow
            Me.m_BlueAxis.Visible = pblnShow
            Me.m_VioletAxis.Visible = pblnShow
            Me.m_BrownAxis.Visible = pblnShow
            Me.m_OrangeAxis.Visible = pblnShow
            Me.m_TurquoiseAxis.Visible = pblnShow

            If pblnShow = True Then

                Me.NlineCanalXSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)
                Me.NlineRSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)
                Me.NlineMETA.DisplayOnAxis(StandardAxis.PrimaryY, False)
                Me.NlineCanalCorrente.DisplayOnAxis(StandardAxis.PrimaryY, False)
                Me.NlineCanalRS.DisplayOnAxis(StandardAxis.PrimaryY, False)
                Me.NlineTAMB.DisplayOnAxis(StandardAxis.PrimaryY, False)


            Else

                Me.NlineCanalXSLin.DisplayOnAxis(StandardAxis.PrimaryY, True)
                Me.NlineRSLin.DisplayOnAxis(StandardAxis.PrimaryY, True)
                Me.NlineMETA.DisplayOnAxis(StandardAxis.PrimaryY, True)
                Me.NlineCanalCorrente.DisplayOnAxis(StandardAxis.PrimaryY, True)
                Me.NlineCanalRS.DisplayOnAxis(StandardAxis.PrimaryY, True)
                Me.NlineTAMB.DisplayOnAxis(StandardAxis.PrimaryY, True)

            End If

        Catch ex As Exception

            MsgBox("Error internal!", MsgBoxStyle.Critical)

        End Try

    End Sub
    ''' <summary>
    ''' Reassigns m_Chart to the first chart of the control, stretches it with a 5% by 15% offset,
    ''' then removes all seven series and all seven custom axes, including m_RedAxis, before
    ''' repainting.
    ''' </summary>
    Public Sub Sub_RemoveAllSeries()

        m_Chart = Me.chartControl.Charts(0)        ' get the chart

        m_Chart.BoundsMode = BoundsMode.Stretch

        m_Chart.Location = New NPointL(New NLength(5, NRelativeUnit.ParentPercentage), New NLength(15, NRelativeUnit.ParentPercentage))

        m_Chart.Series.Remove(Me.NlineCanalXS)
        m_Chart.Series.Remove(Me.NlineCanalXSLin)
        m_Chart.Series.Remove(Me.NlineRSLin)
        m_Chart.Series.Remove(Me.NlineMETA)
        m_Chart.Series.Remove(Me.NlineCanalCorrente)
        m_Chart.Series.Remove(Me.NlineCanalRS)
        m_Chart.Series.Remove(Me.NlineTAMB)

        m_Chart.Axes.RemoveCustomAxis(Me.m_RedAxis.Id)
        m_Chart.Axes.RemoveCustomAxis(Me.m_GreenAxis.Id)
        m_Chart.Axes.RemoveCustomAxis(Me.m_BlueAxis.Id)
        m_Chart.Axes.RemoveCustomAxis(Me.m_VioletAxis.Id)
        m_Chart.Axes.RemoveCustomAxis(Me.m_BrownAxis.Id)
        m_Chart.Axes.RemoveCustomAxis(Me.m_OrangeAxis.Id)
        m_Chart.Axes.RemoveCustomAxis(Me.m_TurquoiseAxis.Id)

        Me.chartControl.Refresh()

    End Sub

End Class
