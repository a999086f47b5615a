' Drives the chart form: it sets up the date/time pickers and the cursor, interactivity and
' snap-mode controls, attaches two axis cursors and a range selection to the chart, and reacts to
' the time-scale options. Load raises fblnControlChart, fills the pickers and their matching
' fields, calls Sub_LoadControls and lowers the flag again. Sub_LoadControls creates both cursors
' and routes their ValueChanged events to OnValueChanged, which writes the cursor position into
' the two text boxes. UpdateCursorFromControls reads the channel and snap selections and moves the
' cursors to the chosen axes. Sub_CheckFieldDate_Time_Text adds a text copy of the Date_Time
' column to the equipment's history table and fills it for every row.
Imports DAO

Imports VBChart
Imports Nevron.Chart
Imports Nevron.Chart.VBChart
Imports Nevron.GraphicsCore

Imports System.Drawing.Drawing2D


Partial Public Class frmWUI211_Chart
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' The rescale is called before dtTimeInicial takes the new picker value, so anything inside it
  ''' that reads dtTimeInicial still sees the previous time.
  ''' </summary>
  Private Sub dtpTimeInicial_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeInicial.ValueChanged
    SubUpdateScalaTempoXFromDateTimePicker()
    dtTimeInicial = dtpTimeInicial.Value
  End Sub

  ''' <summary>
  ''' Shared by both cursors, so moving either one refreshes both text boxes. The horizontal value
  ''' is an OLE Automation date number, converted back to a Date and shown as text in the current
  ''' culture. The vertical value is rounded to three decimals, so 12.34567 is shown as "12.346".
  ''' </summary>
  Private Sub OnValueChanged(ByVal sender As Object, ByVal e As EventArgs)
    XAxisTextBox.Text = [Date].FromOADate(m_HorizontalAxisCursor.Value)
    YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString()
  End Sub

  ''' <summary>
  ''' fblnControlChart stays True for the whole setup and is set back to False only at the end.
  ''' Setting the pickers' Value properties can fire their ValueChanged handlers, and
  ''' dtpTimeInicial's handler calls the rescale, so those handlers run while the flag is still
  ''' raised.
  ''' </summary>
  Private Sub frmWUI211_Chart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    fblnControlChart = True
    dtpDataInicial.Value = Now
    dtpTimeFinal.Value = Now
    dtpDataFinal.Value = Now
    dtpTimeInicial.Value = Now
    ' The fields are copied from the pickers after all four are set, so each field starts with the
    ' same value as its picker.
    dtDataInicial = dtpDataInicial.Value
    dtTimeInicial = dtpTimeInicial.Value
    dtDataFinal = dtpDataFinal.Value
    dtTimeFinal = dtpTimeFinal.Value
    Sub_LoadControls()
    fblnControlChart = False
  End Sub

  ''' <summary>
  ''' One-time migration of the table "[&lt;equipment&gt;_Grafico]", where the equipment name comes
  ''' from Sub_GetIDandNomeEqui. When the Date_Time_Text column already exists, nothing is opened or
  ''' changed, so repeated calls are cheap. The wait cursor is reset on both the success path and
  ''' the error path.
  ''' </summary>
  Private Sub Sub_CheckFieldDate_Time_Text()
    Dim rs As Recordset = Nothing
    Dim ldbHistorico As Database = Nothing
    Try
      System.Windows.Forms.Application.UseWaitCursor = True
      Dim lintId As Integer
      Dim lstrNomeEqui As String = ""

      Dim lstrSQL As String
      Sub_GetIDandNomeEqui(lintId, lstrNomeEqui)

      ' The history database path comes from gstructDadosTrend. The database is closed in Finally
      ' whether the migration succeeds or fails.
      ldbHistorico = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend, , , )
      With ldbHistorico
        If Not MOD_FunBool_CampoExistente(ldbHistorico, "[" & lstrNomeEqui & "_Grafico]", "Date_Time_Text") Then
          ' The new column is text, 255 characters wide. Only when it has just been created are
          ' the existing rows backfilled, so rows written later are left to whatever code inserts
          ' them.
          Mod_SubAdicionaCampo(ldbHistorico, "[" & lstrNomeEqui & "_Grafico]", "Date_Time_Text", DataTypeEnum.dbText, 255, False, False, False)
          ' Rows are visited in IndexTotal order. A dynaset is used because the records must be
          ' editable.
          lstrSQL = "SELECT * FROM [" & lstrNomeEqui & "_Grafico]" & " ORDER BY IndexTotal ASC;"
          rs = .OpenRecordset(lstrSQL, RecordsetTypeEnum.dbOpenDynaset)
          ' An empty table skips the loop, and the new column is left empty.
          If Not rs.EOF Then
            Do Until rs.EOF
              rs.Edit()
              ' Copies the Date_Time value into the text field. DAO converts the date to text when
              ' the row is stored.
              rs.Fields.Item("Date_Time_Text").Value = rs.Fields.Item("Date_Time").Value
              rs.Update(, False)
              rs.MoveNext()
            Loop
            rs.MoveLast()
          End If
        End If
      End With
      System.Windows.Forms.Application.UseWaitCursor = False
    Catch ex As Exception
      System.Windows.Forms.Application.UseWaitCursor = False
      MsgBox(ex.Message, MsgBoxStyle.Critical)
    Finally
      ' rs remains Nothing when the column already existed, hence the check before Close.
      If rs IsNot Nothing Then rs.Close()
      If ldbHistorico IsNot Nothing Then ldbHistorico.Close()
    End Try
  End Sub

  ''' <summary>
  ''' Fills the selection lists and creates the cursors. The order of the CursorPen items sets the
  ''' indices that UpdateCursorFromControls maps to axes.
  ''' </summary>
  Private Sub Sub_LoadControls()
    Dim lintId As Integer
    Dim lstrNomeEqui As String = ""

    Sub_GetIDandNomeEqui(lintId, lstrNomeEqui)

    CursorPen.Items.Add("Canal 1")
    CursorPen.Items.Add("Canal 2")
    CursorPen.Items.Add("Canal 3")
    CursorPen.Items.Add("Canal 4")
    CursorPen.Items.Add("Canal 5")
    CursorPen.Items.Add("Canal 6")
    CursorPen.Items.Add("Canal 7")
    CursorPen.Items.Add("Canal 8")
    CursorPen.Items.Add("Canal 9")
    CursorPen.Items.Add("Canal 10")
    ' With id 5 there are sixteen channel entries, so "Temp Amb" ends up at index 16. Otherwise it
    ' sits at index 10, and the two Select Case blocks in UpdateCursorFromControls follow this
    ' numbering.
    If lintId = 5 Then
      CursorPen.Items.Add("Canal 11")
      CursorPen.Items.Add("Canal 12")
      CursorPen.Items.Add("Canal 13")
      CursorPen.Items.Add("Canal 14")
      CursorPen.Items.Add("Canal 15")
      CursorPen.Items.Add("Canal 16")
    End If
    CursorPen.Items.Add("Temp Amb")

    InteractivityToolComboBox.Items.Add("None")
    InteractivityToolComboBox.Items.Add("Data Zoom")
    InteractivityToolComboBox.Items.Add("Data Cursor")
    InteractivityToolComboBox.Items.Add("Scroll Bar")
    InteractivityToolComboBox.Items.Add("Zoom")
    InteractivityToolComboBox.Items.Add("Offset")

    ' The selected index of this list and the vertical one is cast straight to AxisValueSnapMode
    ' in UpdateCursorFromControls, so the item order must follow the enum's numeric order.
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

    'Create the chart object
    m_Chart = chartControl.Charts(0)

    'Create the horizontal axis cursor
    m_HorizontalAxisCursor = New Nevron.Chart.NAxisCursor()
    m_HorizontalAxisCursor.BeginEndAxis = 0
    ' ValueChanged is reached through the NValueAxisMarker type. Both cursors feed the same
    ' handler.
    AddHandler DirectCast(m_HorizontalAxisCursor, NValueAxisMarker).ValueChanged, New EventHandler(AddressOf OnValueChanged)

    'Create the vertical axis cursor
    m_VerticalAxisCursor = New Nevron.Chart.NAxisCursor()
    m_VerticalAxisCursor.BeginEndAxis = 2
    AddHandler DirectCast(m_VerticalAxisCursor, NValueAxisMarker).ValueChanged, New EventHandler(AddressOf OnValueChanged)

    'Set up the controls
    MouseMoveCheckBox.Checked = True
    ' All selections start at their first entry, so the cursor starts on channel 1 with no
    ' snapping.
    CursorPen.SelectedIndex = 0
    InteractivityToolComboBox.SelectedIndex = 0
    HorizontalAxisSnapModeComboBox.SelectedIndex = 0
    VerticalAxisSnapModeComboBox.SelectedIndex = 0

    'Update the tool attachments
    Dim chart As Nevron.Chart.NChart = chartControl.Charts(0)
    ' The controller selection is cleared and then holds only this chart, so the interactivity
    ' tools act on it alone.
    chartControl.Controller.Selection.Clear()
    chartControl.Controller.Selection.Add(chart)
  End Sub

  ''' <summary>
  ''' Rebinds the two cursors to the axes of the channel picked in CursorPen, then sets their mouse
  ''' synchronization and rebuilds the range selection. It needs Sub_LoadControls to have created
  ''' m_Chart and both cursors first.
  ''' </summary>
  Private Sub UpdateCursorFromControls()
    Try
      Dim lintId As Integer
      Dim lstrNomeEqui As String = ""

      Sub_GetIDandNomeEqui(lintId, lstrNomeEqui)

      ' The list index is used directly as the snap mode, for example index 3 becomes enum value
      ' 3.
      m_HorizontalAxisCursor.AxisValueSnapMode = HorizontalAxisSnapModeComboBox.SelectedIndex
      m_VerticalAxisCursor.AxisValueSnapMode = VerticalAxisSnapModeComboBox.SelectedIndex

      ' The id selects one of two mappings. With id 5, indices 0 to 15 are channels and 16 is the
      ' temperature axis. Otherwise indices 0 to 9 are channels and 10 is the temperature axis.
      ' For example, index 10 means m_AxDarkSalmon_C11 when the id is 5, but m_AxMagenta_TEMP for
      ' any other id.
      If lintId = 5 Then
        Select Case CursorPen.SelectedIndex
          ' In every case the X cursor stays on PrimaryX and only the Y axis changes. Both target
          ' axes have their cursors cleared before the cursor is added, so neither holds a copy
          ' twice. An index with no matching case, such as -1, leaves the axes as they were.
          Case 0
            primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
            primaryYAxis = m_Chart.Axis(StandardAxis.PrimaryY)
            primaryXAxis.Cursors.Clear()
            primaryYAxis.Cursors.Clear()
            primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
            primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
          Case 1
            primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
            primaryYAxis = m_Chart.Axis(StandardAxis.SecondaryY)
            primaryXAxis.Cursors.Clear()
            primaryYAxis.Cursors.Clear()
            primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
            primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
          Case 2
            primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
            primaryYAxis = m_AxDarkCyan_C3
            primaryXAxis.Cursors.Clear()
            primaryYAxis.Cursors.Clear()
            primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
            primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
          Case 3
            primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
            primaryYAxis = m_AxDarkGoldenrod_C4
            primaryXAxis.Cursors.Clear()
            primaryYAxis.Cursors.Clear()
            primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
            primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
          Case 4
            primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
            primaryYAxis = m_AxDarkGray_C5
            primaryXAxis.Cursors.Clear()
            primaryYAxis.Cursors.Clear()
            primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
            primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
          Case 5
            primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
            primaryYAxis = m_AxDarkGreen_C6
            primaryXAxis.Cursors.Clear()
            primaryYAxis.Cursors.Clear()
            primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
            primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
          Case 6
            primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
            primaryYAxis = m_AxDarkKhaki_C7
            primaryXAxis.Cursors.Clear()
            primaryYAxis.Cursors.Clear()
            primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
            primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
          Case 7
            primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
            primaryYAxis = m_AxDarkMagenta_C8
            primaryXAxis.Cursors.Clear()
            primaryYAxis.Cursors.Clear()
            primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
            primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
          Case 8
            primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
            primaryYAxis = m_AxDarkOrange_C9
            primaryXAxis.Cursors.Clear()
            primaryYAxis.Cursors.Clear()
            primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
            primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
          Case 9
            primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
            primaryYAxis = m_AxDarkRed_C10
            primaryXAxis.Cursors.Clear()
            primaryYAxis.Cursors.Clear()
            primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
            primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
          Case 10
            primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
            primaryYAxis = m_AxDarkSalmon_C11
            primaryXAxis.Cursors.Clear()
            primaryYAxis.Cursors.Clear()
            primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
            primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
          Case 11
            primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
            primaryYAxis = m_AxDarkSeaGreen_C12
            primaryXAxis.Cursors.Clear()
            primaryYAxis.Cursors.Clear()
            primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
            primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
          Case 12
            primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
            primaryYAxis = m_AxDarkTurquoise_C13
            primaryXAxis.Cursors.Clear()
            primaryYAxis.Cursors.Clear()
            primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
            primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
          Case 13
            primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
            primaryYAxis = m_AxDarkViolet_C14
            primaryXAxis.Cursors.Clear()
            primaryYAxis.Cursors.Clear()
            primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
            primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
          Case 14
            primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
            primaryYAxis = m_AxDeepPink_C15
            primaryXAxis.Cursors.Clear()
            primaryYAxis.Cursors.Clear()
            primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
            primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
          Case 15
            primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
            primaryYAxis = m_AxLightBlue_C16
            primaryXAxis.Cursors.Clear()
            primaryYAxis.Cursors.Clear()
            primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
            primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
          Case 16
            primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
            primaryYAxis = m_AxMagenta_TEMP
            primaryXAxis.Cursors.Clear()
            primaryYAxis.Cursors.Clear()
            primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
            primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
        End Select
      Else
        ' This mapping has ten channels plus temperature, matching the eleven items
        ' Sub_LoadControls adds when the id is not 5.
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
            primaryYAxis = m_Chart.Axis(StandardAxis.SecondaryY)
            primaryXAxis.Cursors.Clear()
            primaryYAxis.Cursors.Clear()
            primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
            primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
          Case 2
            primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
            primaryYAxis = m_AxDarkCyan_C3
            primaryXAxis.Cursors.Clear()
            primaryYAxis.Cursors.Clear()
            primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
            primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
          Case 3
            primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
            primaryYAxis = m_AxDarkGoldenrod_C4
            primaryXAxis.Cursors.Clear()
            primaryYAxis.Cursors.Clear()
            primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
            primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
          Case 4
            primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
            primaryYAxis = m_AxDarkGray_C5
            primaryXAxis.Cursors.Clear()
            primaryYAxis.Cursors.Clear()
            primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
            primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
          Case 5
            primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
            primaryYAxis = m_AxDarkGreen_C6
            primaryXAxis.Cursors.Clear()
            primaryYAxis.Cursors.Clear()
            primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
            primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
          Case 6
            primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
            primaryYAxis = m_AxDarkKhaki_C7
            primaryXAxis.Cursors.Clear()
            primaryYAxis.Cursors.Clear()
            primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
            primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
          Case 7
            primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
            primaryYAxis = m_AxDarkMagenta_C8
            primaryXAxis.Cursors.Clear()
            primaryYAxis.Cursors.Clear()
            primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
            primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
          Case 8
            primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
            primaryYAxis = m_AxDarkOrange_C9
            primaryXAxis.Cursors.Clear()
            primaryYAxis.Cursors.Clear()
            primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
            primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
          Case 9
            primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
            primaryYAxis = m_AxDarkRed_C10
            primaryXAxis.Cursors.Clear()
            primaryYAxis.Cursors.Clear()
            primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
            primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
          Case 10
            primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
            primaryYAxis = m_AxMagenta_TEMP
            primaryXAxis.Cursors.Clear()
            primaryYAxis.Cursors.Clear()
            primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
            primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
        End Select
      End If
      ' The flags are reset to zero and then built up by OR, so they reflect only the current
      ' check boxes. For example, Down and Move checked gives Down Or Move, and nothing checked
      ' gives 0.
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

      ' Range selection
      Dim cartesianChart As NCartesianChart = DirectCast(chartControl.Charts(0), NCartesianChart)
      ' The old range selections are cleared before one is added, so repeated calls do not pile up
      ' selections.
      cartesianChart.RangeSelections.Clear()

      Dim rangeSelection As New NRangeSelection()
      rangeSelection.HorizontalAxisId = 2
      rangeSelection.VerticalAxisId = 0
      ' Uses the same index-to-enum cast as the cursors, so the range selection snaps the same
      ' way.
      rangeSelection.HorizontalAxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
      rangeSelection.VerticalAxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
      cartesianChart.RangeSelections.Add(rangeSelection)
    Catch ex As Exception
      ' Any failure in the rebinding, including a bad cast of the chart, is reduced to this
      ' generic message, and the exception details are not shown.
      MsgBox("Error internal!", MsgBoxStyle.Critical)
    End Try
  End Sub

  ''' <summary>
  ''' Bound to all three options, so choosing Hours or Days runs this handler too, and the
  ''' ElseIf branches cover that case.
  ''' </summary>
  Private Sub optMinutos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMinutos.CheckedChanged
    ' The Handles clause lists only optMinutos, so this runs when that option is checked or
    ' unchecked. When it is unchecked, whichever other option is checked decides which spinner is
    ' enabled, and the Else branch enables days when hours is not checked. Only one spinner is
    ' enabled at a time.
    If optMinutos.Checked = True Then
      nUDMinutos.Enabled = True
      nUDHoras.Enabled = False
      nUDDias.Enabled = False
    ElseIf optHoras.Checked = True Then
      nUDMinutos.Enabled = False
      nUDHoras.Enabled = True
      nUDDias.Enabled = False
    Else
      nUDMinutos.Enabled = False
      nUDHoras.Enabled = False
      nUDDias.Enabled = True
    End If
    ' The time scale is recalculated after the spinners are switched, whichever option is active.
    SubUpdateScalaTempoX()
  End Sub

  Private Sub nUDMinutos_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDMinutos.ValueChanged
    ' Each change of the minutes value recalculates the time scale immediately.
    SubUpdateScalaTempoX()
  End Sub

  Private Sub nUDHoras_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDHoras.ValueChanged
    SubUpdateScalaTempoX()
  End Sub

  Private Sub chkShowScale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowScale.CheckedChanged
    ' The scale is toggled only while cmdIniciar is enabled. At other times the check box changes
    ' state but the chart is left alone.
    If cmdIniciar.Enabled = True Then
      ShowScale(chkShowScale.Checked)
      chartControl.Refresh()
    End If
  End Sub

  ''' <summary>
  ''' Has no Handles clause. When it runs with cmdIniciar enabled, it turns on paging for both
  ''' primary axes whatever the check box state, and never turns paging off.
  ''' </summary>
  Private Sub chkScroll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    If cmdIniciar.Enabled = True Then
      m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True
      m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True
      chartControl.Refresh()
    End If
  End Sub

  Private Sub chartControl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartControl.MouseDown
    ' Runs on every press inside the chart, so both cursors get minor-tick snapping again each
    ' time, whatever was set before.
    vertAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks
    horzAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks
  End Sub

End Class
