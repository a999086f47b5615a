' Belongs to a form that shows a logged history chart built with Nevron Chart. It adds a text copy
' of the date/time field to the device's log table, fills the chart option controls, and turns
' their choices into axis cursors, snap modes, a range selection and one active mouse tool. It
' also exports a JPEG and prints a page with a header and footer. Sub_LoadControls must run first:
' it sets m_Chart and both axis cursors, then sets the initial selections, which raise the
' handlers. Those handlers mostly route into UpdateCursorFromControls, which sets the shared
' primaryXAxis and primaryYAxis that the tool handler later clears and fills.
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports Nevron.Chart.View
Imports System.Drawing.Printing

Partial Public Class frmWBT306_Chart_Log
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds a Date_Time_Text field to the "&lt;device&gt;_Log" table in the trend history database
    ''' if the field is missing, and fills it from Date_Time on every row. Once the field exists,
    ''' later calls only open and close the database.
    ''' </summary>
    Private Sub Sub_CheckFieldDate_Time_Text()

        ' Database and Records are declared outside the Try so the Catch block can close them.
        Dim Database As DAO.Database = Nothing
        Dim Records As DAO.Recordset = Nothing
        ' Holds the table name only while the new field is being filled. The Catch block uses it
        ' to tell a failed conversion from any other failure.
        Dim strTabelaConvertida As String = ""

        Try
            Dim intDeviceID As Integer = 0
            Dim strDevice As String = ""
            ' Fills intDeviceID and strDevice by reference. Only the device name is used here, to
            ' build the table name.
            Call Sub_GetIDandNomeEqui(intDeviceID, strDevice)

            Application.UseWaitCursor = True

            Database = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
            ' The table name is the device name plus "_Log". If the field already exists, the
            ' table is not touched further here and the database is just closed.
            If MOD_FunBool_CampoExistente(Database, strDevice & "_Log", "Date_Time_Text") = False Then

                'Construir Campo para guardar Totalizador Parcial
                strTabelaConvertida = strDevice & "_Log"
                ' The new field is text, up to 255 characters.
                Call Mod_SubAdicionaCampo(Database, strDevice & "_Log", "Date_Time_Text", DAO.DataTypeEnum.dbText, 255, False, False, False)

                ' Rows are visited in ascending [Index] order, so the copy runs in the table's
                ' logged order.
                Dim Query As Object = "SELECT * FROM " & strDevice & "_Log ORDER BY [Index] ASC;"
                Records = Database.OpenRecordset(Query, DAO.RecordsetTypeEnum.dbOpenDynaset)

                ' An empty table skips the loop, but the field stays added and is still treated as
                ' converted.
                If Not Records.EOF Then
                    Do Until Records.EOF
                        Records.Edit()
                        ' Each row's Date_Time value is written into the text field through
                        ' Edit/Update on the dynaset.
                        Records.Fields("Date_Time_Text").Value = Records.Fields("Date_Time").Value
                        Records.Update(1, False)

                        Records.MoveNext()
                    Loop
                    Records.MoveLast(0)

                End If

                Records.Close()
                Records = Nothing
                ' Clearing the name marks the conversion as finished, so a later failure (for
                ' example at Database.Close) does not delete the field that was just filled.
                strTabelaConvertida = ""
            End If

            Database.Close()
            Database = Nothing

            Application.UseWaitCursor = False

        Catch ex As Exception
            ' The wait cursor is reset in both the normal path and the error path, so it never
            ' stays on after this routine.
            Application.UseWaitCursor = False
            Try
                ' Cleanup errors are swallowed by the inner Try so the database close below still
                ' runs.
                If Records IsNot Nothing Then Records.Close()
                ' A partly filled field is removed so the next call converts the table again.
                If strTabelaConvertida <> "" Then ModSub_DeletaCampo(Database, strTabelaConvertida, "Date_Time_Text")
            Catch
            End Try
            If Database IsNot Nothing Then Database.Close()
            ' The user sees the message only when the failure happened during the conversion.
            ' Other failures, such as opening the database, are silent.
            If strTabelaConvertida <> "" Then MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub
#Region " Sub Clear Layers Arrays "

    ''' <summary>
    ''' Fills the option lists, creates both axis cursors on m_Chart, then sets the starting
    ''' selections. The order matters: the selection setters raise handlers that use m_Chart and the
    ''' cursors.
    ''' </summary>
    Private Sub Sub_LoadControls()

        ' Load data cursor options
        CursorPen.Items.Add(GetStrings(584 + gintLanguage))
        ' Text is taken by index plus gintLanguage, so the same base index picks the string for
        ' the current language. Item positions 0 to 6 are what UpdateCursorFromControls switches
        ' on.
        CursorPen.Items.Add(GetStrings(585 + gintLanguage))
        CursorPen.Items.Add("Brix Mel")
        CursorPen.Items.Add("Brix Massa")
        CursorPen.Items.Add("Pol")
        CursorPen.Items.Add("Pureza")
        CursorPen.Items.Add("Temp Amb")

        ' Load interactivity tool options
        InteractivityToolComboBox.Items.Add("None")
        ' The list position is the case number in InteractivityToolComboBox_SelectedIndexChanged,
        ' so reordering items changes which tool each choice installs.
        InteractivityToolComboBox.Items.Add("Data Zoom")
        InteractivityToolComboBox.Items.Add("Data Cursor")
        InteractivityToolComboBox.Items.Add("Scroll Bar")
        InteractivityToolComboBox.Items.Add("Zoom")
        InteractivityToolComboBox.Items.Add("Offset")

        ' Load the axis snap mode options
        HorizontalAxisSnapModeComboBox.Items.Add("None")
        ' UpdateCursorFromControls casts the position straight to AxisValueSnapMode, so these
        ' items must stay in the enum's order: None, Ruler, MajorTicks, MinorTicks, RulerMinMax.
        HorizontalAxisSnapModeComboBox.Items.Add("Ruler")
        HorizontalAxisSnapModeComboBox.Items.Add("Major ticks")
        HorizontalAxisSnapModeComboBox.Items.Add("Minor ticks")
        HorizontalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")
        VerticalAxisSnapModeComboBox.Items.Add("None")
        VerticalAxisSnapModeComboBox.Items.Add("Ruler")
        VerticalAxisSnapModeComboBox.Items.Add("Major ticks")
        VerticalAxisSnapModeComboBox.Items.Add("Minor ticks")
        VerticalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

        ' Create a new axis cursors
        m_Chart = Me.chartControl.Charts(0)
        ' The horizontal cursor sets its begin/end axis to PrimaryY and is later added to the X
        ' axis. The vertical cursor is the mirror image. The begin/end axis sets the span that
        ' each line is drawn across.
        m_HorizontalAxisCursor = New NAxisCursor()
        m_HorizontalAxisCursor.BeginEndAxis = CInt(Fix(StandardAxis.PrimaryY))

        ' listen when marker value is changed
        AddHandler m_HorizontalAxisCursor.ValueChanged, AddressOf OnValueChanged
        m_VerticalAxisCursor = New NAxisCursor()
        m_VerticalAxisCursor.BeginEndAxis = CInt(Fix(StandardAxis.PrimaryX))


        ' listen when marker value is changed
        AddHandler m_VerticalAxisCursor.ValueChanged, AddressOf OnValueChanged
        ' Setting this can raise MouseMoveCheckBox_CheckedChanged, so the cursors and m_Chart have
        ' to exist already.
        MouseMoveCheckBox.Checked = True





        ' CursorPen is set before the tool list because its handler assigns primaryXAxis and
        ' primaryYAxis. The tool handler raised on the next line clears cursors on those same
        ' axes.
        CursorPen.SelectedIndex = 0
        InteractivityToolComboBox.SelectedIndex = 0
        HorizontalAxisSnapModeComboBox.SelectedIndex = 0
        VerticalAxisSnapModeComboBox.SelectedIndex = 0


        Dim chart As NChart = Me.chartControl.Charts(0)
        Me.chartControl.Controller.Selection.Clear()
        ' Leaves the first chart as the only selected item, so the controller tools act on it.
        Me.chartControl.Controller.Selection.Add(chart)

    End Sub

