' Loads one equipment's log table from the Access log file into seven date-based line series of a
' Nevron chart, each shown on its own coloured Y axis, and lets the user page and scroll through
' the logged time range. SubHistoricoWBT306Chart drives this: it reads the table, fills the
' series, calls AjusteScalaEixos to style the axes, sets a date-time X scale and a paging view
' sized from the first and last Date_Time, then copies that range into the date and time pickers.
' Each picker's ValueChanged handler calls SubUpdateScalaTempoXFromDateTimePicker and then stores
' the picker value in a form-level field. The start and stop buttons set and clear bit 4 of the
' shared gintOnLineStatus flag word, and fblnControlChart is held True while the chart is being
' rebuilt.
Imports Nevron.Chart
Imports Nevron.Dom
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports Nevron.UI.WinForm.Controls
Imports Nevron.UI.WinForm.Docking
Imports System.Drawing.Printing
Imports Nevron.UI.WinForm.Controls.MDI

Partial Public Class frmWBT306_Chart_Log
    Inherits System.Windows.Forms.Form

	' members

#Region "Chart Log"
    ''' <summary>
    ''' Rebuilds the whole chart from the current equipment's log table, replacing the data in every
    ''' series rather than appending to it, and leaves the pickers and span box showing the logged
    ''' range.
    ''' </summary>
    Public Sub SubHistoricoWBT306Chart()
		Try
			' Definir o equipamento
			Dim idEquip As Integer = 0
			Dim nomeEquip As String = ""
			' The equipment name filled in here chooses which table is read, as <name>_Log.
			Call Sub_GetIDandNomeEqui(idEquip, nomeEquip)

			' Raised for the whole rebuild and cleared at the end of the try block or in either
			' catch, so it is False again whether the load succeeds or fails.
			fblnControlChart = True

			Dim strConexao As New OleDb.OleDbConnection
			Dim sqlcmd As New OleDb.OleDbCommand
			Dim oleDa As New OleDb.OleDbDataAdapter

			' The Jet 4.0 provider opens the Access file named by gstrFilePathLOG, so that path
			' must point to an existing .mdb log.
			strConexao.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source =  " & gstrFilePathLOG
			sqlcmd.Connection = strConexao
			' Removing any ] from the name keeps it inside the bracket quoting of the table name.
			' Sorting on Index puts row 0 first and the last row last, which the paging code below
			' relies on when it treats them as the start and end times.
			sqlcmd.CommandText = "Select * FROM [" + Replace(nomeEquip, "]", "") + "_Log]  ORDER BY [Index] ASC  ;"
			oleDa.SelectCommand = sqlcmd

			' Fill opens and closes the connection itself, so no explicit Open is needed.
			Dim Intransdt As New DataTable
			'preencha o data table
			oleDa.Fill(Intransdt)

			' Every series follows the same pattern: Y values from one column, X values from
			' Date_Time and point labels from TAG. Each collection is cleared first so that a
			' repeated call does not add the new rows after the old ones.
			NlineCanalXS.Values.Clear()
			NlineCanalXS.Values.FillFromDataTable(Intransdt, "XS")
			NlineCanalXS.XValues.Clear()
			NlineCanalXS.XValues.FillFromDataTable(Intransdt, "Date_Time")
			NlineCanalXS.Labels.Clear()
			NlineCanalXS.Labels.FillFromDataTable(Intransdt, "TAG")

			NlineCanalXSLin.Values.Clear()
			NlineCanalXSLin.Values.FillFromDataTable(Intransdt, "BrixMel")
			NlineCanalXSLin.XValues.Clear()
			NlineCanalXSLin.XValues.FillFromDataTable(Intransdt, "Date_Time")
			NlineCanalXSLin.Labels.Clear()
			NlineCanalXSLin.Labels.FillFromDataTable(Intransdt, "TAG")

			NlineRSLin.Values.Clear()
			NlineRSLin.Values.FillFromDataTable(Intransdt, "BrixMassa")
			NlineRSLin.XValues.Clear()
			NlineRSLin.XValues.FillFromDataTable(Intransdt, "Date_Time")
			NlineRSLin.Labels.Clear()
			NlineRSLin.Labels.FillFromDataTable(Intransdt, "TAG")

			NlineMETA.Values.Clear()
			NlineMETA.Values.FillFromDataTable(Intransdt, "Pol")
			NlineMETA.XValues.Clear()
			NlineMETA.XValues.FillFromDataTable(Intransdt, "Date_Time")
			NlineMETA.Labels.Clear()
			NlineMETA.Labels.FillFromDataTable(Intransdt, "TAG")

			NlineCanalCorrente.Values.Clear()
			NlineCanalCorrente.Values.FillFromDataTable(Intransdt, "Pureza")
			NlineCanalCorrente.XValues.Clear()
			NlineCanalCorrente.XValues.FillFromDataTable(Intransdt, "Date_Time")
			NlineCanalCorrente.Labels.Clear()
			NlineCanalCorrente.Labels.FillFromDataTable(Intransdt, "TAG")

			NlineCanalRS.Values.Clear()
			NlineCanalRS.Values.FillFromDataTable(Intransdt, "RS")
			NlineCanalRS.XValues.Clear()
			NlineCanalRS.XValues.FillFromDataTable(Intransdt, "Date_Time")
			NlineCanalRS.Labels.Clear()
			NlineCanalRS.Labels.FillFromDataTable(Intransdt, "TAG")

			NlineTAMB.Values.Clear()
			NlineTAMB.Values.FillFromDataTable(Intransdt, "TempInterna")
			NlineTAMB.XValues.Clear()
			NlineTAMB.XValues.FillFromDataTable(Intransdt, "Date_Time")
			NlineTAMB.Labels.Clear()
			NlineTAMB.Labels.FillFromDataTable(Intransdt, "TAG")

			'setar a configuração dos eixos
			AjusteScalaEixos()

			' configure the date-time scale
			Dim dateTimeScale As New NDateTimeScaleConfigurator
			dateTimeScale.EnableUnitSensitiveFormatting = False
			dateTimeScale.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
			dateTimeScale.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
			dateTimeScale.LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8.0, FontStyle.Bold)
			m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = dateTimeScale

			'plotar as linhas
			MostrarMarcador_Valor(NlineCanalXS, True, True)
			' XS stays on the primary Y axis and BrixMel moves to the secondary Y axis. Every
			' other series is taken off the primary axis and put on its own coloured axis, so
			' quantities with very different ranges each keep their own scale.
			NlineCanalXS.DisplayOnAxis(StandardAxis.PrimaryY, True)
			MostrarMarcador_Valor(NlineCanalXSLin, True, True)
			NlineCanalXSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)
			NlineCanalXSLin.DisplayOnAxis(StandardAxis.SecondaryY, True)
			MostrarMarcador_Valor(NlineRSLin, True, True)
			NlineRSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)
			NlineRSLin.DisplayOnAxis(m_BlueAxis.AxisId, True)
			MostrarMarcador_Valor(NlineMETA, True, True)
			NlineMETA.DisplayOnAxis(StandardAxis.PrimaryY, False)
			NlineMETA.DisplayOnAxis(m_VioletAxis.AxisId, True)
			NlineMETA.Name = "Pol"

			MostrarMarcador_Valor(NlineCanalCorrente, True, True)
			NlineCanalCorrente.DisplayOnAxis(StandardAxis.PrimaryY, False)
			NlineCanalCorrente.DisplayOnAxis(m_BrownAxis.AxisId, True)
			NlineCanalCorrente.Name = "Pureza"
			MostrarMarcador_Valor(NlineCanalRS, True, True)
			NlineCanalRS.DisplayOnAxis(StandardAxis.PrimaryY, False)
			NlineCanalRS.DisplayOnAxis(m_OrangeAxis.AxisId, True)
			' The RS series gets its name from the language string table, offset by gintLanguage,
			' while the other renamed series use fixed text.
			NlineCanalRS.Name = GetStrings(585 + gintLanguage)
			MostrarMarcador_Valor(NlineTAMB, True, True)
			NlineTAMB.DisplayOnAxis(StandardAxis.PrimaryY, False)
			NlineTAMB.DisplayOnAxis(m_TurquoiseAxis.AxisId, True)
			NlineTAMB.Name = "Temp Amb"

			If m_Chart Is Nothing = True Then Exit Sub
			' Create the NAxisPagingView instance. Set the Enabled property to True
			' to enable paging view for the X axis.
			Dim strDateTimeI2 As DateTime
			' With an empty table Rows(Count - 1) becomes Rows(-1) and throws
			' IndexOutOfRangeException. The first catch below handles that by clearing the flag
			' without showing a message.
			strDateTimeI2 = CDate(Intransdt.Rows(Intransdt.Rows.Count - 1).Item("Date_Time"))
			Dim strDateTimeI As DateTime
			strDateTimeI = CDate(Intransdt.Rows(0).Item("Date_Time"))

			Dim TimePagingInicio As System.TimeSpan
			' The full logged span, last timestamp minus first, decides the page length and the
			' scroll step of the X axis.
			TimePagingInicio = strDateTimeI2 - strDateTimeI
			Dim pagingView As NDateTimeAxisPagingView

			' Only the largest nonzero unit is used, and the page length is truncated to whole
			' units of it. For a span of 2 days 5 hours the page covers 2 days and SmallChange is
			' Fix(2*24/20) = 2 hours, so about twenty steps cross one page.
			If TimePagingInicio.Days > 0 Then
				Dim downRange As New System.TimeSpan(0, TimePagingInicio.Days, 0)
				pagingView = New NDateTimeAxisPagingView(strDateTimeI, New Nevron.NDateTimeSpan(Fix(TimePagingInicio.Days), Nevron.NDateTimeUnit.Day))
				pagingView.SmallChange = New Nevron.NDateTimeSpan(Fix(TimePagingInicio.Days * 24 / 20), Nevron.NDateTimeUnit.Hour)
				pagingView.Enabled = True
				pagingView.AutoSmallChange = True
			Else
				' This branch runs only when Days is 0, so Hours is the whole hour count of the
				' span. For 3 hours the page covers 3 hours and SmallChange is Fix(3*60/20) = 9
				' minutes.
				If TimePagingInicio.Hours > 0 Then
					Dim downRange As New System.TimeSpan(0, TimePagingInicio.Hours, 0)
					pagingView = New NDateTimeAxisPagingView(strDateTimeI, New Nevron.NDateTimeSpan(Fix(TimePagingInicio.Hours), Nevron.NDateTimeUnit.Hour))
					pagingView.SmallChange = New Nevron.NDateTimeSpan(Fix(TimePagingInicio.Hours * 60 / 20), Nevron.NDateTimeUnit.Minute)
					pagingView.Enabled = True
					pagingView.AutoSmallChange = True
				Else
					' Reached only when Days and Hours are both 0. For 7 minutes SmallChange is
					' Fix(7*60/20) = 21 seconds. A span under one minute matches no branch, and
					' pagingView stays Nothing when it is assigned below.
					If TimePagingInicio.Minutes > 0 Then
						Dim downRange As New System.TimeSpan(0, TimePagingInicio.Minutes, 0)
						pagingView = New NDateTimeAxisPagingView(strDateTimeI, New Nevron.NDateTimeSpan(Fix(TimePagingInicio.Minutes), Nevron.NDateTimeUnit.Minute))
						pagingView.SmallChange = New Nevron.NDateTimeSpan(Fix(TimePagingInicio.Minutes * 60 / 20), Nevron.NDateTimeUnit.Second)
						pagingView.Enabled = True
						pagingView.AutoSmallChange = True
					End If
				End If
			End If

			' Assign the created paging view to the X axis of the m_Chart.
			m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pagingView
			' Make the X axis scroll bar visible
			m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
			' Make sure the reset button is visible

			m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
			' Also add a NAxisScrollTool to the chart controller so that paging can
			' be invoked from the keyboard
			AddAxisScrollToolOnce()

			' Setting the pickers raises their ValueChanged handlers, so each one also runs the
			' X-scale update and stores its matching form-level field.
			lblTimeInicial.Text = Format(strDateTimeI, "HH:mm:ss")
			dtpTimeInicial.Value = strDateTimeI
			dtpDataInicial.Value = strDateTimeI

			Dim strDateTimeF As DateTime
			' Subtracting the span from the last time gives back the first timestamp, so
			' strDateTimeI2 - strDateTimeF below is the total logged span.
			strDateTimeF = strDateTimeI2 - TimePagingInicio
			lblTimeFinal.Text = Format(strDateTimeI2, "HH:mm:ss")
			dtpTimeFinal.Value = strDateTimeI2
			dtpDataFinal.Value = strDateTimeI2

			' Whole days count as hours. A span of 1 day 02:03:04 shows as 26:03:04.
			MaskedTextBox1.Text = Format(Fix((strDateTimeI2 - strDateTimeF).TotalHours), "00") & ":" & Format((strDateTimeI2 - strDateTimeF).Minutes, "00") & ":" & Format((strDateTimeI2 - strDateTimeF).Seconds, "00")

			' ShowSeriesChart and the Refresh run only after all seven series and axes are
			' configured.
			ShowSeriesChart()

			chartControl.Refresh()

			' Release allocated resources.
			strConexao.Dispose()
			sqlcmd.Dispose()
			oleDa.Dispose()
			Intransdt.Dispose()
			fblnControlChart = False

			' Called after the flag is cleared.
			Sub_CheckFieldDate_Time_Text()

		Catch ex As IndexOutOfRangeException
			'Dado fora do inicio ou fim
			fblnControlChart = False
		Catch ex As Exception
			' Any other failure, such as a missing file, a missing table or column, or a non-date
			' Date_Time value, is shown to the user as a message box.
			fblnControlChart = False
			MsgBox(ex.Message, MsgBoxStyle.Exclamation)
		End Try
	End Sub
	''' <summary>
	''' Assigns each of the seven extra Y axes its own linear scale in one colour. The ruler is
	''' filled in a darker shade, while the border and ticks use the base colour. Every axis formats
	''' its labels with "#0.##", so 3.14159 shows as 3.14 and 5 shows as 5.
	''' </summary>
	Private Sub AjusteScalaEixos()

		' configure the RED axis
		Dim REDConfig As New NLinearScaleConfigurator
		' setar cor banner do eixo
		m_RedAxis.ScaleConfigurator = REDConfig
		REDConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
		REDConfig.RulerStyle.BorderStyle.Color = Color.Red
		' set the color of the ticks
		REDConfig.InnerMajorTickStyle.LineStyle.Color = Color.Red
		' Only the red axis draws major grid lines, on the left and back walls. The other axes get
		' ticks and labels only.
		REDConfig.OuterMajorTickStyle.LineStyle.Color = Color.Red
		' get the grid from the wall at which it is recommended to be displayed
		REDConfig.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
		' set up the labels
		REDConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
		REDConfig.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")


		' configure the GREEN axis
		Dim greenConfig As New NLinearScaleConfigurator
		m_GreenAxis.ScaleConfigurator = greenConfig
		greenConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
		greenConfig.RulerStyle.BorderStyle.Color = Color.Green
		greenConfig.InnerMajorTickStyle.LineStyle.Color = Color.Green
		greenConfig.OuterMajorTickStyle.LineStyle.Color = Color.Green
		greenConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
		greenConfig.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")


		' configure the BLUE axis
		Dim blueConfig As New NLinearScaleConfigurator
		m_BlueAxis.ScaleConfigurator = blueConfig
		blueConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
		blueConfig.RulerStyle.BorderStyle.Color = Color.Blue
		blueConfig.InnerMajorTickStyle.LineStyle.Color = Color.Blue
		blueConfig.OuterMajorTickStyle.LineStyle.Color = Color.Blue
		blueConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
		blueConfig.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")


		' configure the VIOLET axis
		Dim VIOLETConfig As New NLinearScaleConfigurator
		m_VioletAxis.ScaleConfigurator = VIOLETConfig
		VIOLETConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkViolet)
		VIOLETConfig.RulerStyle.BorderStyle.Color = Color.Violet
		VIOLETConfig.InnerMajorTickStyle.LineStyle.Color = Color.Violet
		VIOLETConfig.OuterMajorTickStyle.LineStyle.Color = Color.Violet
		VIOLETConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkViolet)
		VIOLETConfig.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")


		' configure the BROWN axis
		Dim brownConfig As New NLinearScaleConfigurator
		m_BrownAxis.ScaleConfigurator = brownConfig
		brownConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.Brown)
		brownConfig.RulerStyle.BorderStyle.Color = Color.Brown
		brownConfig.InnerMajorTickStyle.LineStyle.Color = Color.Brown
		brownConfig.OuterMajorTickStyle.LineStyle.Color = Color.Brown
		brownConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Brown)
		brownConfig.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

		' configure the ORANGE axis
		Dim ORANGEConfig As New NLinearScaleConfigurator
		m_OrangeAxis.ScaleConfigurator = ORANGEConfig
		ORANGEConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkOrange)
		ORANGEConfig.RulerStyle.BorderStyle.Color = Color.Orange
		ORANGEConfig.InnerMajorTickStyle.LineStyle.Color = Color.Orange
		ORANGEConfig.OuterMajorTickStyle.LineStyle.Color = Color.Orange
		ORANGEConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkOrange)
		ORANGEConfig.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

		' configure the TURQUOISE axis
		Dim TURQUOISEConfig As New NLinearScaleConfigurator
		m_TurquoiseAxis.ScaleConfigurator = TURQUOISEConfig
		TURQUOISEConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
		TURQUOISEConfig.RulerStyle.BorderStyle.Color = Color.Turquoise
		TURQUOISEConfig.InnerMajorTickStyle.LineStyle.Color = Color.Turquoise
		TURQUOISEConfig.OuterMajorTickStyle.LineStyle.Color = Color.Turquoise
		TURQUOISEConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
		TURQUOISEConfig.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

	End Sub
	''' <summary>
	''' Does nothing until m_DateTimeScale is set. It copies the four units from seconds to days
	''' into a typed array and lets the scale pick among them, with unit-sensitive label formatting
	''' turned on.
	''' </summary>
	Private Sub UpdateDateTimeScale()
		If m_DateTimeScale Is Nothing = False Then
			Dim units As New ArrayList(New Nevron.NDateTimeUnit() {Nevron.NDateTimeUnit.Second, Nevron.NDateTimeUnit.Minute, Nevron.NDateTimeUnit.Hour, Nevron.NDateTimeUnit.Day})
			' add the selected units to the index list
			Dim index(units.Count - 1) As Nevron.NDateTimeUnit
			Dim i As Integer
			For i = 0 To index.Length - 1
				Try
					' Every element of units is an NDateTimeUnit, so this cast cannot fail for the
					' four values listed above.
					index(i) = DirectCast(units(i), Nevron.NDateTimeUnit)
				Catch ex As Exception
				End Try
			Next
			m_DateTimeScale.EnableUnitSensitiveFormatting = True
			' set the units
			m_DateTimeScale.AutoDateTimeUnits = index
			m_Chart.Refresh()
		End If
	End Sub
	''' <summary>
	''' Adds a new line series to m_Chart and styles it. darkColor is used for the line border and
	''' the markers, while lightColor is not read here.
	''' </summary>
	Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As NLineSeries


		Dim result As NLineSeries = DirectCast(m_Chart.Series.Add(SeriesType.Line), NLineSeries)

		' With UseXValues each point is placed at its XValues entry, the Date_Time column, instead
		' of at its row position.
		result.UseXValues = True
		
		result.BorderStyle.Color = darkColor
		' The "<label>" format makes each data label show the point's Labels entry, which is the
		' TAG column.
		result.DataLabelStyle.Format = "<label>"
		result.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
		result.DataLabelStyle.ArrowStrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
		result.DataLabelStyle.ArrowLength = New NLength(2.5, NRelativeUnit.ParentPercentage)
		result.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8.0)
		result.DataLabelStyle.Visible = True ' define o visivel dos valores da table devices do data base
		result.InflateMargins = True

		result.MarkerStyle.Visible = True ' True mostra marcadores
		result.MarkerStyle.BorderStyle.Color = darkColor ' cor da borda do marcador
		result.MarkerStyle.FillStyle = New NColorFillStyle(darkColor) ' cor do preenchimento do marcador
		result.MarkerStyle.PointShape = PointShape.Cylinder ' forma do marcador 
		' Marker width and height are 1% of the parent, so marker size changes with the chart
		' size.
		result.MarkerStyle.Width = New NLength(1, NRelativeUnit.ParentPercentage)
		result.MarkerStyle.Height = New NLength(1, NRelativeUnit.ParentPercentage)




		Return result
	End Function
	''' <summary>
	''' Sets whether the markers and the data labels of one series are visible. The rebuild above
	''' passes True for both on every series.
	''' </summary>
	Private Function MostrarMarcador_Valor(ByVal line As NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)
		 
		line.MarkerStyle.Visible = pblnMarcador
		line.DataLabelStyle.Visible = pblnValor

	End Function
	Private Sub cmdIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click
		' Starting is refused unless bit 1 of gintOnLineStatus is set.
		If (gintOnLineStatus And 1) = 0 Then
			MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information)
			Exit Sub
		End If
		' Verifica se o Nome do Arquivo é valido
		If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
			MsgBox(GetStrings(602 + gintLanguage) & Chr(10) & Chr(13) & GetStrings(603 + gintLanguage), MsgBoxStyle.Exclamation)
			Exit Sub
		Else
			If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
				MsgBox(GetStrings(602 + gintLanguage) & Chr(10) & Chr(13) & GetStrings(603 + gintLanguage), MsgBoxStyle.Exclamation)
				Exit Sub
			End If
		End If
		cmdIniciar.Enabled = False
		cmdHistorico.Enabled = False
		cmdParar.Enabled = True
		' Setting bit 4 leaves the other bits unchanged; for example, status 1 becomes 5.
		gintOnLineStatus = gintOnLineStatus Or 4
	End Sub
	Private Sub cmdParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParar.Click
		' An enabled start button means nothing is running, so there is nothing to stop.
		If cmdIniciar.Enabled = True Then Exit Sub
		cmdIniciar.Enabled = True
		cmdHistorico.Enabled = True
		cmdParar.Enabled = False
		' Clears only bit 4, so 5 becomes 1 and the online bit stays set.
		gintOnLineStatus = gintOnLineStatus And (Not 4)
	End Sub
	''' <summary>
	''' Looks up the current equipment and then shows the history form.
	''' </summary>
	Private Sub cmdHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click
		' Definir o equipamento
		Dim idEquip As Integer = 0
		Dim nomeEquip As String = ""
		Call Sub_GetIDandNomeEqui(idEquip, nomeEquip)
		frmHistorico.Show()
	End Sub

