' Records each new reading of six measured channels as a row in a per-equipment history table and
' redraws a six-series time chart from the rows of one sequence. FunblnUpdateChartWMT305 opens the
' history file through DAO and numbers the new row from the last stored one. It writes the
' reading, then passes the row's sequence number to SubUpdateWMT305Chart, which reads the same
' table through OLE DB and rebinds the series and axes. Both depend on the history path in
' gstructDadosTrend, which the close handler clears, and on the equipment name that selects the
' table names.
Imports Nevron.Chart
Imports Nevron.GraphicsCore

Partial Public Class frmWMT305_Chart
    Inherits System.Windows.Forms.Form

#Region "   Variables"

    'isto implica em mudanca da atribuicao "Start, finish e pause" deixando a verificacao de troca no botao  e nao no FormChart

#End Region

    ''' <summary>
    ''' Writes one reading as a new history row, then redraws the current sequence unless the
    ''' scrollbar tool is selected, then starts at most one queued screen request. It returns True
    ''' once the row is stored, and False after an error.
    ''' </summary>
    Public Function FunblnUpdateChartWMT305(ByVal pblnErrorLeitura As Boolean) As Boolean
        Dim rs As DAO.Recordset
        Dim db As DAO.Database
        Dim lngIndex, lngIndexTotal As Integer
        Dim SQL As String
        Dim pstlngSequencia As Integer
        Dim sngValor As Single

        Dim stlngIDEqui As Integer
        Dim stlstrNomeEqui As String

        lngIndex = 0
        lngIndexTotal = 0

        On Error GoTo ErrorHandler

        ' The equipment name becomes part of the table names; SubUpdateWMT305Chart makes the same
        ' call, so both methods work on the same _grafico table.
        Mod_Comm.Sub_GetIDandNomeEqui(stlngIDEqui, stlstrNomeEqui)

        db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        ''
        ''-----------------------------------------------------------------
        '' Last Index For Total Count
        SQL = "SELECT * FROM [" & stlstrNomeEqui & "_grafico] ORDER BY IndexTotal ASC;"
        ' Sorting by IndexTotal makes MoveLast land on the row with the highest IndexTotal, and
        ' its Index and Sequencia are continued. Example: a last row with IndexTotal 500, Index
        ' 200 and Sequencia 3 gives a new row with 501, 201 and 3.
        rs = db.OpenRecordset(SQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If rs.EOF <> True Then
            rs.MoveLast()
            lngIndexTotal = CInt(rs("IndexTotal").Value)
            lngIndex = CInt(rs("Index").Value)
            pstlngSequencia = CInt(rs("Sequencia").Value)
            lngIndex = lngIndex + 1
            lngIndexTotal = lngIndexTotal + 1
        Else
            ' An empty table starts the numbering at 1 for the index, the running total and the
            ' sequence.
            lngIndexTotal = 1
            lngIndex = 1
            pstlngSequencia = 1
        End If

        ' Only the Index rolls over; IndexTotal keeps counting. Example: a last row with Index
        ' 32767 in sequence 2 gives a new row with Index 1 in sequence 3 and Varredura 1. Only
        ' exact equality is tested.
        If lngIndex = 32768 Then
            pstlngSequencia = pstlngSequencia + 1
            lngIndex = 1

        End If

        ' The new row is buffered in the same dynaset that was just read and is stored only by the
        ' Update call further down.
        rs.AddNew()
        rs("Sequencia").Value = pstlngSequencia
        rs("Index").Value = lngIndex
        rs("Varredura").Value = 1
        rs("Tipo_Grafico").Value = 1
        rs("IndexTotal").Value = lngIndexTotal

        ' A read error or a pending start or finish writes a row of zeros instead of a reading,
        ' and the text boxes keep their old values. Both flags are cleared here, so each start or
        ' finish yields only one zero row.
        If (pblnErrorLeitura Or fblnIsStartingTrendWMT305 Or fblnIsFinishingTrendWMT305) Then
            rs("DEFA").Value = 0
            rs("ATEN").Value = 0
            rs("BRIX").Value = 0
            rs("TAMO").Value = 0
            rs("TINT").Value = 0
            rs("VOUT").Value = 0
            fblnIsStartingTrendWMT305 = False
            fblnIsFinishingTrendWMT305 = False
        Else
            Dim strMnemonico As String = ""

            ' The loop order differs from the column order. Each pass looks up one mnemonic in the
            ' configuration database, stores the value in the history column of the same name and
            ' shows it in the matching text box.
            For IntVari As Byte = 1 To 6
                Select Case IntVari
                    Case 1
                        strMnemonico = "DEFA"
                    Case 2
                        strMnemonico = "BRIX"
                    Case 3
                        strMnemonico = "TAMO"
                    Case 4
                        strMnemonico = "TINT"
                    Case 5
                        strMnemonico = "VOUT"
                    Case 6
                        strMnemonico = "ATEN"
                End Select

                SQL = "SELECT * FROM [" & stlstrNomeEqui & "_Modbus] WHERE Mnemonico = '" & strMnemonico & "' ;"
                ' The lookup reads Trab.mdb under the application database path, not the history
                ' file opened above.
                sngValor = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", SQL, "Mnemonico")

                rs(strMnemonico).Value = sngValor

                Select Case IntVari
                    Case 1
                        ' The Single is turned into text by implicit conversion, so its display
                        ' follows the current culture.
                        Me.txtCanalDEFA.Text = sngValor

                    Case 2
                        Me.txtBRIX.Text = sngValor

                    Case 3
                        Me.txtTempAmostra.Text = sngValor

                    Case 4
                        Me.txtTempInterna.Text = sngValor

                    Case 5
                        Me.txtSaidaAnalog.Text = sngValor
                    Case 6
                        Me.txtCanalATEN.Text = sngValor
                End Select
            Next IntVari
        End If

        ''' Date_Time
        Dim datDate As Date = Now()

        ' The timestamp is stored in several forms. The derived fields read Date_Time back from
        ' the record, so they match what is stored. Example: a reading at 14:05:09 stores Hora 14,
        ' Minuto 5 and Segundo 9.
        rs("Date_Time").Value = datDate
        rs("date_Time_Text").Value = datDate.ToString
        Dim datDateTime As Date = CDate(rs("Date_Time").Value)
        Dim dblToOADate As Double = datDateTime.ToOADate
        rs("ToOADate").Value = dblToOADate
        rs("Ano").Value = CDate(rs("Date_Time").Value).Year
        rs("Mes").Value = CDate(rs("Date_Time").Value).Month
        rs("Dia").Value = CDate(rs("Date_Time").Value).Day
        rs("Hora").Value = CDate(rs("Date_Time").Value).Hour
        rs("Minuto").Value = CDate(rs("Date_Time").Value).Minute
        rs("Segundo").Value = CDate(rs("Date_Time").Value).Second
        rs("Tipo_Equip").Value = stlngIDEqui

        ' The DAO recordset and database are closed before the redraw below opens the same file
        ' through OLE DB.
        rs.Update()
        rs.Close()
        db.Close()

        ' With the fourth interactivity tool selected, the axis scroll bar is shown and the chart
        ' is only refreshed, not reloaded. Otherwise the scroll bar is hidden and the sequence
        ' just written is reloaded. A row that starts a new sequence therefore leaves a chart
        ' holding only that row.
        If Me.InteractivityToolComboBox.SelectedIndex = 3 Then
            Me.m_Chart.Axis(StandardAxis.Bottom).ScrollBar.Visible = True
            Me.chartControl.Refresh()
        Else
            Me.m_Chart.Axis(StandardAxis.Bottom).ScrollBar.Visible = False
            SubUpdateWMT305Chart(pstlngSequencia)
        End If


        ' Only the first set flag, checked in this order, is cleared and turned into a distinct
        ' interval for frmMain.tmrFormShow before the timer is enabled. Any other set flags stay
        ' set and are handled on later calls, one per stored row.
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
        ElseIf gblnShowfrmMonitoraAlarmeWMT305 = True Then
            gblnShowfrmMonitoraAlarmeWMT305 = False
            frmMain.tmrFormShow.Interval = 10
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWMT305 = True Then
            gblnShowfrmConfigWMT305 = False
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
        ElseIf gblnShowfrmWMT305_DataLog = True Then
            gblnShowfrmWMT305_DataLog = False
            frmMain.tmrFormShow.Interval = 18
            frmMain.tmrFormShow.Enabled = True
        End If

        ' True is set only on this path, after the row has been committed and the chart and screen
        ' request have been handled.
        FunblnUpdateChartWMT305 = True
        Exit Function