#End Region
    ''' <summary>
    ''' Reapplies every cursor-related control setting in one pass. Each option control's change
    ''' handler calls it, so the chart always matches the whole control panel, not just the control
    ''' that changed.
    ''' </summary>
    Private Sub UpdateCursorFromControls()
        Try
            ' Example: selecting "Minor ticks" (position 3) gives AxisValueSnapMode value 3, the
            ' MinorTicks member.
            m_HorizontalAxisCursor.AxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            m_VerticalAxisCursor.AxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)

            ' Each case puts the horizontal cursor on primary X and the vertical cursor on the Y
            ' axis chosen in CursorPen. Clearing first keeps each axis from collecting duplicate
            ' cursors on repeated calls, and the Y axis of the previous pen is cleared too.
            If primaryYAxis IsNot Nothing Then primaryYAxis.Cursors.Clear()
            ' Worked mapping from the list built in Sub_LoadControls: position 2 ("Brix Mel") puts
            ' the vertical cursor on SecondaryY, and position 6 ("Temp Amb") puts it on
            ' m_TurquoiseAxis. Positions 1 and 3 to 5 use the colored custom axes, looked up by
            ' their AxisId.
            Select Case CursorPen.SelectedIndex
                Case 0

                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(StandardAxis.PrimaryY)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 1

                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(Me.m_OrangeAxis.AxisId)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 2
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(StandardAxis.SecondaryY)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 3
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(Me.m_BlueAxis.AxisId)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 4
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(Me.m_VioletAxis.AxisId)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 5
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(Me.m_BrownAxis.AxisId)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 6
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(Me.m_TurquoiseAxis.AxisId)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

            End Select

            ' share mouse actions settings
            m_HorizontalAxisCursor.SynchronizeOnMouseAction = 0
            m_VerticalAxisCursor.SynchronizeOnMouseAction = 0

            If MouseDownCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Down
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Down
            End If

            If MouseUpCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Up
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Up
            End If

            If MouseMoveCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Move
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Move
            End If

            ' Setup the range selection
            Dim cartesianChart As NCartesianChart = CType(Me.chartControl.Charts(0), NCartesianChart)

            ' Clearing first leaves a single range selection however often this runs. It always
            ' spans primary X and primary Y, whichever pen the cursor is on, and takes only the
            ' snap modes from the controls.
            cartesianChart.RangeSelections.Clear()

            Dim rangeSelection As NRangeSelection = New NRangeSelection()
            rangeSelection.HorizontalAxisId = CInt(Fix(StandardAxis.PrimaryX))
            rangeSelection.VerticalAxisId = CInt(Fix(StandardAxis.PrimaryY))
            rangeSelection.HorizontalAxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            rangeSelection.VerticalAxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)

            ' Add the range selection
            cartesianChart.RangeSelections.Add(rangeSelection)

        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

#Region " Cursor / ScroolBar Ações"
    ''' <summary>
    ''' Shared by optHoras and optDias through their handlers. Only the numeric box that belongs to
    ''' the checked option is enabled; if neither minutes nor hours is checked, days is enabled. The
    ''' X time scale is then recalculated.
    ''' </summary>
    Private Sub optMinutos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMinutos.CheckedChanged
        If optMinutos.Checked Then
            nUDMinutos.Enabled = True
            nUDHoras.Enabled = False
            nUDDias.Enabled = False

        ElseIf optHoras.Checked Then
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = True
            nUDDias.Enabled = False

        Else
            nUDMinutos.Enabled = False
            nUDHoras.Enabled = False
            nUDDias.Enabled = True

        End If

        SubUpdateScalaTempoX()


    End Sub

    Private Sub nUDMinutos_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDMinutos.ValueChanged
        SubUpdateScalaTempoX()
    End Sub

    Private Sub nUDHoras_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDHoras.ValueChanged
        SubUpdateScalaTempoX()

    End Sub

    ''' <summary>
    ''' The scale is only shown or hidden while cmdIniciar is enabled; otherwise the change is
    ''' ignored until another routine redraws.
    ''' </summary>
    Private Sub chkShowScale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowScale.CheckedChanged
        If cmdIniciar.Enabled = True Then
            ShowScale(chkShowScale.Checked)
            chartControl.Refresh()
        Else
        End If
    End Sub

    Private Sub chkScroll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If cmdIniciar.Enabled = True Then
            ' Turns on paging on both primary axes, only while cmdIniciar is enabled.
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True
            m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True
            chartControl.Refresh()
        Else
        End If
    End Sub

    Private Sub chartControl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Sets both cursors to snap to minor ticks.
        vertAxisCursor.AxisValueSnapMode = Nevron.Chart.AxisValueSnapMode.MinorTicks
        horzAxisCursor.AxisValueSnapMode = Nevron.Chart.AxisValueSnapMode.MinorTicks
    End Sub
