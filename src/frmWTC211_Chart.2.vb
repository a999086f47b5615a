' Builds a trend chart of six measurement channels and keeps its time window in step with the
' form's date, time and interval controls. Initialize gives each channel its own line series and
' its own coloured Y axis, and wires the primary X axis scroll bar and the print page handler.
' SubUpdateScalaTempoX builds the X paging view from the selected interval, and
' SubUpdateScalaTempoXFromDateTimePicker builds it from the picker range. UpdatePreviewChart and
' SubUpdateScalaTempoX write the view back to the pickers and labels. Scrolling reads the matching
' history row from a DAO database while the shared fblnCameFromScroll flag is set, and that flag
' makes the picker-driven rebuild return at once.
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports System.Drawing.Printing
Imports Nevron.GraphicsCore
Imports Nevron
Imports DAO
Imports System.Xml
Partial Public Class frmWTC211_Chart
	Inherits System.Windows.Forms.Form


#Region " Global declarations "

	Dim pAxisY As NAxis

	Dim horzAxisCursor As New NAxisCursor()
	Dim vertAxisCursor As New NAxisCursor()
	Dim fdbdMaxValueXS As Double = 0
	Dim fdbdMinValueXS As Double = 0


#Region " Printing "
	Private printPreviewDialog As PrintPreviewDialog
#End Region

