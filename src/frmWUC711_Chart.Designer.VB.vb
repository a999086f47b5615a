' Drives a Nevron chart form that shows logged channels over time. It lets the user move axis
' cursors, pick an interactivity tool, set the time scale, reset and reload the chart, and export
' it as JPEG, and it holds a routine that adds and fills a text date column in the history
' database. Control flows from Load into Sub_LoadControls, which fills the combo boxes and creates
' the two axis cursors. It then sets the initial selections, and their change events call
' UpdateCursorFromControls. That routine attaches the cursors to the chosen axes and stores
' primaryXAxis and primaryYAxis, which the interactivity tool handler later reads. Both cursors
' report moves through OnValueChanged into the two text boxes.
Imports System.Environment
Imports VB = Microsoft.VisualBasic
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore

Partial Public Class frmWUC711_Chart
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Both axis cursors share this handler, so moving either one rewrites both text boxes from the
    ''' cursors' current values.
    ''' </summary>
    Private Sub OnValueChanged(ByVal sender As Object, ByVal e As EventArgs)

        ' The horizontal cursor sits on the X axis, whose values are OLE Automation dates (days
        ' since 30 Dec 1899, with the fraction as time of day). For example, 1.25 becomes 31 Dec
        ' 1899 06:00. The DateTime is turned into text through the implicit conversion with the
        ' current culture's format.
        XAxisTextBox.Text = DateTime.FromOADate(m_HorizontalAxisCursor.Value)
        ' The Y value is rounded to three decimals before display, so 12.34567 shows as 12.346.
        YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString

    End Sub

    ''' <summary>
    ''' The flag is True only while the controls are built, because building them raises selection
    ''' and check events that run handlers.
    ''' </summary>
    Private Sub frmWUC711_Chart_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        fblnControlChart = True

        ' All four pickers start at the load time, so the initial start and end of the range are
        ' the same instant. The copies below keep those values in fields.
        dtpDataInicial.Value = Now
        dtpTimeFinal.Value = Now
        dtpDataFinal.Value = Now
        dtpTimeInicial.Value = Now
        dtDataInicial = dtpDataInicial.Value
        dtTimeInicial = dtpTimeInicial.Value
        dtDataFinal = dtpDataFinal.Value
        dtTimeFinal = dtpTimeFinal.Value

        ' This must run after the pickers are set. It raises events that call
        ' UpdateCursorFromControls and the tool handler.
        Sub_LoadControls()

        fblnControlChart = False

    End Sub

