' Loads one stored history run for the selected equipment from an Access database into the trend
' chart. SubHistoricoWUI211Chart reads every row of the current sequence into a DataTable and
' copies each channel column and the ambient temperature into the line series, using Date_Time as
' X. It then sets up a date-time X axis with a scrollable page sized from the first and last
' timestamps. Next it fills the start and end labels, the pickers and the duration box, and draws
' and refreshes the chart. fblnControlChart stays True while loading and is set back to False at
' the end or on any caught error.
Partial Public Class frmWUI211_Chart
    Inherits System.Windows.Forms.Form

    '===================================================================================
    '                       CARREGAR A TELA DO HISTÓRICO (grafico)
    '===================================================================================
    Public Sub SubHistoricoWUI211Chart()

        ' Every failure from here on lands in one of the two Catch blocks, so the form is not left
        ' with the flag set after a load error.
        Try
            Dim intEquipamento As Integer
            Dim strNomeEquipamento As String
            Dim Conexao As System.Data.OleDb.OleDbConnection
            Dim SQCommand As System.Data.OleDb.OleDbCommand
            Dim Adaptador_dataTable As System.Data.OleDb.OleDbDataAdapter
            Dim dt As DataTable
            Dim DateAxis As Nevron.Chart.NDateTimeScaleConfigurator
            Dim NewView As Nevron.Chart.NDateTimeAxisPagingView
            Dim dateInicial As DateTime
            Dim dateFinal As DateTime
            Dim time As TimeSpan
            Dim time_paging As TimeSpan

            ' Both values are filled by Sub_GetIDandNomeEqui through ByRef-style arguments. The
            ' number selects how many channels to load, and the name selects the table to read.
            intEquipamento = 0
            strNomeEquipamento = ""

            ' Pegando o index do equipamento 
            Sub_GetIDandNomeEqui(intEquipamento, strNomeEquipamento)


            ' Se o Stop trend estiver acionado os valores serão enviados mas sem desenhar o chart
            ' Se o Stop estiver desligado, inicia no momento que abrir a tela do equipamento
            fblnControlChart = True

            ' Jet 4.0 is the provider for Access .mdb files, and the file path comes from the
            ' shared trend settings in gstructDadosTrend.
            Conexao = New System.Data.OleDb.OleDbConnection
            SQCommand = New System.Data.OleDb.OleDbCommand
            Adaptador_dataTable = New System.Data.OleDb.OleDbDataAdapter

            'conectando no banco 
            Conexao.ConnectionString = ("Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend)
            SQCommand.Connection = Conexao
            ' The table name is the equipment name plus "_Grafico", and the brackets allow names
            ' with spaces. Only the sequence number is a parameter, and OleDb binds "?" by
            ' position, so the "@Sequencia" name is only a label. Ordering by IndexTotal sets the
            ' order of the points and which rows count as first and last below.
            SQCommand.CommandText = "Select * From [" & strNomeEquipamento & "_Grafico] Where Sequencia = ? ORDER BY IndexTotal ASC  ;"
            SQCommand.Parameters.AddWithValue("@Sequencia", gstructDadosTrend.sintHistoricoSequencia)
            Adaptador_dataTable.SelectCommand = SQCommand

            'populando o dataTable
            dt = New DataTable
            ' Fill opens the closed connection, reads the rows and closes it again, so no explicit
            ' Open or Close is needed.
            Adaptador_dataTable.Fill(dt)

            'populando as series setando em alguns campos do dataTable no irValor do chart


            NlineCanal1.Values.Clear()
            ' Each series is cleared before filling so a reload replaces the old points instead of
            ' appending to them. Every series takes its X values from the same Date_Time column,
            ' so point n of every channel sits at the same instant.
            NlineCanal1.Values.FillFromDataTable(dt, "Canal_1")
            NlineCanal1.XValues.Clear()
            NlineCanal1.XValues.FillFromDataTable(dt, "Date_Time")
            NlineCanal2.Values.Clear()
            NlineCanal2.Values.FillFromDataTable(dt, "Canal_2")
            NlineCanal2.XValues.Clear()
            NlineCanal2.XValues.FillFromDataTable(dt, "Date_Time")
            NlineCanal3.Values.Clear()
            NlineCanal3.Values.FillFromDataTable(dt, "Canal_3")
            NlineCanal3.XValues.Clear()
            NlineCanal3.XValues.FillFromDataTable(dt, "Date_Time")
            NlineCanal4.Values.Clear()
            NlineCanal4.Values.FillFromDataTable(dt, "Canal_4")
            NlineCanal4.XValues.Clear()
            NlineCanal4.XValues.FillFromDataTable(dt, "Date_Time")
            NlineCanal5.Values.Clear()
            NlineCanal5.Values.FillFromDataTable(dt, "Canal_5")
            NlineCanal5.XValues.Clear()
            NlineCanal5.XValues.FillFromDataTable(dt, "Date_Time")
            NlineCanal6.Values.Clear()
            NlineCanal6.Values.FillFromDataTable(dt, "Canal_6")
            NlineCanal6.XValues.Clear()
            NlineCanal6.XValues.FillFromDataTable(dt, "Date_Time")
            NlineCanal7.Values.Clear()
            NlineCanal7.Values.FillFromDataTable(dt, "Canal_7")
            NlineCanal7.XValues.Clear()
            NlineCanal7.XValues.FillFromDataTable(dt, "Date_Time")
            NlineCanal8.Values.Clear()
            NlineCanal8.Values.FillFromDataTable(dt, "Canal_8")
            NlineCanal8.XValues.Clear()
            NlineCanal8.XValues.FillFromDataTable(dt, "Date_Time")
            NlineCanal9.Values.Clear()
            NlineCanal9.Values.FillFromDataTable(dt, "Canal_9")
            NlineCanal9.XValues.Clear()
            NlineCanal9.XValues.FillFromDataTable(dt, "Date_Time")
            NlineCanal10.Values.Clear()
            NlineCanal10.Values.FillFromDataTable(dt, "Canal_10")
            NlineCanal10.XValues.Clear()
            NlineCanal10.XValues.FillFromDataTable(dt, "Date_Time")

            ' Only equipment number 5 has channels 11 to 16. For any other number those series are
            ' not cleared or filled here and keep whatever values they already had.
            If intEquipamento = 5 Then
                NlineCanal11.Values.Clear()
                NlineCanal11.Values.FillFromDataTable(dt, "Canal_11")
                NlineCanal11.XValues.Clear()
                NlineCanal11.XValues.FillFromDataTable(dt, "Date_Time")
                NlineCanal12.Values.Clear()
                NlineCanal12.Values.FillFromDataTable(dt, "Canal_12")
                NlineCanal12.XValues.Clear()
                NlineCanal12.XValues.FillFromDataTable(dt, "Date_Time")
                NlineCanal13.Values.Clear()
                NlineCanal13.Values.FillFromDataTable(dt, "Canal_13")
                NlineCanal13.XValues.Clear()
                NlineCanal13.XValues.FillFromDataTable(dt, "Date_Time")
                NlineCanal14.Values.Clear()
                NlineCanal14.Values.FillFromDataTable(dt, "Canal_14")
                NlineCanal14.XValues.Clear()
                NlineCanal14.XValues.FillFromDataTable(dt, "Date_Time")
                NlineCanal15.Values.Clear()
                NlineCanal15.Values.FillFromDataTable(dt, "Canal_15")
                NlineCanal15.XValues.Clear()
                NlineCanal15.XValues.FillFromDataTable(dt, "Date_Time")
                NlineCanal16.Values.Clear()
                NlineCanal16.Values.FillFromDataTable(dt, "Canal_16")
                NlineCanal16.XValues.Clear()
                NlineCanal16.XValues.FillFromDataTable(dt, "Date_Time")
            End If

            ' The ambient temperature series is loaded for every equipment, after the channel
            ' series.
            NlineTempAmb.Values.Clear()
            NlineTempAmb.Values.FillFromDataTable(dt, "TempAmbiente")
            NlineTempAmb.XValues.Clear()
            NlineTempAmb.XValues.FillFromDataTable(dt, "Date_Time")

            ' AjusteScalaEixos is called only after every series holds the new data.
            AjusteScalaEixos()

            ' A fresh configurator replaces the X axis scale. With unit-sensitive formatting off,
            ' every label uses the fixed "dd/MM/yy HH:mm:ss" pattern whatever the zoom, and the
            ' labels are turned 45 degrees so long stamps fit.
            DateAxis = New Nevron.Chart.NDateTimeScaleConfigurator
            DateAxis.EnableUnitSensitiveFormatting = False
            DateAxis.LabelValueFormatter = New Nevron.Dom.NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            DateAxis.LabelStyle.Angle = New Nevron.Chart.NScaleLabelAngle(Nevron.Chart.ScaleLabelAngleMode.View, 45)
            DateAxis.LabelStyle.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 8, FontStyle.Bold)
            m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScaleConfigurator = DateAxis

            ' Every series is tied to the primary Y axis, so all channels and the ambient
            ' temperature share one vertical scale.
            MostrarMarcador_Valor(NlineCanal1, False, False)
            NlineCanal1.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            MostrarMarcador_Valor(NlineCanal2, False, False)
            NlineCanal2.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            MostrarMarcador_Valor(NlineCanal3, False, False)
            NlineCanal3.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            MostrarMarcador_Valor(NlineCanal4, False, False)
            NlineCanal4.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            ' Display names are set here for channels 4 to 10 and the extra channels. Channels 1
            ' to 3 keep the names they already have.
            NlineCanal4.Name = "Canal 4"
            MostrarMarcador_Valor(NlineCanal5, False, False)
            NlineCanal5.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineCanal5.Name = "Canal 5"
            MostrarMarcador_Valor(NlineCanal6, False, False)
            NlineCanal6.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineCanal6.Name = "Canal 6"
            MostrarMarcador_Valor(NlineCanal7, False, False)
            NlineCanal7.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineCanal7.Name = "Canal 7"
            MostrarMarcador_Valor(NlineCanal8, False, False)
            NlineCanal8.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineCanal8.Name = "Canal 8"
            MostrarMarcador_Valor(NlineCanal9, False, False)
            NlineCanal9.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineCanal9.Name = "Canal 9"
            MostrarMarcador_Valor(NlineCanal10, False, False)
            NlineCanal10.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineCanal10.Name = "Canal 10"

            If intEquipamento = 5 Then
                MostrarMarcador_Valor(NlineCanal11, False, False)
                NlineCanal11.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
                NlineCanal11.Name = "Canal 11"
                MostrarMarcador_Valor(NlineCanal12, False, False)
                NlineCanal12.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
                NlineCanal12.Name = "Canal 12"
                MostrarMarcador_Valor(NlineCanal13, False, False)
                NlineCanal13.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
                NlineCanal13.Name = "Canal 13"
                MostrarMarcador_Valor(NlineCanal14, False, False)
                NlineCanal14.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
                NlineCanal14.Name = "Canal 14"
                MostrarMarcador_Valor(NlineCanal15, False, False)
                NlineCanal15.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
                NlineCanal15.Name = "Canal 15"
                MostrarMarcador_Valor(NlineCanal16, False, False)
                NlineCanal16.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
                NlineCanal16.Name = "Canal 16"
            End If

            MostrarMarcador_Valor(NlineTempAmb, False, False)
            NlineTempAmb.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineTempAmb.Name = "Temp Amb"

            'habilita o scrollbar no eixo X
            If Not m_Chart Is Nothing Then

                ' The first and last rows in IndexTotal order give the start and end of the run.
                ' With no rows, Rows(-1) throws IndexOutOfRangeException, which the first Catch
                ' handles without a message box.
                dateFinal = CDate(dt.Rows(dt.Rows.Count - 1)("Date_Time")) : dateInicial = CDate(dt.Rows(0)("Date_Time"))

                time = dateFinal - dateInicial

                ' Only the largest non-zero unit sets the page width. A run of 2 days 20 hours
                ' gives a page of 2 days, and the scrollbar reaches the rest. The Hours and
                ' Minutes branches use components of the span, not totals, and a run under one
                ' minute matches no branch.
                If time.Days > 0 Then
                    time_paging = New TimeSpan(0, time.Days, 0)
                    NewView = New Nevron.Chart.NDateTimeAxisPagingView(dateInicial, New Nevron.NDateTimeSpan(Fix(time.Days), Nevron.NDateTimeUnit.Day))
                    ' Step is one twentieth of the page, in hours and truncated. For example, 3
                    ' days gives 72 / 20 = 3.6, which becomes 3 hours.
                    NewView.SmallChange = New Nevron.NDateTimeSpan(CLng(Fix(time.Days * 24 / 20)), Nevron.NDateTimeUnit.Hour)
                    NewView.Enabled = True
                    NewView.AutoSmallChange = True
                ElseIf time.Hours > 0 Then
                    time_paging = New TimeSpan(0, time.Hours, 0)
                    NewView = New Nevron.Chart.NDateTimeAxisPagingView(dateInicial, New Nevron.NDateTimeSpan(Fix(time.Hours), Nevron.NDateTimeUnit.Hour))
                    ' One twentieth of the page in minutes, which works out to three minutes per
                    ' hour. For example, a 5 hour page steps by 15 minutes.
                    NewView.SmallChange = New Nevron.NDateTimeSpan(time.Hours * 60 / 20, Nevron.NDateTimeUnit.Minute)
                    NewView.Enabled = True
                    NewView.AutoSmallChange = True
                ElseIf time.Minutes > 0 Then
                    time_paging = New TimeSpan(0, time.Minutes, 0)
                    NewView = New Nevron.Chart.NDateTimeAxisPagingView(dateInicial, New Nevron.NDateTimeSpan(Fix(time.Minutes), Nevron.NDateTimeUnit.Minute))
                    ' Likewise three seconds per minute of page. For example, a 10 minute page
                    ' steps by 30 seconds.
                    NewView.SmallChange = New Nevron.NDateTimeSpan(time.Minutes * 60 / 20, Nevron.NDateTimeUnit.Second)
                    NewView.Enabled = True
                    NewView.AutoSmallChange = True
                End If
                ' The paging view must be set before the scrollbar is shown so the bar has a range
                ' to scroll.
                m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView = NewView

                m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.Visible = True
                ' The scroll tool is added only when none is present, so loading several runs does
                ' not stack duplicate tools on the controller.
                If Not chartControl.Controller.Tools.OfType(Of Nevron.Chart.WinForm.NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New Nevron.Chart.WinForm.NAxisScrollTool)

                'pegando a hora que o evento inicial será iniciado e setando no dateTimePicker (timeInicio)
                lblTimeInicial.Text = Format(dateInicial, "HH:mm:ss")
                ' The date picker and the time picker take the same DateTime, and each control
                ' shows its own part of it.
                dtpTimeInicial.Value = dateInicial
                dtpDataInicial.Value = dateInicial
                'hora Final da série 
                Dim startDateTimeChart As DateTime

                ' Since time is dateFinal minus dateInicial, this comes out equal to dateInicial,
                ' and the duration below equals time.
                startDateTimeChart = dateFinal - time
                lblTimeFinal.Text = Format(dateFinal, "HH:mm:ss")
                dtpTimeFinal.Value = dateFinal
                dtpDataFinal.Value = dateFinal
                ' Whole days count as hours in the duration. A span of 1 day 02:03:04 shows as
                ' 26:03:04.
                MaskedTextBox1.Text = Format(Fix((dateFinal - startDateTimeChart).TotalHours), "00") & ":" & Format((dateFinal - startDateTimeChart).Minutes, "00") & ":" & Format((dateFinal - startDateTimeChart).Seconds, "00")

                ' desenha as Series - Cria os Objetos para o Chart
                ShowSeriesChart()
                ' ShowSeriesChart runs after all series, axes and paging are configured, and
                ' Refresh forces an immediate repaint.
                chartControl.Refresh()

                'encerrando algumas coisinhas na e economizando memória 
                Conexao.Dispose()
                SQCommand.Dispose()
                Adaptador_dataTable.Dispose()
                dt.Dispose()
                ' Clearing the flag marks the load as finished before the date fields are checked.
                fblnControlChart = False
                ' Esta funçao controla que so permite uma data ser maoir ou igual
                Sub_CheckFieldDate_Time_Text()

            End If

        Catch ex_ArgRange As System.IndexOutOfRangeException

            ' Logged only, with no message box, so an empty run fails quietly.
            Debug.Print(ex_ArgRange.Message)
            fblnControlChart = False

        Catch ex As Exception

            Debug.Print(ex.Message)
            fblnControlChart = False
            ' Any other error is logged and also shown to the user.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)

        End Try

    End Sub
End Class