#End Region

#Region " Controls Events "
    ''' <summary>
    ''' Builds one active tool for the chosen option. Tools.Clear first and the Add at the end leave
    ''' only that tool installed (with Data Zoom, also its axis scroll tool).
    ''' </summary>
    Private Sub InteractivityToolComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InteractivityToolComboBox.SelectedIndexChanged
        ' activeTool stays Nothing until a case assigns it. Every case clears both axis cursor
        ' collections, and only Data Cursor adds the two cursors back.
        Try
            Dim activeTool As NTool = Nothing

            ' Clear all the tools
            Me.chartControl.Controller.Tools.Clear()

            Select Case InteractivityToolComboBox.SelectedIndex
                Case 0
                    ' Scorll tool
                    activeTool = New NAxisScrollTool

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                Case 1
                    ' Data Zoom
                    Dim scroolTool As NAxisScrollTool = New NAxisScrollTool
                    ' Data Zoom is the only choice that installs two tools: this scroll tool plus
                    ' the shared m_DataZoomTool added at the end.
                    Me.chartControl.Controller.Tools.Add(scroolTool)

                    Dim chart As NChart = Me.chartControl.Charts(0)
                    ' Data Zoom and Data Cursor reuse form-level tool instances, while the other
                    ' choices build a new tool each time.
                    activeTool = m_DataZoomTool

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()


                Case 2
                    ' Dta Cursor
                    activeTool = m_DataCursorTool

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    ' The cursors go back on whichever axes UpdateCursorFromControls last chose,
                    ' so the Data Cursor follows the current CursorPen choice.
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 3
                    'ScrollBar 
                    If (gintOnLineStatus And 4) = 4 Then
                        MsgBox(GetStrings(604 + gintLanguage), MsgBoxStyle.Exclamation)
                    End If

                    activeTool = New NAxisScrollTool
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    ' The scroll bar and its reset button appear only while cmdIniciar is enabled;
                    ' otherwise they are hidden.
                    If cmdIniciar.Enabled = True Then

                        m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True
                        m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
                        chartControl.Refresh()
                    Else
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
                        chartControl.Refresh()
                    End If

                Case 4
                    ' Zoom 
                    activeTool = New NZoomTool

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                Case 5
                    ' Offset 
                    activeTool = New NOffsetTool

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
            End Select


            ' Any choice other than Scroll Bar hides the X scroll bar, so it is visible only in
            ' that mode.
            If InteractivityToolComboBox.SelectedIndex <> 3 Then
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
            End If

            ' Add the active tool
            Me.chartControl.Controller.Tools.Add(activeTool)

            ' Refresh
            chartControl.Refresh()

        Catch ex As Exception
            MsgBox("Error Internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub CursorAxesComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CursorPen.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub HorizontalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HorizontalAxisSnapModeComboBox.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub VerticalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerticalAxisSnapModeComboBox.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub MouseDownCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseDownCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub MouseUpCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseUpCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub MouseMoveCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseMoveCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    ''' <summary>
    ''' Rebuilds the chart through SubHistoricoWBT306Chart with the wait cursor shown while it runs.
    ''' </summary>
    Private Sub ResetAxesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetAxesButton.Click
        Application.UseWaitCursor = True
        SubHistoricoWBT306Chart()

        Application.UseWaitCursor = False

    End Sub

    Private Sub chartControl_PaddingChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Saves the chart as a 500 x 400 JPEG at screen resolution, then also copies a JPEG of it to
    ''' the clipboard. Any failure in either step shows the same message.
    ''' </summary>
    Private Sub cmdSaveChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveChart.Click
        Using objSaveFileDialog As New SaveFileDialog

            Try
                ' gstrAppPath is joined without a separator, so it has to end with one for the
                ' Working folder to resolve.
                objSaveFileDialog.InitialDirectory = gstrAppPath & "Working"
                objSaveFileDialog.Filter = "(*.jpg)|*.jpg"
                objSaveFileDialog.Title = GetStrings(605 + gintLanguage)

                ' Cancelling the dialog skips both the export and the clipboard copy.
                If objSaveFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    Dim Filename As String = objSaveFileDialog.FileName

                    Me.chartControl.ImageExporter.SaveToFile(Filename, _
                                               New NSize(500, 400), _
                                               NResolution.ScreenResolution, _
                                               New NJpegImageFormat())

                    Me.chartControl.ImageExporter.CopyToClipboard(New NJpegImageFormat())
                End If

            Catch ex As Exception
                MsgBox(GetStrings(606 + gintLanguage), MsgBoxStyle.Exclamation)
            End Try
        End Using

    End Sub
#End Region
    Private Sub nUDDias_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDDias.ValueChanged
        SubUpdateScalaTempoX()
    End Sub

    Private Sub optHoras_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optHoras.CheckedChanged
        ' Reuses the minutes handler, which checks all three options and is not tied to the
        ' sender.
        optMinutos_CheckedChanged(sender, e)
    End Sub

    Private Sub optDias_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDias.CheckedChanged
        optMinutos_CheckedChanged(sender, e)
    End Sub

    Private Sub dtpDataFinal_CausesValidationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataFinal.CausesValidationChanged

    End Sub

    ''' <summary>
    ''' Draws one page: the header at the top of the margin area, the chart document in the middle
    ''' and the footer at the bottom. Everything stays inside ev.MarginBounds.
    ''' </summary>
    Private Sub OnPrintPage(ByVal sender As Object, ByVal ev As PrintPageEventArgs)

        ' Converts the integer margin rectangle into floats for the float-based layout below.
        Dim rect As New Drawing.RectangleF(ev.MarginBounds.Left, ev.MarginBounds.Top, ev.MarginBounds.Width, ev.MarginBounds.Height)


        Dim header As String = "Custom Header"
        Dim footer As String = "Custom Footer"

        Dim font As New Font("Arial", 15)
        Dim brush As New SolidBrush(Color.Black)

        ' Both texts are measured with the same font, so their heights set how much of the page
        ' the chart gets.
        Dim headerSizeF As Drawing.SizeF = ev.Graphics.MeasureString(header, font)
        Dim footerSizeF As Drawing.SizeF = ev.Graphics.MeasureString(footer, font)


        Dim headerRect As New Drawing.RectangleF(rect.Left, rect.Top, rect.Width, headerSizeF.Height)


        ev.Graphics.DrawString(header, font, brush, headerRect)


        ' The chart fills the space between the texts. Example: a 900-unit margin height with
        ' header and footer each 23 high gives a chart 854 high, starting at Top + 23.
        Dim printRect As New NRectangleF(rect.Left, headerRect.Bottom, rect.Width, rect.Height - headerSizeF.Height - footerSizeF.Height)

        Dim view As NChartPrintView = New NChartPrintView(Me.chartControl.Document, ev.Graphics)

        view.Print(printRect)

        ' The print view is disposed right after drawing, before the footer is drawn on the same
        ' Graphics.
        view.Dispose()


        Dim footerRect As New Drawing.RectangleF(rect.Left, rect.Bottom - footerSizeF.Height, rect.Width, footerSizeF.Height)

        ev.Graphics.DrawString(footer, font, brush, footerRect)

        ' The font and brush are created on every page, so they are disposed on every page.
        font.Dispose()
        brush.Dispose()

    End Sub

    ''' <summary>
    ''' Page setup starts from m_PrintDocument's current settings. On Cancel the handler returns
    ''' before any preview, and the Using block still disposes the dialog.
    ''' </summary>
    Private Sub NButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimir.Click

        Try

            Using pgSetup As New PageSetupDialog()


                pgSetup.PrinterSettings = m_PrintDocument.PrinterSettings
                pgSetup.PageSettings = m_PrintDocument.DefaultPageSettings

                If pgSetup.ShowDialog() = DialogResult.Cancel Then
                    Return
                End If


                ' The chosen settings are copied back, so the preview and later prints keep them.
                m_PrintDocument.PrinterSettings = pgSetup.PrinterSettings
                m_PrintDocument.DefaultPageSettings = pgSetup.PageSettings
            End Using


            Using printPreviewDialog As New PrintPreviewDialog()

                ' Specify the document being previewed
                printPreviewDialog.Document = m_PrintDocument

                ' Display the dialog
                printPreviewDialog.ShowDialog()
            End Using

        Catch ex As Exception
            ' Any failure in setup or preview shows the exception text rather than the shared
            ' internal error message.
            MessageBox.Show(ex.Message)

        End Try
    End Sub
End Class
