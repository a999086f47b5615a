' Keeps the bottom date-time axis window of the trend chart in step with the form's start and end
' date and time pickers, span text, time labels and unit selectors, in both directions.
' SubUpdateScalaTempoX and UpdateAxis build a window that ends at a fixed end time and is as long
' as the chosen count of minutes, hours or days. SubUpdateScalaTempoXFromDateTimePicker builds one
' from the start pickers across the picked span, and UpdatePreviewChart reads the current window
' back into the controls. fblnControlChart, which UpdateAxis raises while it writes the pickers,
' and fblnCameFromScroll make the picker-driven rebuild return at once. ShowSeriesChart and
' UpdateAxisAnchors set up the legend, line visibility and axis docking for six channels, and
' FunblnUpdateWithZeroWhenStopEnd appends an all-zero record to the equipment's chart table in the
' trend history database.
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports Garravel.Mod_General
Imports VB = Microsoft.VisualBasic

Partial Public Class frmWMT305_Chart
    Inherits System.Windows.Forms.Form

    ' Define a line series.

    Private Sub UpdatePreviewChart()
        ' Copies the current bottom axis window into the pickers, labels, span text and unit
        ' selector, the reverse of what the two SubUpdateScalaTempoX methods do. Any error is
        ' swallowed by the empty Catch and simply stops the update part way.
        Try
            Dim objAxisPVBottom As NDateTimeAxisPagingView

            ' IIf evaluates both branches and returns Object; when the paging view isn't a
            ' date-time one the variable is Nothing, the first Begin read throws into the empty
            ' Catch, and no control is changed.
            objAxisPVBottom = IIf(TypeOf Me.chartControl.Charts(0).Axis(StandardAxis.Bottom).PagingView Is NDateTimeAxisPagingView, Me.chartControl.Charts(0).Axis(StandardAxis.Bottom).PagingView, Nothing)
            With objAxisPVBottom
                Dim d_start As Date = objAxisPVBottom.Begin

                ' The same instant goes into both the date picker and the time picker; the
                ' SubUpdate methods later rejoin them by taking the date from one and the hour,
                ' minute and second from the other.
                Me.dtpDataInicial.Value = objAxisPVBottom.Begin
                Me.dtpTimeInicial.Value = objAxisPVBottom.Begin
                ' The view length is turned into a TimeSpan through its tick count so it can be
                ' added to Begin to give the end pickers.
                Dim tsLength As New TimeSpan(objAxisPVBottom.Length.Ticks)
                Me.dtpDataFinal.Value = objAxisPVBottom.Begin + tsLength
                Me.dtpTimeFinal.Value = objAxisPVBottom.Begin + tsLength
                ' Whole days of the span count as hours in MaskedTextBox1.
                Me.MaskedTextBox1.Text = Format(Fix((Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value).Minutes, "00") & ":" & Format((Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value).Seconds, "00")

                ' "HH" is the 24-hour clock, so 14:05:00 is shown as 14:05:00.
                Me.lblTimeInicial.Text = Format(Me.dtpTimeInicial.Value, "HH:mm:ss")
                Me.lblTimeFinal.Text = Format(Me.dtpTimeFinal.Value, "HH:mm:ss")

                ' ts is the whole span, days included. A span of 1 day 2 h selects the day unit.
                Dim ts As TimeSpan = Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value

                ' Only the largest nonzero unit is kept, with its count truncated: a 2 h 45 min
                ' span selects hours with 2. A span under one minute changes neither the option
                ' nor any counter.
                If Math.Abs(ts.Days) > 0 Then
                    Me.optDias.Checked = True
                    Me.nUDDias.Value = ts.Days

                ElseIf Math.Abs(ts.Hours) > 0 Then
                    Me.optHoras.Checked = True
                    Me.nUDHoras.Value = ts.Hours

                ElseIf Math.Abs(ts.Minutes) > 0 Then
                    Me.optMinutos.Checked = True
                    Me.nUDMinutos.Value = ts.Minutes
                End If

            End With

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the bottom axis window from the end pickers and the chosen unit count, keeping the
    ''' end fixed and moving the start. Example: end 10:00:00 with the hours option at 3 gives a
    ''' 3-hour view from 07:00:00, and the start pickers are then rewritten to 07:00:00.
    ''' </summary>
    Private Sub SubUpdateScalaTempoX()
        Try
            ' The date comes from the date picker and the time of day from the time picker;
            ' milliseconds are dropped, so spans are whole seconds.
            Dim dT As DateTime = New DateTime(Me.dtpDataFinal.Value.Year, Me.dtpDataFinal.Value.Month, Me.dtpDataFinal.Value.Day, Me.dtpTimeFinal.Value.Hour, Me.dtpTimeFinal.Value.Minute, Me.dtpTimeFinal.Value.Second)
            Dim dT1 As DateTime = New DateTime(Me.dtpDataInicial.Value.Year, Me.dtpDataInicial.Value.Month, Me.dtpDataInicial.Value.Day, Me.dtpTimeInicial.Value.Hour, Me.dtpTimeInicial.Value.Minute, Me.dtpTimeInicial.Value.Second)

            Dim ts As TimeSpan = dT - dT1


            ' The start pickers only gate the call here: an end not after the start, or no chart
            ' yet, leaves the view untouched. Or doesn't short-circuit, so both tests always run.
            If ts.TotalSeconds <= 0 Or m_Chart Is Nothing Then

                Exit Sub

            Else
                Dim ObjPagingView As NDateTimeAxisPagingView
                Dim vTimeSpan As TimeSpan

                ' Minutes, then hours, are checked first; with neither option checked the day
                ' counter is used. The begin offset and the view length come from the same
                ' counter, so the window closes at dT.
                If Me.optMinutos.Checked = True Then
                    vTimeSpan = New TimeSpan(0, Convert.ToInt32(Me.nUDMinutos.Value), 0)

                    ObjPagingView = New NDateTimeAxisPagingView(dT - vTimeSpan, New NDateTimeSpan(Convert.ToInt32(Fix(Me.nUDMinutos.Value)), NDateTimeUnit.Minute))
                    ObjPagingView.Enabled = True
                ElseIf Me.optHoras.Checked = True Then
                    vTimeSpan = New TimeSpan(Convert.ToInt32(Me.nUDHoras.Value), 0, 0)
                    ObjPagingView = New NDateTimeAxisPagingView(dT - vTimeSpan, New NDateTimeSpan(Convert.ToInt32(Fix(Me.nUDHoras.Value)), NDateTimeUnit.Hour))
                    ObjPagingView.Enabled = True
                Else
                    vTimeSpan = New TimeSpan(Convert.ToInt32(Me.nUDDias.Value), 0, 0, 0, 0)
                    ObjPagingView = New NDateTimeAxisPagingView(dT - vTimeSpan, New NDateTimeSpan(Convert.ToInt32(Fix(Me.nUDDias.Value)), NDateTimeUnit.Day))
                    ObjPagingView.Enabled = True
                End If
                ' The view goes on m_Chart's bottom axis, while UpdatePreviewChart and the
                ' picker-driven rebuild use chartControl.Charts(0).
                m_Chart.Axis(StandardAxis.Bottom).PagingView = ObjPagingView
                m_Chart.Axis(StandardAxis.Bottom).ScrollBar.ResetButton.Visible = True
                ' The scroll tool is added only when none of its type is present, so repeated
                ' calls don't stack tools.
                If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool())
                With ObjPagingView
                    Dim d_start As Date = ObjPagingView.Begin
                    Me.dtpDataInicial.Value = ObjPagingView.Begin
                    Me.dtpTimeInicial.Value = ObjPagingView.Begin
                    Dim tsLength As New TimeSpan(ObjPagingView.Length.Ticks)
                    Me.dtpDataFinal.Value = ObjPagingView.Begin + tsLength
                    Me.dtpTimeFinal.Value = ObjPagingView.Begin + tsLength
                    Me.MaskedTextBox1.Text = Format(Fix((Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value).Minutes, "00") & ":" & Format((Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value).Seconds, "00")

                    Me.lblTimeInicial.Text = Format(Me.dtpTimeInicial.Value, "HH:mm:ss")
                    Me.lblTimeFinal.Text = Format(Me.dtpTimeFinal.Value, "HH:mm:ss")
                End With
                Me.chartControl.Refresh()

            End If

        Catch ex As Exception
            ' Unlike UpdatePreviewChart, a failure here is shown to the user with a generic
            ' message.
            MsgBox("Internal error!", vbCritical + vbOKOnly)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the bottom axis window from what the user picked: it starts at the start pickers and
    ''' lasts the picked span truncated to its largest whole unit. Example: start 08:00, end 10:30
    ''' the next day gives a 1-day view from 08:00, while the span text still shows the full
    ''' 26:30:00.
    ''' </summary>
    Private Sub SubUpdateScalaTempoXFromDateTimePicker()

        ' CODE TO CREATE THE NEW VIEW
        Try
            ' Returning while fblnControlChart or fblnCameFromScroll is set keeps code that is
            ' filling the pickers from triggering a rebuild of the view it is copying.
            If (Me.fblnControlChart = True) Or (Me.fblnCameFromScroll = True) Then Exit Sub
            Dim dT As DateTime = New DateTime(Me.dtpDataFinal.Value.Year, Me.dtpDataFinal.Value.Month, Me.dtpDataFinal.Value.Day, Me.dtpTimeFinal.Value.Hour, Me.dtpTimeFinal.Value.Minute, Me.dtpTimeFinal.Value.Second)
            Dim dT1 As DateTime = New DateTime(Me.dtpDataInicial.Value.Year, Me.dtpDataInicial.Value.Month, Me.dtpDataInicial.Value.Day, Me.dtpTimeInicial.Value.Hour, Me.dtpTimeInicial.Value.Minute, Me.dtpTimeInicial.Value.Second)
            Dim ts As TimeSpan = dT - dT1

            ' An end before the start shows a warning whose text GetStrings returns for 601 plus
            ' gintLanguage; an end equal to the start does nothing.
            If ts.TotalDays < 0 Then
                MsgBox(GetStrings(601 + gintLanguage), vbExclamation + vbOKOnly)
                Exit Sub
            ElseIf ts.TotalSeconds = 0 Then
                Exit Sub

            Else

                Dim objAxisPVBottom As NDateTimeAxisPagingView

                ' Only the largest nonzero component counts, so a 3 h 59 min span gives a 3-hour
                ' view. The seconds branch is reached only for spans under a minute, e.g. 40 s
                ' gives a 40-second view.
                If ts.Days > 0 Then
                    objAxisPVBottom = New NDateTimeAxisPagingView(dT1, New NDateTimeSpan(Fix(ts.Days), NDateTimeUnit.Day))
                    objAxisPVBottom.Enabled = True

                ElseIf ts.Hours > 0 Then
                    objAxisPVBottom = New NDateTimeAxisPagingView(dT1, New NDateTimeSpan(Fix(ts.Hours), NDateTimeUnit.Hour))
                    objAxisPVBottom.Enabled = True
                ElseIf ts.Minutes > 0 Then
                    objAxisPVBottom = New NDateTimeAxisPagingView(dT1, New NDateTimeSpan(Fix(ts.Minutes), NDateTimeUnit.Minute))
                    objAxisPVBottom.Enabled = True
                Else
                    objAxisPVBottom = New NDateTimeAxisPagingView(dT1, New NDateTimeSpan(Fix(ts.Seconds), NDateTimeUnit.Second))
                    objAxisPVBottom.Enabled = True
                End If

                Me.chartControl.Charts(0).Axis(StandardAxis.Bottom).PagingView = objAxisPVBottom
                Me.chartControl.Charts(0).Axis(StandardAxis.Bottom).ScrollBar.ResetButton.Visible = True
                If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool())

                ' Fix of TotalHours keeps days inside the hour field, so a span of 1 day 2 h 5 min
                ' 7 s shows as 26:05:07.
                Me.MaskedTextBox1.Text = Format(Fix((dT - dT1).TotalHours), "00") & ":" & Format((dT - dT1).Minutes, "00") & ":" & Format((dT - dT1).Seconds, "00")
                Me.lblTimeInicial.Text = Format(Me.dtpTimeInicial.Value, "HH:mm:ss")
                Me.lblTimeFinal.Text = Format(Me.dtpTimeFinal.Value, "HH:mm:ss")

                ' The unit selector follows the same largest-unit rule as the view; for a span
                ' under a minute no option or counter changes, so SubUpdateScalaTempoX would still
                ' use the previous unit.
                If Math.Abs(ts.Days) > 0 Then
                    Me.optDias.Checked = True
                    Me.nUDDias.Value = ts.Days

                ElseIf Math.Abs(ts.Hours) > 0 Then
                    Me.optHoras.Checked = True
                    Me.nUDHoras.Value = ts.Hours

                ElseIf Math.Abs(ts.Minutes) > 0 Then
                    Me.optMinutos.Checked = True
                    Me.nUDMinutos.Value = ts.Minutes
                End If
                Me.chartControl.Refresh()
            End If
        Catch ex As Exception
            MsgBox("Internal error!", vbCritical + vbOKOnly)
        End Try

    End Sub

    ''' <summary>
    ''' Appends one record with all six channels at zero, marking the point where the trend stopped.
    ''' The result is True when the record is written and False otherwise.
    ''' </summary>
    Public Function FunblnUpdateWithZeroWhenStopEnd() As Boolean

        ' intSeq and intIndex form the new record's Sequencia and Index pair, carried on from the
        ' table's last row.
        Dim intSeq As Integer = 0
        Dim intIndex As Integer = 0
        Dim strQuery As String = ""

        ' Any error jumps to the end label and skips the rest, including the Update. The end
        ' label closes what is still open.
        On Error GoTo Error_Handler

        Dim intTipoEquip As Integer = 0
        Dim strTableNameOfSelectedEquipment As String = ""

        ' The two locals are filled by this call; the name plus "_grafico" picks the table to
        ' append to, and the type is stored in Tipo_Equip.
        Call Mod_Comm.Sub_GetIDandNomeEqui(intTipoEquip, strTableNameOfSelectedEquipment)

        Dim Indextotal As Integer = 0
        Dim dbDatabase As DAO.Database 'Banco de dados para armazenar os dados durante o processo de download
        ' The file is the trend history path in gstructDadosTrend; it and the recordset are closed
        ' both on success and in the error handler.
        dbDatabase = UpgradeSupport.DAODBEngine_definst.OpenDatabase(Mod_General.gstructDadosTrend.strPathFileHistoricoTrend)

        strQuery = "SELECT * FROM [" & strTableNameOfSelectedEquipment & "_grafico" & "] ORDER BY IndexTotal ASC;"
        ' Sorting by IndexTotal ascending makes MoveLast land on the row with the highest total
        ' index, whose counters are continued below.
        Dim rst As DAO.Recordset = dbDatabase.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If rst.EOF = False Then
            rst.MoveLast()
            Indextotal = rst.Fields("IndexTotal").Value
            intIndex = rst.Fields("Index").Value
            intSeq = rst.Fields("Sequencia").Value
            intIndex = intIndex + 1
            Indextotal = Indextotal + 1
        Else
            Indextotal = 1
            intIndex = 1
            intSeq = 1
        End If

        ' Index wraps instead of reaching 32768: it returns to 1 and Sequencia moves on. Example:
        ' last row Sequencia 2, Index 32767 gives the new row Sequencia 3, Index 1, while
        ' IndexTotal keeps counting.
        If intIndex = 32768 Then
            intSeq = intSeq + 1
            intIndex = 1
        End If
        rst.AddNew()
        rst.Fields("Sequencia").Value = intSeq
        rst.Fields("Index").Value = intIndex
        rst.Fields("Varredura").Value = 1
        rst.Fields("Tipo_Grafico").Value = 1
        rst.Fields("IndexTotal").Value = Indextotal

        rst.Fields("DEFA").Value = 0
        rst.Fields("ATEN").Value = 0
        rst.Fields("BRIX").Value = 0
        rst.Fields("TAMO").Value = 0
        rst.Fields("TINT").Value = 0
        rst.Fields("VOUT").Value = 0

        ' Both trend flags are cleared before the write, so they stay cleared even if the Update
        ' then fails.
        Me.fblnIsStartingTrendWMT305 = False
        Me.fblnIsFinishingTrendWMT305 = False

        Dim d = Date.Now
        rst.Fields("Date_Time").Value = d

        rst.Fields("date_Time_Text").Value = d.ToString()
        ' The OLE Automation date is computed from the value read back from Date_Time rather than
        ' from d, so ToOADate follows what that column holds; the text and the Ano to Segundo
        ' columns come from d.
        Dim x As DateTime = rst.Fields("Date_Time").Value
        Dim y As Double = x.ToOADate
        rst.Fields("ToOADate").Value = y
        rst.Fields("Ano").Value = d.Year
        rst.Fields("Mes").Value = d.Month
        rst.Fields("Dia").Value = d.Day
        rst.Fields("Hora").Value = d.Hour
        rst.Fields("Minuto").Value = d.Minute
        rst.Fields("Segundo").Value = d.Second
        rst.Fields("Tipo_Equip").Value = intTipoEquip

        ' Only Update commits the new row; if an error jumps to Error_Handler first, the pending
        ' AddNew is dropped when the recordset closes.
        rst.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
        rst.Close()
        dbDatabase.Close()
        FunblnUpdateWithZeroWhenStopEnd = True
        Exit Function

Error_Handler:
        ' GoTo -1 clears the active error so Resume Next can take effect; each close below then
        ' ignores its own errors and the function returns its default False. rst or dbDatabase is
        ' Nothing when the error came before they were opened.
        On Error GoTo -1
        On Error Resume Next
        If rst IsNot Nothing Then rst.Close()
        If dbDatabase IsNot Nothing Then dbDatabase.Close()

    End Function

    'Update the position of the axes.
    Private Sub UpdateAxisAnchors()
        ' All six axes get a new anchor in the same FrontLeft dock zone; the chart is redrawn
        ' once, after the last one.
        Try
            m_RedAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

            m_GreenAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

            m_BlueAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

            m_VioletAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

            m_TurquoiseAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

            m_OrangeAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

            Me.chartControl.Refresh()
        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try

    End Sub
    Private Sub ShowSeriesChart()
        Try
            ' Legend 0 is switched to manual mode and refilled from scratch, so it lists only the
            ' checked channels, in the fixed order BRIX, Defasagem, Atenuação, Temp Amostra, Temp
            ' Interna, S Analog.
            Dim legend_i As NLegend = chartControl.Legends(0)
            legend_i.Visible = True

            legend_i.Data.Items.Clear()

            legend_i.Mode = LegendMode.Manual

            ' Each channel follows one pattern: checked adds a 3-pixel rectangle legend mark and
            ' shows its line; unchecked hides the line and blanks its value text box. The mark
            ' colour is set here alone, apart from the line's own style.
            If chkCanalBRIX.Checked = True Then

                Dim legendItemBRIX As NLegendItemCellData = New NLegendItemCellData()

                legendItemBRIX.Text = "BRIX"

                legendItemBRIX.MarkShape = LegendMarkShape.Rectangle

                legendItemBRIX.MarkLineStyle.Width = New NLength(3.0F, NGraphicsUnit.Pixel)

                legendItemBRIX.MarkLineStyle.Color = Color.DarkRed
                legend_i.Data.Items.Add(legendItemBRIX)
                NlineBRIX.Visible = True
            Else
                NlineBRIX.Visible = False
                txtBRIX.Text = ""
            End If

            If chkCanalDEFA.Checked = True Then

                Dim legendItemDefa As NLegendItemCellData = New NLegendItemCellData()
                legendItemDefa.Text = "Defasagem"

                legendItemDefa.MarkShape = LegendMarkShape.Rectangle

                legendItemDefa.MarkLineStyle.Width = New NLength(3.0F, NGraphicsUnit.Pixel)
                legendItemDefa.MarkLineStyle.Color = Color.Green
                legend_i.Data.Items.Add(legendItemDefa)
                NlineDefasagem.Visible = True
            Else
                NlineDefasagem.Visible = False
                txtCanalDEFA.Text = ""
            End If

            If chkCanalATEN.Checked = True Then

                Dim legendItemAtenuacao As NLegendItemCellData = New NLegendItemCellData()
                legendItemAtenuacao.Text = "Atenuação"

                legendItemAtenuacao.MarkShape = LegendMarkShape.Rectangle

                legendItemAtenuacao.MarkLineStyle.Width = New NLength(3.0F, NGraphicsUnit.Pixel)
                legendItemAtenuacao.MarkLineStyle.Color = Color.Orange
                legend_i.Data.Items.Add(legendItemAtenuacao)
                NlineAtenuacao.Visible = True
            Else
                NlineAtenuacao.Visible = False
                txtCanalATEN.Text = ""
            End If

            If Me.chkTempAmostra.Checked = True Then
                Dim legendItemTAMO As NLegendItemCellData = New NLegendItemCellData()
                legendItemTAMO.Text = "Temp Amostra"

                legendItemTAMO.MarkShape = LegendMarkShape.Rectangle

                legendItemTAMO.MarkLineStyle.Width = New NLength(3.0F, NGraphicsUnit.Pixel)
                legendItemTAMO.MarkLineStyle.Color = Color.Blue
                legend_i.Data.Items.Add(legendItemTAMO)
                NlineTempAmostra.Visible = True
            Else
                NlineTempAmostra.Visible = False
                txtTempAmostra.Text = ""
            End If

            If Me.chkMTempInterna.Checked = True Then
                Dim legendItemTInt As NLegendItemCellData = New NLegendItemCellData()
                legendItemTInt.Text = "Temp Interna"

                legendItemTInt.MarkShape = LegendMarkShape.Rectangle

                legendItemTInt.MarkLineStyle.Width = New NLength(3.0F, NGraphicsUnit.Pixel)
                legendItemTInt.MarkLineStyle.Color = Color.Violet
                legend_i.Data.Items.Add(legendItemTInt)
                NlineTempInterna.Visible = True
            Else
                NlineTempInterna.Visible = False
                txtTempInterna.Text = ""
            End If

            If Me.chkSaidaAnalog.Checked = True Then
                Dim legendItemVOUT As NLegendItemCellData = New NLegendItemCellData()

                legendItemVOUT.Text = "S Analog"

                legendItemVOUT.MarkShape = LegendMarkShape.Rectangle

                legendItemVOUT.MarkLineStyle.Width = New NLength(3.0F, NGraphicsUnit.Pixel)
                legendItemVOUT.MarkLineStyle.Color = Color.Turquoise
                legend_i.Data.Items.Add(legendItemVOUT)
                NlineSaidaAnalog.Visible = True
            Else
                NlineSaidaAnalog.Visible = False
                txtSaidaAnalog.Text = ""
            End If

            Me.chartControl.Refresh()
        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Sets the bottom axis window to end at the last row's time, with the length of the selected
    ''' unit count, then fills the pickers, labels and span text. Rows are taken as time-ordered.
    ''' Example: last row at 12:00 with the days option at 2 gives a window from two days earlier
    ''' and span text 48:00:00.
    ''' </summary>
    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)

        If m_Chart IsNot Nothing Then
            Try
                ' A Nothing table throws NullReferenceException and an empty one
                ' IndexOutOfRangeException; the empty Catch blocks swallow both, leaving the view
                ' as it was.
                Dim dT As DateTime = CDate(pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1)("Date_Time"))
                Dim dT1 As DateTime = CDate(pDT_Inicial.Rows(0)("Date_Time"))
                Dim ts As TimeSpan = dT - dT1


                Dim ObjPagingView As NDateTimeAxisPagingView
                Dim vTimeSpan As TimeSpan

                If Me.optMinutos.Checked = True Then
                    vTimeSpan = New TimeSpan(0, Convert.ToInt32(Me.nUDMinutos.Value), 0)

                    ObjPagingView = New NDateTimeAxisPagingView(dT - vTimeSpan, New NDateTimeSpan(Convert.ToInt32(Fix(Me.nUDMinutos.Value)), NDateTimeUnit.Minute))
                ElseIf Me.optHoras.Checked = True Then
                    vTimeSpan = New TimeSpan(Convert.ToInt32(Me.nUDHoras.Value), 0, 0)
                    ObjPagingView = New NDateTimeAxisPagingView(dT - vTimeSpan, New NDateTimeSpan(Convert.ToInt32(Fix(Me.nUDHoras.Value)), NDateTimeUnit.Hour))
                Else
                    vTimeSpan = New TimeSpan(Convert.ToInt32(Me.nUDDias.Value), 0, 0, 0, 0)
                    ObjPagingView = New NDateTimeAxisPagingView(dT - vTimeSpan, New NDateTimeSpan(Convert.ToInt32(Fix(Me.nUDDias.Value)), NDateTimeUnit.Day))
                End If
                ObjPagingView.Enabled = True
                Me.m_Chart.Axis(StandardAxis.Bottom).PagingView = ObjPagingView
                Me.m_Chart.Axis(StandardAxis.Bottom).ScrollBar.ResetButton.Visible = True
                If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool())
                ' fblnControlChart is True only while the pickers are written, so
                ' SubUpdateScalaTempoXFromDateTimePicker returns early instead of rebuilding the
                ' view from them.
                Me.fblnControlChart = True
                Me.lblTimeInicial.Text = Format(dT - vTimeSpan, "HH:mm:ss")
                Me.dtpTimeInicial.Value = dT - vTimeSpan
                Me.dtpDataInicial.Value = dT - vTimeSpan
                Dim data_Inicial As Date = (dT - vTimeSpan)
                Me.lblTimeFinal.Text = Format(dT, "HH:mm:ss")
                Me.dtpTimeFinal.Value = dT
                Me.dtpDataFinal.Value = dT
                ' The span text comes from the window length itself, not from the rows' full time
                ' range.
                Me.MaskedTextBox1.Text = Format(Fix((dT - data_Inicial).TotalHours), "00") & ":" & Format((dT - data_Inicial).Minutes, "00") & ":" & Format((dT - data_Inicial).Seconds, "00")
                Me.fblnControlChart = False
                Me.chartControl.Refresh()

            Catch ex As System.IndexOutOfRangeException
            Catch ex As Exception
            End Try

        End If


    End Sub
End Class
