' Shows a Nevron chart of logged channel data and lets the user attach axis cursors, pick an
' interactivity tool, set the time-scale unit and export the chart as a JPEG. On load, the
' date/time pickers and their form-level copies are set to the current time, and Sub_LoadControls
' fills the combo boxes and creates the two axis cursors. Setting the default selections then
' fires the change handlers, which route into UpdateCursorFromControls. That method attaches the
' cursors to the X axis and to whichever Y axis the CursorPen box names. The chosen axes are kept
' in primaryXAxis and primaryYAxis, which the interactivity-tool handler reads later.
' Sub_CheckFieldDate_Time_Text is separate: it adds a text column to the history table in the DAO
' database and fills it from the Date_Time column.
Imports DAO
Imports Nevron.Chart
Imports Nevron.Chart.WinForm

Partial Public Class frmWUC711_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared ValueChanged handler for both axis cursors. Whichever cursor moved, both text boxes
    ''' are refreshed from both cursors' current values. The horizontal cursor's value is read as an
    ''' OLE Automation date, so the X axis is expected to hold dates as OA doubles; a fractional
    ''' part of .5 shows as 12:00. The vertical value is rounded to three decimals, so 12.34567 is
    ''' shown as "12.346".
    ''' </summary>
    Private Sub OnValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Manually update the corresponding labels
        XAxisTextBox.Text = DateTime.FromOADate(CType(m_HorizontalAxisCursor, NValueAxisMarker).Value)
        YAxisTextBox.Text = Math.Round(CType(m_VerticalAxisCursor, NValueAxisMarker).Value, 3).ToString
    End Sub

    ''' <summary>
    ''' The flag stays True for all of Sub_LoadControls, which includes every change handler that
    ''' its default selections fire, and is cleared only afterwards.
    ''' </summary>
    Private Sub frmWUC711_Chart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fblnControlChart = True 'para n aparecer MsgBox
        'Prepare hour text boxes for time input!
        dtpDataInicial.Value = Now
        dtpTimeFinal.Value = Now
        dtpDataFinal.Value = Now
        dtpTimeInicial.Value = Now

        ' Copies the picker values into form-level fields right after they are set, so the fields
        ' match the pickers before any control event runs.
        dtDataInicial = dtpDataInicial.Value
        dtTimeInicial = dtpTimeInicial.Value
        dtDataFinal = dtpDataFinal.Value
        dtTimeFinal = dtpTimeFinal.Value

        Call Sub_LoadControls()
        fblnControlChart = False
    End Sub

    ''' <summary>
    ''' Adds the Date_Time_Text column to WUC711_Grafico if Mod_FunBool_CampoExistente reports it
    ''' missing, then copies Date_Time into it for every row. If the column already exists, nothing
    ''' is read or written, so later calls cost only the open and the field check. Errors are shown
    ''' in a message box and not rethrown, and the Finally block closes whatever was opened.
    ''' </summary>
    Private Sub Sub_CheckFieldDate_Time_Text()
        Dim InxDateTime As Integer
        Dim rsWUC711 As DAO.Recordset = Nothing
        Dim ObjWUC711 As DAO.Database = Nothing
        Dim Sql As String
        Try
            ' The wait cursor is cleared on both the success path and the Catch path.
            Application.UseWaitCursor = True
            ' The database path comes from the shared trend settings structure; an open failure
            ' lands in the Catch below.
            ObjWUC711 = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
            With ObjWUC711
                If Mod_FunBool_CampoExistente(ObjWUC711, "WUC711_Grafico", "Date_Time_Text") = False Then
                    ' Creates the new field as a 255-character dbText column before the recordset
                    ' is opened, so that the SELECT * below includes it.
                    Mod_SubAdicionaCampo(ObjWUC711, "WUC711_Grafico", "Date_Time_Text", DAO.DataTypeEnum.dbText, 255, False, False, False)
                    Sql = "SELECT * FROM WUC711_grafico ORDER BY IndexTotal ASC;"
                    ' A dynaset is opened so that rows can be edited in place; rows are visited in
                    ' ascending IndexTotal order.
                    rsWUC711 = .OpenRecordset(Sql, DAO.RecordsetTypeEnum.dbOpenDynaset)
                    InxDateTime = 1
                    With rsWUC711
                        ' An empty table gets the new column but no rows are written.
                        If rsWUC711.EOF Then
                        Else
                            Do While Not rsWUC711.EOF
                                .Edit()
                                ' The date value is assigned to a text field, so DAO converts it
                                ' to its text form for each row.
                                .Fields("Date_Time_Text").Value = .Fields("Date_Time").Value
                                .Update()
                                .MoveNext()
                            Loop
                            .MoveLast()
                        End If
                    End With
                End If
            End With
            Application.UseWaitCursor = False
        Catch ex As Exception
            Application.UseWaitCursor = False
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            ' rsWUC711 stays Nothing when the column already existed, which is why it is checked
            ' before closing; the database is closed after the recordset.
            If rsWUC711 IsNot Nothing Then rsWUC711.Close()
            If ObjWUC711 IsNot Nothing Then ObjWUC711.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the combo boxes and creates the cursors. The item order is significant: each CursorPen
    ''' index maps to a Case in UpdateCursorFromControls, and each tool index maps to a Case in the
    ''' interactivity handler. Both snap-mode indices are assigned directly as the AxisValueSnapMode
    ''' value, so reordering or inserting items changes behaviour.
    ''' </summary>
    Private Sub Sub_LoadControls()
        'Populate Cursor axes combo box!
        Me.CursorPen.Items.Add("Canal 1")
        Me.CursorPen.Items.Add("Canal 2")
        Me.CursorPen.Items.Add("Canal 3")
        Me.CursorPen.Items.Add("Canal 4")
        Me.CursorPen.Items.Add("Canal 5")
        Me.CursorPen.Items.Add("Canal 6")
        Me.CursorPen.Items.Add("Canal 7")
        Me.CursorPen.Items.Add("Canal 8")
        Me.CursorPen.Items.Add("Canal 9")
        Me.CursorPen.Items.Add("Canal 10")
        Me.CursorPen.Items.Add("Canal 11")
        Me.CursorPen.Items.Add("Canal 12")
        Me.CursorPen.Items.Add("Canal 13")
        Me.CursorPen.Items.Add("Canal 14")
        Me.CursorPen.Items.Add("Canal 15")
        Me.CursorPen.Items.Add("Canal 16")
        ' Item 17 has index 16, which UpdateCursorFromControls maps to m_AxMagenta_TEMP.
        Me.CursorPen.Items.Add("Temp Amb")
        'Populate Interactivity tool combo box with tool names!
        InteractivityToolComboBox.Items.Add("None")
        InteractivityToolComboBox.Items.Add("Data Zoom")
        InteractivityToolComboBox.Items.Add("Data Cursor")
        InteractivityToolComboBox.Items.Add("Scroll Bar")
        InteractivityToolComboBox.Items.Add("Zoom")
        InteractivityToolComboBox.Items.Add("Offset")
        'Populate snap mode combo boxes for axis cursors!
        HorizontalAxisSnapModeComboBox.Items.Add("None")
        HorizontalAxisSnapModeComboBox.Items.Add("Ruler")
        HorizontalAxisSnapModeComboBox.Items.Add("Major ticks")
        HorizontalAxisSnapModeComboBox.Items.Add("Minor ticks")
        HorizontalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")
        VerticalAxisSnapModeComboBox.Items.Add("None")
        VerticalAxisSnapModeComboBox.Items.Add("Ruler")
        VerticalAxisSnapModeComboBox.Items.Add("Major ticks")
        VerticalAxisSnapModeComboBox.Items.Add("Minor ticks")
        VerticalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")
        'Prepare axis cursors!
        m_Chart = chartControl.Charts(0)
        ' Horizontal axis cursor
        m_HorizontalAxisCursor = New NAxisCursor
        CType(m_HorizontalAxisCursor, NAxisCursor).BeginEndAxis = Fix(StandardAxis.PrimaryY)
        ' When user updates the cursor value in the InteractiveChart, show the cursor position in the text box
        AddHandler CType(m_HorizontalAxisCursor, NAxisCursor).ValueChanged, AddressOf OnValueChanged
        ' Vertical axis cursor
        m_VerticalAxisCursor = New NAxisCursor
        ' The vertical cursor spans the PrimaryX range and is later placed on the selected Y axis.
        CType(m_VerticalAxisCursor, NAxisCursor).BeginEndAxis = Fix(StandardAxis.PrimaryX)
        ' When user updates the cursor value in the InteractiveChart, 
        '       show the cursor position in the text box
        AddHandler CType(m_VerticalAxisCursor, NAxisCursor).ValueChanged, AddressOf OnValueChanged
        'Set default combo box selections!
        MouseMoveCheckBox.Checked = True
        ' Assigning index 0 fires UpdateCursorFromControls, which sets primaryXAxis and
        ' primaryYAxis. This must come before the interactivity default on the next line, whose
        ' handler clears cursors on those two axes.
        CursorPen.SelectedIndex = 0
        ' Fires InteractivityToolComboBox_SelectedIndexChanged with index 0, which installs an
        ' NAxisScrollTool as the starting tool.
        InteractivityToolComboBox.SelectedIndex = 0
        HorizontalAxisSnapModeComboBox.SelectedIndex = 0
        VerticalAxisSnapModeComboBox.SelectedIndex = 0
        'Select the chart
        Dim chart As NChart = chartControl.Charts(0)
        ' Makes chart 0 the controller's only selected chart, so the interactivity tools added
        ' later act on it.
        chartControl.Controller.Selection.Clear()
        chartControl.Controller.Selection.Add(chart)

    End Sub

    ''' <summary>
    ''' Central reconfiguration routine. The CursorPen, snap-mode and mouse-action handlers all call
    ''' it. It rebuilds the whole cursor setup from the current control values each time instead of
    ''' applying the single change. Any exception produces only a generic message, so settings
    ''' applied before the failing step stay in effect.
    ''' </summary>
    Private Sub UpdateCursorFromControls()
        Try
            'Pegando os eixos x referentes ao eixo y dos cursores
            'De acordo com a combo box para criar o Trend dos sensores!
            'Get the x axis related to the respective axes of the cursors above are defined by the selection of combo box 
            m_HorizontalAxisCursor.AxisValueSnapMode = HorizontalAxisSnapModeComboBox.SelectedIndex
            m_VerticalAxisCursor.AxisValueSnapMode = VerticalAxisSnapModeComboBox.SelectedIndex
            ' Removes the cursor from the previously chosen Y axis first; without this, a change
            ' of channel would leave a stale cursor on the old axis, because each Case below may
            ' pick a different Y axis.
            If primaryYAxis IsNot Nothing Then primaryYAxis.Cursors.Clear()
            ' Every Case uses PrimaryX for time. Index 0 uses the standard PrimaryY and index 1
            ' the standard SecondaryY. Indexes 2–16 use the form's per-channel axis fields; for
            ' example, index 3 ("Canal 4") selects m_AxDarkGoldenrod_C4.
            Select Case (CursorPen.SelectedIndex)
                Case 0 'For TTL1 to "axYellow_C1"  (CursorAxesComboBox.SelectedIndex = YELLOW_PEN)
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(StandardAxis.PrimaryY)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 1 'For TTL2 to "axRed_C2" (CursorAxesComboBox.SelectedIndex = RED_PEN)
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(StandardAxis.SecondaryY)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 2 'For EXT1 to "axDarkCyan_C3"), (CursorAxesComboBox.SelectedIndex = DARK_CYAN_PEN)
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkCyan_C3
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 3 'For EXT2 to "axDarkGoldenrod_C4"), (CursorAxesComboBox.SelectedIndex = DARK_GOLDENROD_PEN)
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkGoldenrod_C4
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 4 'For EXT3 to "axDarkGray_C5"), (CursorAxesComboBox.SelectedIndex = DARK_GRAY_PEN)
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkGray_C5
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 5 'For EXT4 to "axDarkGreen_C6"), (CursorAxesComboBox.SelectedIndex = DARK_GREEN_PEN)
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkGreen_C6
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 6 'For EXT5 to "axDarkKhaki_C7"), (CursorAxesComboBox.SelectedIndex = DARK_KHAKI_PEN)
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkKhaki_C7
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 7 'For EXT6 to "axDarkMagenta_C8"), (CursorAxesComboBox.SelectedIndex = DARK_MAGENTA_PEN)
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkMagenta_C8
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 8 'For EXT7 to "axDarkOrange_C9"), (CursorAxesComboBox.SelectedIndex = DARK_ORANGE_PEN)
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkOrange_C9
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 9 'For EXT8 to "axDarkRed_C10"), (CursorAxesComboBox.SelectedIndex = DARK_RED_PEN)
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkRed_C10
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 10 'For EXT9 to "axDarkSalmon_C11"), (CursorAxesComboBox.SelectedIndex = DARK_SALMON_PEN)
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkSalmon_C11
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 11 'For EXT10 to "axDarkSeaGreen_C12"), (CursorAxesComboBox.SelectedIndex = DARK_SEA_GREEN_PEN)
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkSeaGreen_C12
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 12 'For EXT11 to "axDarkTurquoise_C13"), (CursorAxesComboBox.SelectedIndex = DARK_TURQUOISE_PEN)
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkTurquoise_C13
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 13 'For EXT12 to axDarkViolet_C14"), (CursorAxesComboBox.SelectedIndex = DARK_VIOLET_PEN)
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkViolet_C14
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 14 'For EXT13 to "axDeepPink_C15"), (CursorAxesComboBox.SelectedIndex = DEEP_PINK_PEN)
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDeepPink_C15
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 15 'For EXT14 to "axLightBlue_C16"), (CursorAxesComboBox.SelectedIndex = LIGHT_BLUE_PEN)
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_AxLightBlue_C16
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 16 'For EXT15 to "axMagenta_TEMP"), (CursorAxesComboBox.SelectedIndex = MAGENTA_PEN)
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_AxMagenta_TEMP
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
            End Select
            ' Synchronize the cursors on the selected mouse actions!
            m_HorizontalAxisCursor.SynchronizeOnMouseAction = 0
            m_VerticalAxisCursor.SynchronizeOnMouseAction = 0
            If (MouseDownCheckBox.Checked = True) Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or Nevron.GraphicsCore.MouseAction.Down
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or Nevron.GraphicsCore.MouseAction.Down
            End If
            If (MouseUpCheckBox.Checked = True) Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or Nevron.GraphicsCore.MouseAction.Up
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or Nevron.GraphicsCore.MouseAction.Up
            End If
            If (MouseMoveCheckBox.Checked = True) Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or Nevron.GraphicsCore.MouseAction.Move
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or Nevron.GraphicsCore.MouseAction.Move
            End If
            'Update range selection
            Dim interactiveChart As NCartesianChart = chartControl.Charts(0)
            interactiveChart.RangeSelections.Clear()
            Dim rangeSelection As New NRangeSelection
            rangeSelection.HorizontalAxisId = Fix(StandardAxis.PrimaryX)
            rangeSelection.VerticalAxisId = Fix(StandardAxis.PrimaryY)
            rangeSelection.HorizontalAxisValueSnapMode = HorizontalAxisSnapModeComboBox.SelectedIndex
            rangeSelection.VerticalAxisValueSnapMode = VerticalAxisSnapModeComboBox.SelectedIndex
            interactiveChart.RangeSelections.Add(rangeSelection)
        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Called for changes to all three unit options. Because a radio change fires CheckedChanged on
    ''' both the option that was unchecked and the one that was checked, SubUpdateScalaTempoX runs
    ''' twice for one user switch.
    ''' </summary>
    Private Sub optMinutos_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optMinutos.CheckedChanged
        ' This handler fires when any of the three options is checked or unchecked, so its
        ' branches also set the enabled state for the hour and day options.
        If (optMinutos.Checked = True) Then
            nUDMinutos.Enabled = True
            nUDHoras.Enabled = False
            nUDDias.Enabled = False
        ElseIf (optHoras.Checked = True) Then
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

    ''' <summary>
    ''' Changing the minute count re-runs the time-scale update at once.
    ''' </summary>
    Private Sub nUDMinutos_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDMinutos.ValueChanged
        SubUpdateScalaTempoX()
    End Sub

    ''' <summary>
    ''' The same applies to the hour count.
    ''' </summary>
    Private Sub nUDHoras_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDHoras.ValueChanged
        SubUpdateScalaTempoX()
    End Sub

    ''' <summary>
    ''' Scale visibility is changed only while cmdIniciar is enabled; otherwise the checkbox state
    ''' is kept but not applied.
    ''' </summary>
    Private Sub chkShowScale_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowScale.CheckedChanged
        If cmdIniciar.Enabled = True Then
            ShowScale(chkShowScale.Checked)
            chartControl.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Turns on paging for both primary axes, guarded by the same cmdIniciar check as the Scroll
    ''' Bar tool.
    ''' </summary>
    Private Sub chkScroll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If cmdIniciar.Enabled = True Then
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True
            m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True
            chartControl.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Each mouse press on the chart sets minor-tick snapping on vertAxisCursor and horzAxisCursor.
    ''' These fields are separate from m_HorizontalAxisCursor and m_VerticalAxisCursor, which the
    ''' snap-mode combos set.
    ''' </summary>
    Private Sub chartControl_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartControl.MouseDown
       vertAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks
       horzAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks
    End Sub

    ''' <summary>
    ''' Maps the tool index to one controller tool and replaces any tool already installed. Every
    ''' choice except Data Cursor removes the cursors from primaryXAxis and primaryYAxis, so the
    ''' axes set by UpdateCursorFromControls must already exist. Errors show a generic message.
    ''' </summary>
    Private Sub InteractivityToolComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InteractivityToolComboBox.SelectedIndexChanged
        'ON THIS EVENT THE INTERACTIVITY TOOL WILL BE SELECTED!
        Try
            Dim tool As NTool = Nothing
            'Select the interactivity tool according to the selected index of the interactivity tool combo box!
            Select Case InteractivityToolComboBox.SelectedIndex

                Case 0 'NONE
                    tool = New NAxisScrollTool
                    'The ChartControl has a property called Controller which handles the user iteractivity with the chart.
                    'The property Controller comprises a collection of Nodes named Tools which allows you to add 
                    'and remove tools.

                    'Clear all cursors from Axes if any!
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                ' Uses the form's m_DataZoomTool instance, which persists across selections.
                Case 1 'DATA ZOOM
                    Dim Zoom As NAxisScrollTool = New NAxisScrollTool
                    chartControl.Controller.Tools.Add(Zoom)
                    Dim chart As NChart = chartControl.Charts(0)
                    tool = m_DataZoomTool
                    'Clear all cursors from Axes if any!
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                ' Reattaches both cursors to the axes last chosen by UpdateCursorFromControls, so
                ' the vertical cursor follows the channel selected in CursorPen.
                Case 2 'DATA CURSOR
                    tool = m_DataCursorTool
                    'Add cursors to both axes! They will act separately.
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 3 'SCROLL BAR!
                    'A Problem: When you scroll the axes, then change from logging to non logging the chart will freeze.
                    If ((Garravel.Mod_Comm.gintOnLineStatus And 4) = 4) Then
                        MsgBox("Esta função faz parar a atualização no gráfico, porem ainda continua em estado de logging!", MsgBoxStyle.Exclamation)
                    Else
                    End If
                    tool = New NAxisScrollTool
                    'Clear all cursors from Axes if any!
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    ' Paging and the X scroll bar are turned on only while cmdIniciar is enabled;
                    ' otherwise the bar is hidden.
                    If cmdIniciar.Enabled = True Then
                        m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True
                        m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True
                        'When paging is enabled you can show the bar!
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
                        chartControl.Refresh()
                    Else
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
                        chartControl.Refresh()
                    End If
                Case 4 'ZOOM
                    tool = New NZoomTool
                    'Clear all cursors from Axes if any!
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                Case 5 'OFFSET
                    tool = New NOffsetTool
                    'Clear all cursors from Axes if any!
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
            End Select
            'If the selected option is not 'Scroll Bar' make it disappear! Only show it when the user select it! 
            If InteractivityToolComboBox.SelectedIndex <> 3 Then
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
            End If
            'Make all previous tools dissapear and only the selected is added!
            chartControl.Controller.Tools.Clear()
            chartControl.Controller.Tools.Add(tool)
            chartControl.Refresh()
        Catch ex As Exception
            MsgBox("Error Internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Each change of channel re-targets the vertical cursor through the common update routine.
    ''' </summary>
    Private Sub CursorAxesComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CursorPen.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

    ''' <summary>
    ''' Snap-mode changes rebuild both the cursors and the range selection.
    ''' </summary>
    Private Sub HorizontalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HorizontalAxisSnapModeComboBox.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub VerticalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VerticalAxisSnapModeComboBox.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

    ''' <summary>
    ''' Each mouse-action checkbox rebuilds the synchronization mask from all three boxes.
    ''' </summary>
    Private Sub MouseDownCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MouseDownCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub MouseUpCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MouseUpCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub MouseMoveCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MouseMoveCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    ''' <summary>
    ''' Turns paging off on both primary axes, resets the tool to None and then reloads the chart
    ''' through SubHistoricoWUC711Chart under a wait cursor. Setting SelectedIndex to 0 fires the
    ''' tool handler only when the index actually changes, so it runs at most once in the loop.
    ''' </summary>
    Private Sub ResetAxesButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResetAxesButton.Click
        'Get the chart!
        Dim interactiveChart As NChart = chartControl.Charts(0)
        For index As Byte = 0 To 2
            interactiveChart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = False
            interactiveChart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = False
            'Clear the selection of the Schrolbar from Interactivity combobox!
            InteractivityToolComboBox.SelectedIndex = 0
            chartControl.Refresh()
        Next
        Application.UseWaitCursor = True
        Call SubHistoricoWUC711Chart()
        Application.UseWaitCursor = False
    End Sub

    Private Sub chartControl_PaddingChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chartControl.PaddingChanged
    End Sub

    Private Sub cmdSaveChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveChart.Click
        'New code to save image!
        Dim SFDSaveChart As New SaveFileDialog

        Try
            ' The folder is built by plain concatenation, so gstrAppPath must already end with a
            ' path separator.
            SFDSaveChart.InitialDirectory = (gstrAppPath & "Working")
            SFDSaveChart.Filter = "(*.jpg)|*.jpg"
            SFDSaveChart.Title = "Salvar gráfico."

            ' Cancelling the dialog saves nothing and copies nothing.
            If (SFDSaveChart.ShowDialog(Me) = DialogResult.OK) Then
                Dim ChartPathName As String = SFDSaveChart.FileName
                With chartControl
                    ' The file is always written as a 500×400 JPEG at screen resolution, whatever
                    ' the control's size on screen; the same chart is then also put on the
                    ' clipboard. A failure in either step shows the one message below.
                    .ImageExporter.SaveToFile(ChartPathName, New Nevron.GraphicsCore.NSize(500, 400), Nevron.GraphicsCore.NResolution.ScreenResolution, New Nevron.GraphicsCore.NJpegImageFormat)
                    .ImageExporter.CopyToClipboard(New Nevron.GraphicsCore.NJpegImageFormat)
                End With
            End If
        Catch ex As Exception
            MsgBox("Não foi possível salvar a figura.", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' No action is taken here when the day count changes.
    ''' </summary>
    Private Sub nUDDias_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDDias.ValueChanged
    End Sub

    ''' <summary>
    ''' Routes to the shared option handler so that the enable states and the time scale follow the
    ''' hour option.
    ''' </summary>
    Private Sub optHoras_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optHoras.CheckedChanged
        optMinutos_CheckedChanged(sender, e)
    End Sub

    ''' <summary>
    ''' The same routing applies to the day option.
    ''' </summary>
    Private Sub optDias_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optDias.CheckedChanged
        optMinutos_CheckedChanged(sender, e)
    End Sub

    Private Sub dtpDataFinal_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDataFinal.CausesValidationChanged
    End Sub

End Class