#End Region


	''' <summary>
	''' Each picker handler runs the X-scale update first and stores its form-level field only after
	''' that routine returns.
	''' </summary>
	Private Sub dtpDataInicial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataInicial.ValueChanged
		Call SubUpdateScalaTempoXFromDateTimePicker()
		dtDataInicial = dtpDataInicial.Value
	End Sub


	Private Sub dtpTimeFinal_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.CausesValidationChanged

	End Sub

	Private Sub dtpTimeFinal_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.Enter

	End Sub

	Private Sub dtpTimeFinal_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles dtpTimeFinal.Invalidated

	End Sub

	Private Sub dtpTimeFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.ValueChanged
		Call SubUpdateScalaTempoXFromDateTimePicker()
		dtTimeFinal = dtpTimeFinal.Value
	End Sub

	Private Sub dtpDataFinal_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dtpDataFinal.MouseDown

	End Sub

	Private Sub dtpDataFinal_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpDataFinal.Validating

	End Sub

	Private Sub dtpDataFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataFinal.ValueChanged
		Call SubUpdateScalaTempoXFromDateTimePicker()
		dtDataFinal = dtpDataFinal.Value
	End Sub

	Private Sub dtpTimeInicial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeInicial.ValueChanged
		Call SubUpdateScalaTempoXFromDateTimePicker()
		dtTimeInicial = dtpTimeInicial.Value
	End Sub

	''' <summary>
	''' The horizontal cursor value is an OLE automation date and is shown as a date-time. The
	''' vertical value is rounded to three decimals, so 2.34567 shows as 2.346.
	''' </summary>
	Private Sub OnValueChanged(ByVal sender As Object, ByVal e As EventArgs)
		XAxisTextBox.Text = System.DateTime.FromOADate(m_HorizontalAxisCursor.Value)
		YAxisTextBox.Text = System.Math.Round(m_VerticalAxisCursor.Value, 3).ToString

	End Sub


	''' <summary>
	''' Sets all four pickers to the current time and copies them into the form-level fields, loads
	''' the controls, then clears fblnControlChart before the chart is first drawn.
	''' </summary>
	Private Sub frmWBT306_Chart_Log_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		fblnControlChart = True
		dtpDataInicial.Value = Now()
		dtpTimeFinal.Value = Now()
		dtpDataFinal.Value = Now()
		dtpTimeInicial.Value = Now()
		dtDataInicial = dtpDataInicial.Value
		dtTimeInicial = dtpTimeInicial.Value
		dtDataFinal = dtpDataFinal.Value
		dtTimeFinal = dtpTimeFinal.Value

		' configuração do chart control
		Call Sub_LoadControls()

		' carrega e visualiza gráfico
		fblnControlChart = False
		' Runs only after the flag is cleared and the controls are loaded.
		Call SubUpdateWBT306Chart()

		' The window title shows the path of the log file in use.
		Me.Text = gstrFilePathLOG


	End Sub




End Class