#End Region

	Public Sub New()
		InitializeComponent()

		' Makes this form a child of the main form and shows the main form, so the chart opens
		' inside it.
		MdiParent = My.Forms.frmMain
		My.Forms.frmMain.Show()

		' Must follow InitializeComponent, because Initialize works on chartControl and its first
		' chart, which the designer code creates.
		Initialize()

		' Both labels start at the current time and stay there until a paging view is applied and
		' the labels are rewritten from the pickers.
		lblTimeInicial.Text = Format(DateTime.Now, "HH:mm:ss")
		lblTimeFinal.Text = Format(DateTime.Now, "HH:mm:ss")

		' New functions to control the chart
		m_DataCursorTool = New NDataCursorTool()

		' Chart zoom function
		m_DataZoomTool = New NDataZoomTool()
	End Sub

	Public Sub Initialize()
		' Setup renderer base settings

		chartControl.Settings.RenderDevice = RenderDevice.GDI
		' Set the chart area background
		chartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal,
																		GradientVariant.Variant2,
																		System.Drawing.Color.White,
																		System.Drawing.Color.FromArgb(234, 234, 244))


		' Title
		Dim title As Nevron.Chart.NLabel = chartControl.Labels.AddHeader("Trend")
		title.TextStyle.TextFormat = TextFormat.XML
		title.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Palatino Linotype", 18, FontStyle.Italic)
		title.TextStyle.FillStyle = New NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
		title.TextStyle.StringFormatStyle.HorzAlign = HorzAlign.Center
		title.TextStyle.ShadowStyle.Type = Nevron.GraphicsCore.ShadowType.Solid
		title.TextStyle.ShadowStyle.Color = Color.White
		title.ContentAlignment = ContentAlignment.BottomRight
		title.Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage),
								  New NLength(2, NRelativeUnit.ParentPercentage))

		' The first chart is the one whose PrimaryX axis later gets the date-time paging view and
		' the scroll bar handlers.
		m_Chart = chartControl.Charts(0)
		m_Chart.BoundsMode = BoundsMode.Stretch
		m_Chart.Location = New NPointL(New NLength(5, NRelativeUnit.ParentPercentage),
									 New NLength(15, NRelativeUnit.ParentPercentage))

		'Setup axes
		m_RedAxis = m_Chart.Axis(StandardAxis.PrimaryY)
		' Only the red primary Y axis starts visible. The secondary Y and the four custom axes
		' docked Near are created hidden.
		m_GreenAxis = m_Chart.Axis(StandardAxis.SecondaryY)
		m_GreenAxis.Visible = False

		m_BlueAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Y, AxisDockZone.Near)
		m_BlueAxis.Visible = False

		m_Gray = m_Chart.Axes.AddCustomAxis(AxisOrientation.Y, AxisDockZone.Near)
		m_Gray.Visible = False

		m_Brown = m_Chart.Axes.AddCustomAxis(AxisOrientation.Y, AxisDockZone.Near)
		m_Brown.Visible = False

		m_Black = m_Chart.Axes.AddCustomAxis(AxisOrientation.Y, AxisDockZone.Near)
		m_Black.Visible = False

		'Setup series
		NlineCanal0 = CreateLineSeries(System.Drawing.Color.Red, System.Drawing.Color.DarkRed)
		' m_RedAxis is PrimaryY, so this call and the next turn the red series off that axis and
		' straight back on. The net effect is that it stays on PrimaryY.
		NlineCanal0.DisplayOnAxis(StandardAxis.PrimaryY, False)
		NlineCanal0.DisplayOnAxis(m_RedAxis.AxisId, True)
		NlineCanal0.Name = "Canal 0"

		NlineCanal1 = CreateLineSeries(Color.Green, Color.DarkGreen)
		NlineCanal1.DisplayOnAxis(StandardAxis.PrimaryY, False)
		' Each later series is taken off both standard Y axes and bound only to the axis of its
		' colour, so every channel keeps its own Y scale. Green's own axis is SecondaryY, so the
		' next line re-enables it.
		NlineCanal1.DisplayOnAxis(StandardAxis.SecondaryY, False)
		NlineCanal1.DisplayOnAxis(m_GreenAxis.AxisId, True)
		NlineCanal1.Name = "Canal 1"

		NlineTemperatura = CreateLineSeries(Color.Blue, Color.DarkBlue)
		NlineTemperatura.DisplayOnAxis(StandardAxis.PrimaryY, False)
		NlineTemperatura.DisplayOnAxis(StandardAxis.SecondaryY, False)
		NlineTemperatura.DisplayOnAxis(m_BlueAxis.AxisId, True)
		NlineTemperatura.Name = "TAMB"

		NlineCanal2 = CreateLineSeries(Color.Gray, Color.DarkGray)
		NlineCanal2.DisplayOnAxis(StandardAxis.PrimaryY, False)
		NlineCanal2.DisplayOnAxis(StandardAxis.SecondaryY, False)
		NlineCanal2.DisplayOnAxis(m_Gray.AxisId, True)
		NlineCanal2.Name = "Canal 2"

		NlineCanal3 = CreateLineSeries(Color.Brown, Color.Brown)
		NlineCanal3.DisplayOnAxis(StandardAxis.PrimaryY, False)
		NlineCanal3.DisplayOnAxis(StandardAxis.SecondaryY, False)
		NlineCanal3.DisplayOnAxis(m_Brown.AxisId, True)
		NlineCanal3.Name = "Canal 3"

		NlineCanal4 = CreateLineSeries(Color.Black, Color.Black)
		NlineCanal4.DisplayOnAxis(StandardAxis.PrimaryY, False)
		NlineCanal4.DisplayOnAxis(StandardAxis.SecondaryY, False)
		NlineCanal4.DisplayOnAxis(m_Black.AxisId, True)
		NlineCanal4.Name = "Canal 4"


		' The configurator is attached to the axis before it is styled. Because the axis holds the
		' object, the styling below still reaches it. Each axis needs its own new configurator, or
		' all axes would share one style.
		Dim config As New NLinearScaleConfigurator()
		m_RedAxis.ScaleConfigurator = config
		'Setup configurator to display text of the axis values in the color of the series.
		config.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
		config.RulerStyle.BorderStyle.Color = Color.Red
		config.InnerMajorTickStyle.LineStyle.Color = Color.Red
		config.OuterMajorTickStyle.LineStyle.Color = Color.Red
		' Only the red axis draws major grid lines on the back wall and floor, so the grid follows
		' the red scale.
		config.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Floor}
		config.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)

		config = New NLinearScaleConfigurator()
		m_GreenAxis.ScaleConfigurator = config
		config.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
		config.RulerStyle.BorderStyle.Color = Color.Green
		config.InnerMajorTickStyle.LineStyle.Color = Color.Green
		config.OuterMajorTickStyle.LineStyle.Color = Color.Green
		config.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)

		config = New NLinearScaleConfigurator()
		m_BlueAxis.ScaleConfigurator = config
		config.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
		config.RulerStyle.BorderStyle.Color = Color.Blue
		config.InnerMajorTickStyle.LineStyle.Color = Color.Blue
		config.OuterMajorTickStyle.LineStyle.Color = Color.Blue
		config.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)

		config = New NLinearScaleConfigurator()
		m_Gray.ScaleConfigurator = config
		config.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGray)
		config.RulerStyle.BorderStyle.Color = Color.Gray
		config.InnerMajorTickStyle.LineStyle.Color = Color.Gray
		config.OuterMajorTickStyle.LineStyle.Color = Color.Gray
		config.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGray)

		config = New NLinearScaleConfigurator()
		m_Brown.ScaleConfigurator = config
		config.RulerStyle.FillStyle = New NColorFillStyle(Color.Brown)
		config.RulerStyle.BorderStyle.Color = Color.Brown
		config.InnerMajorTickStyle.LineStyle.Color = Color.Brown
		config.OuterMajorTickStyle.LineStyle.Color = Color.Brown
		config.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Brown)

		config = New NLinearScaleConfigurator()
		m_Black.ScaleConfigurator = config
		config.RulerStyle.FillStyle = New NColorFillStyle(Color.Black)
		config.RulerStyle.BorderStyle.Color = Color.Black
		config.InnerMajorTickStyle.LineStyle.Color = Color.Black
		config.OuterMajorTickStyle.LineStyle.Color = Color.Black
		config.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Black)


		' Called once all six axes and their configurators exist.
		UpdateAxisAnchors()

		chartControl.Refresh()


		'' Eventos
		axis = m_Chart.Axis(StandardAxis.PrimaryX)
		' The handlers are attached to the PrimaryX scroll bar, which is the axis whose paging
		' view the two SubUpdateScalaTempoX methods replace.
		AddHandler axis.ScrollBar.ValueChanged, New EventHandler(AddressOf ScrollBar_ValueChanged)
		AddHandler axis.ScrollBar.Reset, New EventHandler(AddressOf ScrollBar_Reset)

		'Eventos Print
		m_PrintDocument = New PrintDocument()
		' Printing through m_PrintDocument renders each page in OnPrintPage.
		AddHandler m_PrintDocument.PrintPage, AddressOf Me.OnPrintPage

	End Sub


	Private Sub ScrollBar_Reset(ByVal sender As Object, ByVal e As System.EventArgs)
		' The wait cursor is shown only while SubHistoricoWTC211Chart runs.
		Application.UseWaitCursor = True
		SubHistoricoWTC211Chart()
		Application.UseWaitCursor = False
	End Sub

	Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

		Dim dtb As DAO.Database
		Dim rs As DAO.Recordset
		Dim qdf As DAO.QueryDef
		Dim strSQL As Object
		Dim fdtmData As DateTime
		Dim fblnLeer As Boolean

		Dim strAxisX As String


		' While this flag is set, SubUpdateScalaTempoXFromDateTimePicker returns at once, so the
		' picker values written by UpdatePreviewChart cannot rebuild the paging view through it.
		' The Finally block clears the flag.
		fblnCameFromScroll = True
		Try

		ShowSeriesChart()

		' atualizar control chart
		UpdatePreviewChart()


		' The scroll bar value is an OLE Automation date, a Double counting days, so FromOADate
		' turns the scroll position into the time to look up.
		fdtmData = System.DateTime.FromOADate(axis.ScrollBar.Value)
		dtb = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

		' The row is matched on the text of the date. It is found only if the stored
		' date_Time_Text equals DateTime.ToString for the current culture, to the second.
		strSQL = "PARAMETERS pSequencia Long, pDateTimeText Text(255); " &
				 "SELECT * FROM WTC211_grafico WHERE " &
				 "Sequencia = pSequencia AND " &
				 "date_Time_Text = pDateTimeText;"

		' An empty name gives a temporary DAO QueryDef that is not saved in the database.
		qdf = dtb.CreateQueryDef("", strSQL)
		qdf.Parameters("pSequencia").Value = gstructDadosTrend.sintHistoricoSequencia
		qdf.Parameters("pDateTimeText").Value = fdtmData.ToString

		rs = qdf.OpenRecordset(RecordsetTypeEnum.dbOpenDynaset)

		' The channel text boxes are filled only when the fourth entry of
		' InteractivityToolComboBox is selected.
		If Me.InteractivityToolComboBox.SelectedIndex = 3 Then

			' With no matching row, the text boxes keep their previous values.
			If Not rs.EOF Then
				' Each checked channel shows its field from the first matching row. Each unchecked
				' channel is cleared.
				If chkCanal0.Checked Then
					Me.txtCanal0.Text = rs.Fields("EAI0").Value
				Else
					Me.txtCanal0.Text = String.Empty
				End If

				If chkCanal1.Checked Then
					Me.txtCanal1.Text = rs.Fields("EAI1").Value
				Else
					Me.txtCanal1.Text = String.Empty
				End If

				If chkTemp.Checked Then
					Me.txtTemp.Text = rs.Fields("TAMB").Value
				Else
					Me.txtTemp.Text = String.Empty
				End If

				If chkCanal2.Checked Then
					Me.txtCanal2.Text = rs.Fields("EAI2").Value
				Else
					Me.txtCanal2.Text = String.Empty
				End If

				If ChkCanal3.Checked Then
					Me.txtCanal3.Text = rs.Fields("EAI3").Value
				Else
					Me.txtCanal3.Text = String.Empty
				End If

				If ChkCanal4.Checked Then
					Me.txtCanal4.Text = rs.Fields("EAI4").Value
				Else
					Me.txtCanal4.Text = String.Empty
				End If

				Me.txtAxisX.Text = fdtmData.ToString
			End If

		End If

		' These cursor readouts are updated whatever the combo selection is. The horizontal cursor
		' holds an OA date, and the vertical value is rounded to 3 decimals, so 12.34567 shows as
		' 12.346.
		Me.XAxisTextBox.Text = CType(System.DateTime.FromOADate(Me.m_HorizontalAxisCursor.Value), String)
		Me.YAxisTextBox.Text = Math.Round(Me.m_VerticalAxisCursor.Value, 3).ToString

		Finally
			' The Finally block closes the recordset and database and clears the flag even when
			' the query fails. With no Catch, the exception still reaches the caller.
			If rs IsNot Nothing Then rs.Close()
			If dtb IsNot Nothing Then dtb.Close()
			fblnCameFromScroll = False
		End Try

	End Sub

	Private Sub UpdatePreviewChart()
		Dim chartAxisX As NAxis
		Dim pNumericAxisPagingView As NNumericAxisPagingView


		Try
			' If the PrimaryX paging view is not a date-time view, this gives Nothing. Reading
			' Begin then throws, the empty Catch swallows it, and no control is updated.
			Dim dtAxisX As Nevron.Chart.NDateTimeAxisPagingView = IIf(TypeOf chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView Is Nevron.Chart.NDateTimeAxisPagingView, chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView, Nothing)
			Dim dtAxisXT As DateTime
			Dim tsAxisX As TimeSpan

			dtAxisXT = dtAxisX.Begin

			'' Date pickers
			dtpDataInicial.Value = dtAxisX.Begin
			dtpTimeInicial.Value = dtAxisX.Begin

			' The paging length is converted through ticks, so the end pickers get Begin plus the
			' visible span.
			tsAxisX = New TimeSpan(dtAxisX.Length.Ticks)
			dtpDataFinal.Value = dtAxisX.Begin + tsAxisX
			dtpTimeFinal.Value = dtAxisX.Begin + tsAxisX
			' Whole days of the span count as hours: a 1 day 3 h span shows as 27:00:00.
			Me.MaskedTextBox1.Text = Format(Fix((dtpTimeFinal.Value - dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds, "00")
			' HH is the 24-hour clock, so 14:05:00 shows as 14:05:00.
			lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
			lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")


			'' Check
			Dim tspn As TimeSpan = dtpTimeFinal.Value - dtpTimeInicial.Value

			' Only the largest non-zero unit is kept. For 1 day 5 h, optDias is checked and
			' nUDDias becomes 1. For 40 s, no option or number changes. Days are capped at
			' nUDDias.Maximum.
			If Math.Abs(tspn.Days) > 0 Then
				optDias.Checked = True
				nUDDias.Value = Math.Min(tspn.Days, nUDDias.Maximum)
			ElseIf Math.Abs(tspn.Hours) > 0 Then
				optHoras.Checked = True
				nUDHoras.Value = tspn.Hours
			ElseIf Math.Abs(tspn.Minutes) > 0 Then
				optMinutos.Checked = True
				nUDMinutos.Value = tspn.Minutes
			End If


		Catch ex As Exception

		End Try

	End Sub

	''' <summary>
	''' Builds a window that ends at the picker end time and has the length chosen by the interval
	''' option and its number. It then writes the window back to the pickers and labels.
	''' </summary>
	Private Sub SubUpdateScalaTempoX()
		Dim dtDataFinal As DateTime
		Dim dtDataInicial As DateTime
		Dim tsAxisX As TimeSpan
		Dim pNumericAxisPagingView As Nevron.Chart.NDateTimeAxisPagingView
		Dim tfTS As TimeSpan


		Try

			'Data final
			dtDataFinal = New Date(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day,
								   dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)

			'Data inicial
			dtDataInicial = New Date(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day,
										   dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)

			' Each picker pair is combined as the date from the date picker and the time from the
			' time picker, to whole seconds.
			tfTS = dtDataFinal - dtDataInicial

			' An empty or reversed range, or no chart yet, leaves the current view untouched.
			If tfTS.TotalSeconds <= 0 Or m_Chart Is Nothing Then Exit Sub

			Dim pT As TimeSpan

			'' Intervals defined by radio buttons
			If optMinutos.Checked Then
				' Counts back from the end time. For example, an end of 10:00 with 30 minutes
				' gives a view from 09:30 lasting 30 minutes.
				pT = New TimeSpan(0, CInt(nUDMinutos.Value), 0)
				pNumericAxisPagingView = New Nevron.Chart.NDateTimeAxisPagingView(dtDataFinal - pT, _
					New Nevron.NDateTimeSpan(CInt(Fix(nUDMinutos.Value)), Nevron.NDateTimeUnit.Minute))
				pNumericAxisPagingView.Enabled = True
			ElseIf optHoras.Checked Then
				pT = New TimeSpan(CInt(nUDHoras.Value), 0, 0)
				pNumericAxisPagingView = New Nevron.Chart.NDateTimeAxisPagingView(dtDataFinal - pT, _
					New Nevron.NDateTimeSpan(CInt(Fix(nUDHoras.Value)), Nevron.NDateTimeUnit.Hour))
				pNumericAxisPagingView.Enabled = True
			Else
				' The day branch is also taken when neither the minute nor the hour option is
				' checked.
				pT = New TimeSpan(CInt(nUDDias.Value), 0, 0, 0, 0)
				pNumericAxisPagingView = New Nevron.Chart.NDateTimeAxisPagingView(dtDataFinal - pT, _
					New Nevron.NDateTimeSpan(CInt(Fix(nUDDias.Value)), Nevron.NDateTimeUnit.Day))
				pNumericAxisPagingView.Enabled = True
			End If


			m_Chart.Axis(StandardAxis.PrimaryX).PagingView = pNumericAxisPagingView
			m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

			' The scroll tool is added only if none is present, so repeated calls never stack
			' duplicate tools.
			If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool())

			Dim dtAxisX As Nevron.Chart.NDateTimeAxisPagingView = pNumericAxisPagingView
			Dim dtAxisXT As DateTime

			dtAxisXT = dtAxisX.Begin

			'' Date pickers
			dtpDataInicial.Value = dtAxisX.Begin
			dtpTimeInicial.Value = dtAxisX.Begin

			' The start pickers are overwritten with the view's Begin, so they show the end time
			' minus the interval, not the start the user typed.
			tsAxisX = New TimeSpan(dtAxisX.Length.Ticks)
			dtpDataFinal.Value = dtAxisX.Begin + tsAxisX
			dtpTimeFinal.Value = dtAxisX.Begin + tsAxisX
			Me.MaskedTextBox1.Text = Format(Fix((dtpTimeFinal.Value - dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Minutes, "00") & ":" & Format((dtpTimeFinal.Value - dtpTimeInicial.Value).Seconds, "00")
			lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
			lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

			chartControl.Refresh()

		Catch ex As Exception
			' Any failure, including a value a picker rejects, ends in this generic message with
			' the view possibly already changed.
			MsgBox("Internal error!", MsgBoxStyle.Critical)
		End Try

	End Sub

	''' <summary>
	''' Builds the paging view from the picker range itself. The view starts at the start time and
	''' its length is the largest non-zero whole unit of the range.
	''' </summary>
	Private Sub SubUpdateScalaTempoXFromDateTimePicker()
		Dim dtDataFinal As DateTime
		Dim dtDataInicial As DateTime
		Dim tsAxisX As TimeSpan
		Dim pNumericAxisPagingView As Nevron.Chart.NDateTimeAxisPagingView
		Dim tfTS As TimeSpan

		Try

			' The method returns at once while fblnControlChart is set or a scroll handler is
			' running, so programmatic picker updates do not feed back into the view.
			If fblnControlChart Or fblnCameFromScroll Then Exit Sub

			'Data final
			dtDataFinal = New Date(dtpDataFinal.Value.Year, dtpDataFinal.Value.Month, dtpDataFinal.Value.Day,
								   dtpTimeFinal.Value.Hour, dtpTimeFinal.Value.Minute, dtpTimeFinal.Value.Second)

			'Data inicial
			dtDataInicial = New Date(dtpDataInicial.Value.Year, dtpDataInicial.Value.Month, dtpDataInicial.Value.Day,
										   dtpTimeInicial.Value.Hour, dtpTimeInicial.Value.Minute, dtpTimeInicial.Value.Second)

			tfTS = dtDataFinal - dtDataInicial

			' A reversed range warns the user. An equal start and end returns silently.
			If tfTS.TotalDays < 0 Then
				MsgBox("Data/hora final deve ser superior a data/hora inicial.", MsgBoxStyle.Exclamation)
				Exit Sub
			ElseIf tfTS.TotalSeconds = 0 Then
				Exit Sub
			Else
				' Smaller units are dropped. A range of 1 day 6 h gives a 1 day view, and 2 h 30
				' min gives a 2 hour view, so the view can be shorter than the picker range. A
				' range under a minute uses whole seconds.
				If tfTS.Days > 0 Then
					pNumericAxisPagingView = New Nevron.Chart.NDateTimeAxisPagingView(dtDataInicial, _
						New Nevron.NDateTimeSpan(CInt(Fix(tfTS.Days)), Nevron.NDateTimeUnit.Day))
					pNumericAxisPagingView.Enabled = True
				ElseIf tfTS.Hours > 0 Then
					pNumericAxisPagingView = New Nevron.Chart.NDateTimeAxisPagingView(dtDataInicial, _
						New Nevron.NDateTimeSpan(CInt(Fix(tfTS.Hours)), Nevron.NDateTimeUnit.Hour))
					pNumericAxisPagingView.Enabled = True
				ElseIf tfTS.Minutes > 0 Then
					pNumericAxisPagingView = New Nevron.Chart.NDateTimeAxisPagingView(dtDataInicial, _
						New Nevron.NDateTimeSpan(CInt(Fix(tfTS.Minutes)), Nevron.NDateTimeUnit.Minute))
					pNumericAxisPagingView.Enabled = True
				Else
					pNumericAxisPagingView = New Nevron.Chart.NDateTimeAxisPagingView(dtDataInicial, _
						New Nevron.NDateTimeSpan(CInt(Fix(tfTS.Seconds)), Nevron.NDateTimeUnit.Second))
					pNumericAxisPagingView.Enabled = True
				End If

			End If

			' Replaces the PrimaryX paging view on the same first chart that Initialize
			' configured.
			chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView = pNumericAxisPagingView
			chartControl.Charts(0).Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

			If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool())

			' As above, whole days count as hours in this display.
			Me.MaskedTextBox1.Text = Format(Fix((dtDataFinal - dtDataInicial).TotalHours), "00") & ":" & Format((dtDataFinal - dtDataInicial).Minutes, "00") & ":" & Format((dtDataFinal - dtDataInicial).Seconds, "00")
			' Unlike the text box, which shows the full picker range, these labels show only the
			' time parts of the pickers.
			lblTimeInicial.Text = Format(dtpTimeInicial.Value, "HH:mm:ss")
			lblTimeFinal.Text = Format(dtpTimeFinal.Value, "HH:mm:ss")

			'' Check
			If Math.Abs(tfTS.Days) > 0 Then
				' Same largest-unit rule as in UpdatePreviewChart, so the interval options match
				' the range just applied.
				optDias.Checked = True
				nUDDias.Value = Math.Min(tfTS.Days, nUDDias.Maximum)
			ElseIf Math.Abs(tfTS.Hours) > 0 Then
				optHoras.Checked = True
				nUDHoras.Value = tfTS.Hours
			ElseIf Math.Abs(tfTS.Minutes) > 0 Then
				optMinutos.Checked = True
				nUDMinutos.Value = tfTS.Minutes
			End If

			chartControl.Refresh()

		Catch ex As Exception
			MsgBox("Internal error!", MsgBoxStyle.Critical)
		End Try

	End Sub

End Class