#Region "Sub Rotines"
    '=======================================================================================================
    '==== Sub_CheckFieldDate_Time_Text
    '=======================================================================================================
    Private Sub Sub_CheckFieldDate_Time_Text()

        ' Upgrades the history database. Only when WUC711_Grafico lacks Date_Time_Text, it adds
        ' that column as text of 255 and copies Date_Time into it for every row, in IndexTotal
        ' order. Once the column exists nothing is done, so later rows are not filled here. Any
        ' error is shown.
        '============================================================================================
        '== Declarando variaveis
        '============================================================================================
        Dim MyDataBase As DAO.Database = Nothing 'Banco de dados
        Dim MyRecordSet As DAO.Recordset = Nothing 'Tabela

        ' The wait cursor is reset on both the success path and the error path. A column that
        ' already exists only causes the database to be opened and closed.
        Try

            '============================================================================================
            '== Bota cursor de ampulheta
            '============================================================================================
            Application.UseWaitCursor = True

            '============================================================================================
            '== Abrindo o banco de dados
            '============================================================================================
            MyDataBase = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

            '============================================================================================
            '== Criando campo
            '============================================================================================
            If Not MOD_FunBool_CampoExistente(MyDataBase, "WUC711_Grafico", "Date_Time_Text") Then

                '====================================================================
                '== Criando coluna e salvando
                '====================================================================
                Mod_SubAdicionaCampo(MyDataBase, "WUC711_Grafico", "Date_Time_Text", DAO.DataTypeEnum.dbText, 255, False, False, False)

                '============================================================================================
                '== Setando query na tabela WUC711_Grafico
                '============================================================================================
                Dim strQuery As String = "SELECT * FROM WUC711_grafico ORDER BY IndexTotal ASC;"
                ' A dynaset recordset is needed so each row can be edited and updated in place.
                ' IndexTotal ordering fixes the order in which rows are written.
                MyRecordSet = MyDataBase.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)

                '============================================================================================
                '== Percorre as linhas da tabela WUC711_Grafico
                '============================================================================================
                If Not MyRecordSet.EOF Then

                    While Not MyRecordSet.EOF

                        MyRecordSet.Edit()

                        ' The Date_Time value is stored into the text column, so DAO converts it
                        ' to a string when it is saved.
                        MyRecordSet.Fields("Date_Time_Text").Value = MyRecordSet.Fields("Date_Time").Value

                        MyRecordSet.Update(1, False)

                        MyRecordSet.MoveNext()

                    End While

                    MyRecordSet.MoveLast(0)

                End If

            End If

            ' Also reached when the column already exists, so the cursor never stays in the
            ' waiting state after a normal run.
            Application.UseWaitCursor = False

        Catch ex As Exception

            ' Errors from opening the database, adding the column or writing a row all end up
            ' here, and the rows already updated stay written.
            Application.UseWaitCursor = False
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        Finally
            ' The recordset is closed before its database. Each is closed only if it was opened,
            ' so a failed OpenDatabase leaves both as Nothing and skips both closes.
            If MyRecordSet IsNot Nothing Then MyRecordSet.Close()
            If MyDataBase IsNot Nothing Then MyDataBase.Close()
        End Try

    End Sub

    '=================================================================================================
    '== Sub_LoadControls
    '=================================================================================================
    Private Sub Sub_LoadControls()

        '=================================================================================================
        '== Add series cursor pens (line styles)
        '=================================================================================================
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
        CursorPen.Items.Add("Canal 11")
        CursorPen.Items.Add("Canal 12")
        CursorPen.Items.Add("Canal 13")
        CursorPen.Items.Add("Canal 14")
        CursorPen.Items.Add("Canal 15")
        CursorPen.Items.Add("Canal 16")
        ' There are 17 entries, indexes 0 to 15 for Canal 1 to 16 and index 16 for Temp Amb.
        ' UpdateCursorFromControls maps each index to a Y axis by position, so this order must
        ' match its Select Case.
        CursorPen.Items.Add("Temp Amb")

        '=================================================================================================
        '== Add interactivity tools
        '=================================================================================================
        InteractivityToolComboBox.Items.Add("None")
        ' The item order is the index the tool handler switches on: 0 None, 1 Data Zoom, 2 Data
        ' Cursor, 3 Scroll Bar, 4 Zoom, 5 Offset.
        InteractivityToolComboBox.Items.Add("Data Zoom")
        InteractivityToolComboBox.Items.Add("Data Cursor")
        InteractivityToolComboBox.Items.Add("Scroll Bar")
        InteractivityToolComboBox.Items.Add("Zoom")
        InteractivityToolComboBox.Items.Add("Offset")

        '=================================================================================================
        '== Add axis value snap modes
        '=================================================================================================
        HorizontalAxisSnapModeComboBox.Items.Add("None")
        ' The SelectedIndex is cast straight to AxisValueSnapMode, so this item order has to
        ' follow the enum's numeric order.
        HorizontalAxisSnapModeComboBox.Items.Add("Ruler")
        HorizontalAxisSnapModeComboBox.Items.Add("Major ticks")
        HorizontalAxisSnapModeComboBox.Items.Add("Minor ticks")
        HorizontalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

        ' This uses the same list and order as the horizontal box, because it goes through the
        ' same cast.
        VerticalAxisSnapModeComboBox.Items.Add("None")
        VerticalAxisSnapModeComboBox.Items.Add("Ruler")
        VerticalAxisSnapModeComboBox.Items.Add("Major ticks")
        VerticalAxisSnapModeComboBox.Items.Add("Minor ticks")
        VerticalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

        '=================================================================================================
        '== store chart and series references and
        '== create and assign our axis cursors
        '=================================================================================================
        m_Chart = chartControl.Charts(0)

        ' Both cursors must exist before any selection below is set. Those selections raise events
        ' whose handlers use them.
        m_HorizontalAxisCursor = New NAxisCursor()
        m_HorizontalAxisCursor.BeginEndAxis = Fix(StandardAxis.PrimaryY)
        AddHandler m_HorizontalAxisCursor.ValueChanged, AddressOf OnValueChanged

        ' The vertical cursor spans the X axis and is later placed on a Y axis, which mirrors the
        ' horizontal cursor.
        m_VerticalAxisCursor = New NAxisCursor()
        m_VerticalAxisCursor.BeginEndAxis = Fix(StandardAxis.PrimaryX)
        AddHandler m_VerticalAxisCursor.ValueChanged, AddressOf OnValueChanged

        ' Checking this box raises CheckedChanged, so UpdateCursorFromControls first runs while
        ' the combo boxes still have no selection.
        MouseMoveCheckBox.Checked = True

        ' The CursorPen selection is set before the tool selection. UpdateCursorFromControls
        ' therefore assigns primaryXAxis and primaryYAxis before the tool handler clears their
        ' cursors.
        CursorPen.SelectedIndex = 0
        InteractivityToolComboBox.SelectedIndex = 0
        HorizontalAxisSnapModeComboBox.SelectedIndex = 0
        VerticalAxisSnapModeComboBox.SelectedIndex = 0

        '=================================================================================================
        '== Select chart node
        '=================================================================================================
        Dim chart As NChart = chartControl.Charts(0)

        ' Clearing first leaves the chart as the only selected element in the controller.
        chartControl.Controller.Selection.Clear()
        chartControl.Controller.Selection.Add(chart)

    End Sub

    '=================================================================================================
    '== UpdateCursorFromControls
    '=================================================================================================
    Private Sub UpdateCursorFromControls()
        ' Any failure while the cursors are rebuilt is shown as a generic message, and whatever
        ' was changed before the failure stays in place.
        Try

            '=================================================================================================
            '== Set axis cursor parameters
            '=================================================================================================
            m_HorizontalAxisCursor.AxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            ' The combo index is cast directly. An index of -1, which the box has before any
            ' selection, is passed as it is.
            m_VerticalAxisCursor.AxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            ' The vertical cursor is removed from the previously chosen Y axis first, so it never
            ' stays attached to two axes when the channel changes.
            If primaryYAxis IsNot Nothing Then primaryYAxis.Cursors.Clear()

            '=================================================================================================
            '== Add axis cursor to associated axis
            '=================================================================================================
            Select Case CursorPen.SelectedIndex

                ' Each case fixes X to PrimaryX and only changes which Y axis gets the vertical
                ' cursor. Clearing both axes before the Add keeps one copy of each cursor. An
                ' index that matches no case leaves the cursors detached.
                Case 0
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(StandardAxis.PrimaryY)

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                ' Canal 2 uses the chart's standard secondary Y axis. From Canal 3 on, the axes
                ' come from the m_Ax fields.
                Case 1
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(StandardAxis.SecondaryY)

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                ' From index 2 to 16, primaryYAxis is set to a field axis and not looked up from
                ' the chart, so that field must already be set or the Clear below throws.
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
                ' Index 16 is the Temp Amb entry and uses its own axis.
                Case 16
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_AxMagenta_TEMP

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
            End Select

            '=================================================================================================
            '== Update cursor's SynchronizeOnMouseAction property
            '=================================================================================================
            m_HorizontalAxisCursor.SynchronizeOnMouseAction = MouseAction.None
            ' Both flags are reset to None first and then rebuilt by OR from the three check
            ' boxes. For example, Down and Move checked gives MouseAction.Down Or
            ' MouseAction.Move, and no box checked leaves None.
            m_VerticalAxisCursor.SynchronizeOnMouseAction = MouseAction.None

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

            '=================================================================================================
            '== update cursor ranges refferenced by the range selections
            '=================================================================================================
            Dim Cartesianchart As NCartesianChart = chartControl.Charts(0)
            ' Clearing first keeps exactly one range selection on the chart after each rebuild.
            Cartesianchart.RangeSelections.Clear()

            Dim selection As New NRangeSelection()
            ' The range selection always uses the primary X and Y axes, whatever channel the
            ' cursor is placed on.
            selection.HorizontalAxisId = Fix(StandardAxis.PrimaryX)
            selection.VerticalAxisId = Fix(StandardAxis.PrimaryY)
            ' The same cast as the cursors is used, so the range selection snaps in the same mode
            ' as the axis cursors.
            selection.HorizontalAxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            selection.VerticalAxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)

            Cartesianchart.RangeSelections.Add(selection)

        Catch ex As Exception
            ' The exception details are not shown. Only a fixed message appears.
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub optMinutos_CheckedChanged(sender As Object, e As EventArgs) Handles optMinutos.CheckedChanged

        ' This runs when any of the three options changes, so it tests the other options and
        ' enables only the box for the checked unit.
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

        ' A radio change raises CheckedChanged on both the button that is cleared and the one that
        ' is checked, so this usually runs twice for one switch.
        SubUpdateScalaTempoX()

    End Sub

    ''' <summary>
    ''' Changing the minutes value rescales the X time axis at once, whether or not the minutes box
    ''' is the active unit.
    ''' </summary>
    Private Sub nUDMinutos_ValueChanged(sender As Object, e As EventArgs) Handles nUDMinutos.ValueChanged

        SubUpdateScalaTempoX()

    End Sub

    Private Sub nUDHoras_ValueChanged(sender As Object, e As EventArgs) Handles nUDHoras.ValueChanged

        SubUpdateScalaTempoX()

    End Sub

    ''' <summary>
    ''' The scale setting is applied and redrawn only while cmdIniciar is enabled. Otherwise the
    ''' check change is not acted on here.
    ''' </summary>
    Private Sub chkShowScale_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowScale.CheckedChanged

        If cmdIniciar.Enabled = True Then

            ShowScale(chkShowScale.Checked)

            chartControl.Refresh()

        Else

        End If

    End Sub

    ''' <summary>
    ''' Both axes get paging enabled whether the box was just checked or cleared. Nothing happens
    ''' while cmdIniciar is disabled.
    ''' </summary>
    Private Sub chkScroll_CheckedChanged(sender As Object, e As EventArgs)

        If cmdIniciar.Enabled = True Then

            m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True

            m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True

            chartControl.Refresh()

        Else

        End If

    End Sub

    ''' <summary>
    ''' Every mouse press on the chart sets both of these cursors to snap to minor ticks.
    ''' </summary>
    Private Sub chartControl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartControl.MouseDown

        vertAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks

        horzAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks

    End Sub

    ''' <summary>
    ''' The index maps to the items added in Sub_LoadControls. Every case except Data Cursor takes
    ''' the axis cursors off primaryXAxis and primaryYAxis, so the cursors show only with that tool.
    ''' A Nothing axis field throws and ends in the generic message.
    ''' </summary>
    Private Sub InteractivityToolComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles InteractivityToolComboBox.SelectedIndexChanged
        Try

            Dim noLoggingTool As NTool = Nothing

            Dim temp As NAxisScrollTool

            Select Case InteractivityToolComboBox.SelectedIndex

                ' None still installs a fresh NAxisScrollTool as the active tool.
                Case 0
                    noLoggingTool = New NAxisScrollTool()

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                Case 1

                    temp = New NAxisScrollTool()
                    chartControl.Controller.Tools.Add(temp)

                    Dim chart As NChart = chartControl.Charts(0)

                    noLoggingTool = m_DataZoomTool

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                ' Data Cursor re-adds the same two cursor objects that UpdateCursorFromControls
                ' placed, to the axes it last chose.
                Case 2
                    noLoggingTool = m_DataCursorTool

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 3
                    ' Tests the bit of value 4 in gintOnLineStatus. When it is set, the user is
                    ' warned that scrolling stops the chart's updates while logging goes on.
                    If (gintOnLineStatus And 4) = 4 Then
                        MsgBox("Esta função faz parar a atualização no gráfico, porem ainda continua em estado de logging!", MsgBoxStyle.Exclamation)
                    End If

                    noLoggingTool = New NAxisScrollTool()

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    ' The X scroll bar is shown only while cmdIniciar is enabled. Otherwise it is
                    ' hidden and the chart is redrawn to drop any earlier selection.
                    If cmdIniciar.Enabled = True Then

                        m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True

                        m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True

                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False

                        chartControl.Refresh()

                    Else

                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False

                        '----The following invokes serie redraw to clear previous selection------
                        chartControl.Refresh()


                    End If

                Case 4
                    noLoggingTool = New NZoomTool()

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                Case 5
                    noLoggingTool = New NOffsetTool()

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
            End Select

            ' Every choice other than Scroll Bar hides the X scroll bar and its reset button, so
            ' it never stays visible after switching away.
            If Not InteractivityToolComboBox.SelectedIndex = 3 Then
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False

                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False

            End If

            '=================================================================================================
            '== stop and remove previous interactivity tool, then add and start the new one
            '=================================================================================================
            chartControl.Controller.Tools.Clear()

            ' Clear has removed every tool, including any added earlier in this call, so the
            ' controller ends up holding only the tool picked above.
            chartControl.Controller.Tools.Add(noLoggingTool)

            chartControl.Refresh()

        Catch ex As Exception
            ' The exception details are not shown, and the tool list may be left as it was before
            ' the failing step.
            MsgBox("Error Internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Every cursor-related control sends its change to UpdateCursorFromControls, which rebuilds
    ''' the whole cursor and range selection state.
    ''' </summary>
    Private Sub CursorAxesComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CursorPen.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub HorizontalAxisSnapModeComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles HorizontalAxisSnapModeComboBox.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub VerticalAxisSnapModeComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles VerticalAxisSnapModeComboBox.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub MouseDownCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles MouseDownCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub MouseUpCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles MouseUpCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub MouseMoveCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles MouseMoveCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    ''' <summary>
    ''' Resets paging and the tool, then reloads the chart history under a wait cursor.
    ''' </summary>
    Private Sub ResetAxesButton_Click(sender As Object, e As EventArgs) Handles ResetAxesButton.Click
        Dim chart As NChart = chartControl.Charts(0)

        ' The same steps run three times. Setting SelectedIndex to 0 raises the tool handler only
        ' when the index was not already 0, so later passes only turn off paging again and redraw.
        For i As Byte = 0 To 2

            chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = False

            chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = False

            InteractivityToolComboBox.SelectedIndex = 0

            chartControl.Refresh()

        Next

        ' The wait cursor is turned off on return. If the reload throws, it is not turned off
        ' here.
        Application.UseWaitCursor = True

        SubHistoricoWUC711Chart()

        Application.UseWaitCursor = False

    End Sub

    Private Sub chartControl_PaddingChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chartControl.PaddingChanged

    End Sub

    ''' <summary>
    ''' Saves the chart as a 500 by 400 JPEG at screen resolution, then also copies a JPEG of it to
    ''' the clipboard. Cancelling the dialog does neither.
    ''' </summary>
    Private Sub cmdSaveChart_Click(sender As Object, e As EventArgs) Handles cmdSaveChart.Click

        Dim objDialog As New SaveFileDialog

        Try

            ' Plain string joining, so gstrAppPath must end with a path separator for this to
            ' point inside the Working folder.
            objDialog.InitialDirectory = gstrAppPath + "Working"

            objDialog.Filter = "(*.jpg)|*.jpg"

            objDialog.Title = "Salvar gráfico."

            ' The file is written before the clipboard copy. If the save fails, the copy is
            ' skipped and the catch shows the message.
            If objDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                '----------------------------------------------
                'Pega o arquivo selecionado
                '----------------------------------------------
                Dim MyFileName As String = objDialog.FileName

                '----------------------------------------------
                'Salva a figura
                '----------------------------------------------
                chartControl.ImageExporter.SaveToFile(MyFileName, New NSize(500, 400), Nevron.GraphicsCore.NResolution.ScreenResolution, New NJpegImageFormat())

                '----------------------------------------------
                'Copia a figura para o clip board
                '----------------------------------------------
                chartControl.ImageExporter.CopyToClipboard(New NJpegImageFormat)

            End If

        Catch ex As Exception

            ' Covers a failure in either the file export or the clipboard copy.
            MsgBox("Não foi possível salvar a figura.", MsgBoxStyle.Exclamation)

        End Try

    End Sub

    ''' <summary>
    ''' Unlike the minutes and hours boxes, a change of the days value does not rescale the X axis
    ''' here.
    ''' </summary>
    Private Sub nUDDias_ValueChanged(sender As Object, e As EventArgs) Handles nUDDias.ValueChanged

    End Sub

    ''' <summary>
    ''' Forwards to the shared handler, which reads all three options itself.
    ''' </summary>
    Private Sub optHoras_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optHoras.CheckedChanged

        optMinutos_CheckedChanged(sender, e)

    End Sub

    ''' <summary>
    ''' Forwards to the same shared handler as the hours option.
    ''' </summary>
    Private Sub optDias_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDias.CheckedChanged

        optMinutos_CheckedChanged(sender, e)

    End Sub

    Private Sub dtpDataFinal_CausesValidationChanged(sender As Object, e As EventArgs) Handles dtpDataFinal.CausesValidationChanged

    End Sub

#End Region

End Class