' Any error lands here. No screen request is started, the recordset and database are closed, and
' a row added but not yet updated is not written.
ErrorHandler:
        ' GoTo -1 clears the active error so that Resume Next takes effect inside the handler.
        ' Failures while closing are ignored, and the function's result stays at its default of
        ' False.
        On Error GoTo -1
        On Error Resume Next
        If rs IsNot Nothing Then rs.Close()
        If db IsNot Nothing Then db.Close()
        Exit Function

    End Function

    ''' <summary>
    ''' On close the chart's menu and toolbar entries are reset through frmMain, the history path
    ''' shared with the update methods is cleared, and an open frmHistorico form is closed as well.
    ''' </summary>
    Private Sub frmWMT305_Chart_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, frmMain._tbToolBar_Grafico, Nothing, True, False)

        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty

        If MGE_CheckIsFormOpened("frmHistorico") = True Then
            frmHistorico.Close()
        End If
    End Sub

    ''' <summary>
    ''' Reloads one sequence into the six series unless the chart is paused. All rows with the given
    ''' Sequencia are read in IndexTotal order, and each series gets Date_Time as X and its own
    ''' column as Y. Then the axes, scale and visibility are configured. Any exception only shows a
    ''' message box and leaves the chart as far as it got.
    ''' </summary>
    Sub SubUpdateWMT305Chart(ByVal pintSequence As Integer)
        Try

            If Me.fblnIsPauseTrendWMT305 = True Then
                Exit Sub
            End If

            ' These two field checks run on every redraw, before the table is queried.
            Sub_CheckFieldDate_Time_Text()
            Sub_CheckFields_Ano_Mes_Dia_Hora_Min_Seg()

            Dim mCon As New OleDb.OleDbConnection
            Dim mCmd As New OleDb.OleDbCommand
            Dim mDAp As New OleDb.OleDbDataAdapter
            Dim stlngIDEqui As Integer
            Dim stlstrNomeEqui As String = ""

            Mod_Comm.Sub_GetIDandNomeEqui(stlngIDEqui, stlstrNomeEqui)

            mCon.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
            mCmd.Connection = mCon

            ' The sequence number is put into the SQL as an integer, and the ordering matches the
            ' numbering used when rows are written.
            mCmd.CommandText = "Select * FROM [" & stlstrNomeEqui & "_Grafico] WHERE Sequencia = " & pintSequence & " ORDER BY IndexTotal ASC ;"
            mDAp.SelectCommand = mCmd

            Dim dt As New DataTable
            mDAp.Fill(dt)

            ' Each series is cleared before it is filled, so it holds exactly the rows of this
            ' sequence. X and Y come from the same DataTable in the same order, so their points
            ' stay paired.
            Me.NlineDefasagem.Values.Clear()
            Me.NlineDefasagem.Values.FillFromDataTable(dt, "DEFA")
            Me.NlineDefasagem.XValues.Clear()
            Me.NlineDefasagem.XValues.FillFromDataTable(dt, "Date_Time")

            Me.NlineAtenuacao.Values.Clear()
            Me.NlineAtenuacao.Values.FillFromDataTable(dt, "ATEN")
            Me.NlineAtenuacao.XValues.Clear()
            Me.NlineAtenuacao.XValues.FillFromDataTable(dt, "Date_Time")

            Me.NlineBRIX.Values.Clear()
            Me.NlineBRIX.Values.FillFromDataTable(dt, "BRIX")
            Me.NlineBRIX.XValues.Clear()
            Me.NlineBRIX.XValues.FillFromDataTable(dt, "Date_Time")

            Me.NlineTempAmostra.Values.Clear()
            Me.NlineTempAmostra.Values.FillFromDataTable(dt, "TAMO")
            Me.NlineTempAmostra.XValues.Clear()
            Me.NlineTempAmostra.XValues.FillFromDataTable(dt, "Date_Time")

            Me.NlineTempInterna.Values.Clear()
            Me.NlineTempInterna.Values.FillFromDataTable(dt, "TINT")
            Me.NlineTempInterna.XValues.Clear()
            Me.NlineTempInterna.XValues.FillFromDataTable(dt, "Date_Time")

            Me.NlineSaidaAnalog.Values.Clear()
            Me.NlineSaidaAnalog.Values.FillFromDataTable(dt, "VOUT")
            Me.NlineSaidaAnalog.XValues.Clear()
            Me.NlineSaidaAnalog.XValues.FillFromDataTable(dt, "Date_Time")
            ' The axis scales are adjusted only after all six series hold the new data.
            AjusteScalaEixos()

            ' A fresh configurator is built on each redraw. Its labels use a fixed day/month/year
            ' time format at 45 degrees, and with tick rounding off the bottom axis ends at the
            ' first and last time instead of the nearest ticks.
            Dim cfg As New NDateTimeScaleConfigurator()
            cfg.EnableUnitSensitiveFormatting = False
            cfg.LabelValueFormatter = New Nevron.Dom.NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            With cfg

                .LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
                .LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8.0F, Drawing.FontStyle.Bold)
                .RoundToTickMax = False
                .RoundToTickMin = False
            End With

            Me.m_Chart.Axis(StandardAxis.Bottom).ScaleConfigurator = cfg

            ' Each series gets its markers set off, a display name, two-decimal labels and its own
            ' colored custom axis. BRIX also uses the left axis, and Atenuação uses the right
            ' axis; the left-axis settings are overridden by ShowScale below.
            MostrarMarcador_Valor(NlineBRIX, False, False)
            NlineBRIX.DisplayOnAxis(StandardAxis.Left, True)
            NlineBRIX.DisplayOnAxis(StandardAxis.Right, False)
            NlineBRIX.DisplayOnAxis(Me.m_RedAxis.AxisId, True)
            Me.NlineBRIX.Name = "BRIX"
            Me.NlineBRIX.Labels.ValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

            MostrarMarcador_Valor(NlineAtenuacao, False, False)
            NlineAtenuacao.DisplayOnAxis(StandardAxis.Left, False)
            NlineAtenuacao.DisplayOnAxis(StandardAxis.Right, True)
            NlineAtenuacao.DisplayOnAxis(Me.m_OrangeAxis.AxisId, True)
            Me.NlineAtenuacao.Name = "Atenuação"
            Me.NlineAtenuacao.Labels.ValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

            MostrarMarcador_Valor(NlineDefasagem, False, False)
            NlineDefasagem.DisplayOnAxis(StandardAxis.Left, False)
            NlineDefasagem.DisplayOnAxis(StandardAxis.Right, False)
            NlineDefasagem.DisplayOnAxis(Me.m_GreenAxis.AxisId, True)
            Me.NlineDefasagem.Name = "Defasagem"
            Me.NlineDefasagem.Labels.ValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

            MostrarMarcador_Valor(NlineTempAmostra, False, False)
            NlineTempAmostra.DisplayOnAxis(StandardAxis.Left, False)
            NlineTempAmostra.DisplayOnAxis(StandardAxis.Right, False)
            NlineTempAmostra.DisplayOnAxis(Me.m_BlueAxis.AxisId, True)
            Me.NlineTempAmostra.Name = "Temp Amostra"
            Me.NlineTempAmostra.Labels.ValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

            MostrarMarcador_Valor(NlineTempInterna, False, False)
            NlineTempInterna.DisplayOnAxis(StandardAxis.Left, False)
            NlineTempInterna.DisplayOnAxis(StandardAxis.Right, False)
            NlineTempInterna.DisplayOnAxis(Me.m_VioletAxis.AxisId, True)
            Me.NlineTempInterna.Name = "Temp Interna"
            Me.NlineTempInterna.Labels.ValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

            MostrarMarcador_Valor(NlineSaidaAnalog, False, False)
            Me.NlineSaidaAnalog.DisplayOnAxis(StandardAxis.Left, False)
            Me.NlineSaidaAnalog.DisplayOnAxis(StandardAxis.Right, False)
            Me.NlineSaidaAnalog.DisplayOnAxis(m_TurquoiseAxis.AxisId, True)
            Me.NlineSaidaAnalog.Name = "S Analog"
            Me.NlineSaidaAnalog.Labels.ValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

            ' UpdateAxis receives the DataTable before it is disposed a few lines below.
            UpdateAxis(dt)

            ' ShowScale runs after the series setup, so the checkbox decides which series end up
            ' on the left axis.
            ShowSeriesChart()
            ShowScale(Me.chkShowScale.Checked)
            Me.chartControl.Refresh()

            mCon.Dispose()
            mCmd.Dispose()
            mDAp.Dispose()
            dt.Dispose()

            Me.chartControl.Refresh()

            ' The stored BRIX extremes come from the series just filled, so they cover the current
            ' sequence only.
            fdbdMaxValueXS = Me.NlineBRIX.Values(Me.NlineBRIX.Values.FindMaxValue)
            fdbdMinValueXS = Me.NlineBRIX.Values(Me.NlineBRIX.Values.FindMinValue)
        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)

        End Try

    End Sub

    ''' <summary>
    ''' Shows or hides five colored axes; the red axis used by BRIX is not toggled. When they are
    ''' shown, only BRIX stays on the left axis and each other series uses its own axis. When they
    ''' are hidden, all six series also go onto the left axis and share its scale.
    ''' </summary>
    Sub ShowScale(ByVal pblnShow As Boolean)
        Try

            Me.m_GreenAxis.Visible = pblnShow
            Me.m_BlueAxis.Visible = pblnShow
            Me.m_VioletAxis.Visible = pblnShow
            Me.m_TurquoiseAxis.Visible = pblnShow
            Me.m_OrangeAxis.Visible = pblnShow

            If pblnShow = True Then

                Me.NlineBRIX.DisplayOnAxis(StandardAxis.Left, True)

                Me.NlineTempAmostra.DisplayOnAxis(StandardAxis.Left, False)

                Me.NlineTempInterna.DisplayOnAxis(StandardAxis.Left, False)

                Me.NlineSaidaAnalog.DisplayOnAxis(StandardAxis.Left, False)

                Me.NlineAtenuacao.DisplayOnAxis(StandardAxis.Left, False)

                Me.NlineDefasagem.DisplayOnAxis(StandardAxis.Left, False)

            Else

                Me.NlineBRIX.DisplayOnAxis(StandardAxis.Left, True)

                Me.NlineTempAmostra.DisplayOnAxis(StandardAxis.Left, True)

                Me.NlineTempInterna.DisplayOnAxis(StandardAxis.Left, True)

                Me.NlineSaidaAnalog.DisplayOnAxis(StandardAxis.Left, True)

                Me.NlineAtenuacao.DisplayOnAxis(StandardAxis.Left, True)

                Me.NlineDefasagem.DisplayOnAxis(StandardAxis.Left, True)
            End If

        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)

        End Try
    End Sub

    Sub Sub_RemoveAllSeries()
        ' The chart reference is taken again from the control's first chart and placed at 5% and
        ' 15% of the parent before its series are detached.
        m_Chart = Me.chartControl.Charts(0)
        m_Chart.BoundsMode = BoundsMode.Stretch
        m_Chart.Location = New NPointL(New NLength(5, NRelativeUnit.ParentPercentage), New NLength(15, NRelativeUnit.ParentPercentage))

        ''********************************************************************

        Me.m_Chart.Series.Remove(Me.NlineDefasagem)
        ' Removal takes the series objects themselves, so the same NLine instances can be added
        ' again later.
        Me.m_Chart.Series.Remove(Me.NlineBRIX)
        Me.m_Chart.Series.Remove(Me.NlineTempAmostra)
        Me.m_Chart.Series.Remove(Me.NlineTempInterna)
        Me.m_Chart.Series.Remove(Me.NlineSaidaAnalog)
        Me.m_Chart.Series.Remove(Me.NlineAtenuacao)

        ' Custom axes are removed by their Id; DisplayOnAxis elsewhere refers to the same axes
        ' through AxisId.
        Me.m_Chart.Axes.RemoveCustomAxis(m_RedAxis.Id)
        Me.m_Chart.Axes.RemoveCustomAxis(m_GreenAxis.Id)
        Me.m_Chart.Axes.RemoveCustomAxis(m_BlueAxis.Id)
        Me.m_Chart.Axes.RemoveCustomAxis(m_VioletAxis.Id)
        Me.m_Chart.Axes.RemoveCustomAxis(m_TurquoiseAxis.Id)
        Me.m_Chart.Axes.RemoveCustomAxis(m_OrangeAxis.Id)

        ' The chart is redrawn at once, so it shows no series or custom axes until they are added
        ' again.
        Me.chartControl.Refresh()

    End Sub

End Class
