' Drives the history chart form: it prepares the time pickers and cursor controls on load,
' attaches the two Nevron axis cursors to the axes chosen by the pen combo, and reacts to option,
' checkbox and picker changes by rebuilding the time scale or redrawing. Sub_LoadControls must run
' before UpdateCursorFromControls, because it fills the combos and creates m_Chart,
' m_HorizontalAxisCursor and m_VerticalAxisCursor. Each routine that needs the equipment calls
' Sub_GetIDandNomeEqui, and an ID of 5 switches the form to sixteen channels instead of ten.
' Sub_CheckFieldDate_Time_Text works separately on the Access history file through DAO.
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Math
Imports System.Threading.Thread
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore

Partial Public Class frmWUI211_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs whenever the start-time picker changes, including when the Load handler sets it to Now.
    ''' </summary>
    Private Sub dtpTimeInicial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeInicial.ValueChanged


        ' The time scale is rebuilt before dtTimeInicial is refreshed, so at the moment of this
        ' call the field still holds the previous start time, and only the picker carries the new
        ' one.
        SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeInicial = dtpTimeInicial.Value

    End Sub

    ''' <summary>
    ''' Shared ValueChanged handler for both cursors, so moving either one refreshes both text
    ''' boxes.
    ''' </summary>
    Private Sub OnValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' The horizontal cursor's value is read as an OLE Automation date number and converted
        ' back to a DateTime for display, which implies the bottom axis carries time as OA dates.
        XAxisTextBox.Text = DateTime.FromOADate(CType(m_HorizontalAxisCursor, NValueAxisMarker).Value)
        ' The vertical value is rounded to three decimals for display, so for example 12.34567
        ' shows as 12.346.
        YAxisTextBox.Text = System.Math.Round(CType(m_VerticalAxisCursor, NValueAxisMarker).Value, 3).ToString()

    End Sub

    ''' <summary>
    ''' fblnControlChart is raised for the whole setup and lowered at the end; setting the pickers
    ''' below raises their ValueChanged events, including dtpTimeInicial_ValueChanged, while the
    ''' flag is still True.
    ''' </summary>
    Private Sub frmWUI211_Chart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fblnControlChart = True
        dtpDataInicial.Value = Now
        dtpTimeFinal.Value = Now
        dtpDataFinal.Value = Now
        dtpTimeInicial.Value = Now

        ' The module fields copy the picker values only after all four pickers are set, so they
        ' start equal to the current moment.
        dtDataInicial = dtpDataInicial.Value
        dtTimeInicial = dtpTimeInicial.Value
        dtDataFinal = dtpDataFinal.Value
        dtTimeFinal = dtpTimeFinal.Value

        ' Fills the combos and creates the cursors; it must run once per form, because each call
        ' adds the combo items again.
        Sub_LoadControls()

        fblnControlChart = False
    End Sub

    ''' <summary>
    ''' Adds Date_Time_Text to this equipment's _Grafico table when it is missing, then copies
    ''' Date_Time into it for every row. Any error resets the wait cursor and is shown.
    ''' </summary>
    Private Sub Sub_CheckFieldDate_Time_Text()
        'Esta subrotina verifica e atualiza o campo DATA_TIME_TEXT na tabela de Grafico

        Dim db As DAO.Database = Nothing
        ' Both DAO objects start as Nothing so the Finally block can tell which ones were actually
        ' opened.
        Dim rs As DAO.Recordset = Nothing
        Try
            'icone de processo na barra temporal
            Application.UseWaitCursor = True

            'Cria conexao com o Banco para escrever na tabela 
            Dim numIDEqui As Integer = 0
            ' Filled by Sub_GetIDandNomeEqui; the table name is the equipment name with a _Grafico
            ' suffix, wrapped in brackets so names with spaces still work in SQL.
            Dim strNomeEqui As String = ""

            Call Sub_GetIDandNomeEqui(numIDEqui, strNomeEqui)

            ' The database is the history file whose path is held in gstructDadosTrend.
            db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

            'verifica se o campo Date_time_Text está presente na tabela Grafico
            If MOD_FunBool_CampoExistente(db, "[" & strNomeEqui & "_Grafico]", "Date_Time_Text") = False Then

                'adiciona o campo na tabela 
                Call Mod_DataBase.Mod_SubAdicionaCampo(db, "[" & strNomeEqui & "_Grafico]", "Date_Time_Text", DAO.DataTypeEnum.dbText, 255, False, False, False)

                ' Rows are walked in IndexTotal order. The copy happens only in the same call that
                ' creates the column, so rows added after the column exists are not backfilled by
                ' this routine.
                Dim mSQL As Object = "SELECT * FROM [" & strNomeEqui & "_Grafico]" & " ORDER BY IndexTotal ASC;"

                ' A dynaset is needed because the loop edits each row in place.
                rs = db.OpenRecordset(mSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                ' On an empty table the column is still added, but there is nothing to copy.
                If rs.EOF = False Then
                    Do While rs.EOF = False
                        ' Edit, assign, Update is the DAO sequence for changing one row, and each
                        ' Update writes that row before MoveNext.
                        rs.Edit()
                        'copiando a tag
                        rs.Fields("Date_Time_Text").Value = _
                            rs.Fields("Date_Time").Value
                        rs.Update()
                        rs.MoveNext()
                    Loop

                    rs.MoveLast()
                End If
            End If

            'desativa icone de processo no maoudse
            Application.UseWaitCursor = False


        Catch ex As Exception
            'desativa icone de processo no maoudse
            Application.UseWaitCursor = False
            ' Any failure, whether opening the file, adding the column or updating a row, ends up
            ' here with the message text. Rows already updated stay written.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            ' Runs on both success and failure, closing the recordset before its database.
            If rs IsNot Nothing Then rs.Close()
            If db IsNot Nothing Then db.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Builds every list whose index is later read by UpdateCursorFromControls, creates the two
    ''' cursors and selects the first chart, so the order of the items added here is part of the
    ''' contract with that routine.
    ''' </summary>
    Private Sub Sub_LoadControls()
        Dim numIDEqui As Integer = 0
        Dim strNomeEqui As String = ""

        ' The equipment ID decides how many channel entries the pen combo gets.
        Call Sub_GetIDandNomeEqui(numIDEqui, strNomeEqui)


        ' Cursor pen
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
        ' With ID 5 the combo holds 17 entries (Canal 1 to 16 plus Temp Amb), otherwise 11. The
        ' Temp Amb entry is therefore index 16 or index 10, matching the final Case of each branch
        ' in UpdateCursorFromControls.
        If numIDEqui = 5 Then
            Me.CursorPen.Items.Add("Canal 11")
            Me.CursorPen.Items.Add("Canal 12")
            Me.CursorPen.Items.Add("Canal 13")
            Me.CursorPen.Items.Add("Canal 14")
            Me.CursorPen.Items.Add("Canal 15")
            Me.CursorPen.Items.Add("Canal 16")
        End If
        Me.CursorPen.Items.Add("Temp Amb")

        ' Interactivity tool
        Me.InteractivityToolComboBox.Items.Add("None")
        Me.InteractivityToolComboBox.Items.Add("Data Zoom")
        Me.InteractivityToolComboBox.Items.Add("Data Cursor")
        Me.InteractivityToolComboBox.Items.Add("Scroll Bar")
        Me.InteractivityToolComboBox.Items.Add("Zoom")
        Me.InteractivityToolComboBox.Items.Add("Offset")

        ' Axis snap modes
        Me.HorizontalAxisSnapModeComboBox.Items.Add("None")
        Me.HorizontalAxisSnapModeComboBox.Items.Add("Ruler")
        Me.HorizontalAxisSnapModeComboBox.Items.Add("Major ticks")
        Me.HorizontalAxisSnapModeComboBox.Items.Add("Minor ticks")
        Me.HorizontalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

        ' Same ordering rule as the horizontal list, because this SelectedIndex is also cast
        ' directly.
        Me.VerticalAxisSnapModeComboBox.Items.Add("None")
        Me.VerticalAxisSnapModeComboBox.Items.Add("Ruler")
        Me.VerticalAxisSnapModeComboBox.Items.Add("Major ticks")
        Me.VerticalAxisSnapModeComboBox.Items.Add("Minor ticks")
        Me.VerticalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

        ' Only the first chart of the control is used; every axis lookup later goes through this
        ' field.
        m_Chart = Me.chartControl.Charts(0)

        ' Horizontal axis cursor
        m_HorizontalAxisCursor = New NAxisCursor()
        ' The horizontal cursor spans along the left Y axis, and UpdateCursorFromControls later
        ' attaches it to the bottom X axis, so its value is an X position.
        m_HorizontalAxisCursor.BeginEndAxis = Fix(StandardAxis.LeftY)

        AddHandler DirectCast(m_HorizontalAxisCursor, NValueAxisMarker).ValueChanged, New EventHandler(AddressOf Me.OnValueChanged)

        ' Vertical axis cursor
        m_VerticalAxisCursor = New NAxisCursor()
        ' The vertical cursor mirrors this: it spans the bottom X axis and is attached to
        ' whichever Y axis the pen selects.
        m_VerticalAxisCursor.BeginEndAxis = Fix(StandardAxis.BottomX)

        AddHandler DirectCast(m_VerticalAxisCursor, NValueAxisMarker).ValueChanged, New EventHandler(AddressOf Me.OnValueChanged)

        ' Mouse-move tracking is on by default, so the cursors follow the pointer once they are
        ' synchronized.
        Me.MouseMoveCheckBox.Checked = True

        ' Index 0 is the first entry in each list: Canal 1, None, and the first snap mode.
        Me.CursorPen.SelectedIndex = 0
        Me.InteractivityToolComboBox.SelectedIndex = 0
        Me.HorizontalAxisSnapModeComboBox.SelectedIndex = 0
        Me.VerticalAxisSnapModeComboBox.SelectedIndex = 0

        Dim selectedNode As NChart = Me.chartControl.Charts(0)
        ' Clearing first leaves the first chart as the only selected node.
        Me.chartControl.Controller.Selection.Clear()
        Me.chartControl.Controller.Selection.Add(selectedNode)

    End Sub

    ''' <summary>
    ''' Re-attaches the two shared cursors to the axes of the selected pen, then applies the snap
    ''' modes, the mouse synchronization flags and a fresh range selection, using the current state
    ''' of the form's controls.
    ''' </summary>
    Private Sub UpdateCursorFromControls()

        Try


            
            Dim numIDEqui As Integer = 0
            Dim strNomeEqui As String = ""

            ' The ID is fetched again on each call, so the index-to-axis table below follows the
            ' current equipment.
            Call Sub_GetIDandNomeEqui(numIDEqui, strNomeEqui)


            ' Direct index-to-enum cast; it depends on the combo order set in Sub_LoadControls.
            m_HorizontalAxisCursor.AxisValueSnapMode = CType(Me.HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            m_VerticalAxisCursor.AxisValueSnapMode = CType(Me.VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)


            ' Channels 1 and 2 use the chart's standard LeftY and RightY axes, and later channels
            ' use the custom axes held in the m_Ax fields. With ID 5, indexes 2 to 15 map to C3 to
            ' C16 and index 16 is the temperature axis.
            If numIDEqui = 5 Then
                ' An index that matches no Case, such as -1 when nothing is selected, leaves the
                ' axes and cursors as they were.
                Select Case Me.CursorPen.SelectedIndex

                    Case 0
                        primaryXAxis = m_Chart.Axis(StandardAxis.BottomX)
                        primaryYAxis = m_Chart.Axis(StandardAxis.LeftY)

                        ' Clearing before adding keeps a cursor from being attached twice to the
                        ' same axis when the same pen is chosen again.
                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()


                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 1
                        primaryXAxis = m_Chart.Axis(StandardAxis.BottomX)
                        primaryYAxis = m_Chart.Axis(StandardAxis.RightY)

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()


                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                    Case 2
                        primaryXAxis = m_Chart.Axis(StandardAxis.BottomX)
                        primaryYAxis = m_AxDarkCyan_C3
                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()


                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 3
                        primaryXAxis = m_Chart.Axis(StandardAxis.BottomX)
                        primaryYAxis = m_AxDarkGoldenrod_C4

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()


                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 4
                        primaryXAxis = m_Chart.Axis(StandardAxis.BottomX)
                        primaryYAxis = m_AxDarkGray_C5

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()


                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                    Case 5
                        primaryXAxis = m_Chart.Axis(StandardAxis.BottomX)
                        primaryYAxis = m_AxDarkGreen_C6

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()


                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 6
                        primaryXAxis = m_Chart.Axis(StandardAxis.BottomX)
                        primaryYAxis = m_AxDarkKhaki_C7

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()


                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                    Case 7
                        primaryXAxis = m_Chart.Axis(StandardAxis.BottomX)
                        primaryYAxis = m_AxDarkMagenta_C8

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()


                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 8
                        primaryXAxis = m_Chart.Axis(StandardAxis.BottomX)
                        primaryYAxis = m_AxDarkOrange_C9

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()


                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                    Case 9
                        primaryXAxis = m_Chart.Axis(StandardAxis.BottomX)
                        primaryYAxis = m_AxDarkRed_C10

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()


                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 10
                        primaryXAxis = m_Chart.Axis(StandardAxis.BottomX)
                        primaryYAxis = m_AxDarkSalmon_C11

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()


                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 11
                        primaryXAxis = m_Chart.Axis(StandardAxis.BottomX)
                        primaryYAxis = m_AxDarkSeaGreen_C12

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()


                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 12
                        primaryXAxis = m_Chart.Axis(StandardAxis.BottomX)
                        primaryYAxis = m_AxDarkTurquoise_C13

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()


                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 13
                        primaryXAxis = m_Chart.Axis(StandardAxis.BottomX)
                        primaryYAxis = m_AxDarkViolet_C14

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()


                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                    Case 14
                        primaryXAxis = m_Chart.Axis(StandardAxis.BottomX)
                        primaryYAxis = m_AxDeepPink_C15

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()


                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 15
                        primaryXAxis = m_Chart.Axis(StandardAxis.BottomX)
                        primaryYAxis = m_AxLightBlue_C16

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()


                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 16
                        primaryXAxis = m_Chart.Axis(StandardAxis.BottomX)
                        primaryYAxis = m_AxMagenta_TEMP

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()


                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                End Select
            Else
                ' Without ID 5 only ten channels exist, so index 10 is already the temperature
                ' axis rather than C11.
                Select Case Me.CursorPen.SelectedIndex

                    Case 0
                        primaryXAxis = m_Chart.Axis(StandardAxis.BottomX)
                        primaryYAxis = m_Chart.Axis(StandardAxis.LeftY)

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()


                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 1
                        primaryXAxis = m_Chart.Axis(StandardAxis.BottomX)
                        primaryYAxis = m_Chart.Axis(StandardAxis.RightY)

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()


                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                    Case 2
                        primaryXAxis = m_Chart.Axis(StandardAxis.BottomX)
                        primaryYAxis = m_AxDarkCyan_C3
                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()


                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 3
                        primaryXAxis = m_Chart.Axis(StandardAxis.BottomX)
                        primaryYAxis = m_AxDarkGoldenrod_C4

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()


                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 4
                        primaryXAxis = m_Chart.Axis(StandardAxis.BottomX)
                        primaryYAxis = m_AxDarkGray_C5

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()


                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                    Case 5
                        primaryXAxis = m_Chart.Axis(StandardAxis.BottomX)
                        primaryYAxis = m_AxDarkGreen_C6

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()


                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 6
                        primaryXAxis = m_Chart.Axis(StandardAxis.BottomX)
                        primaryYAxis = m_AxDarkKhaki_C7

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()


                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                    Case 7
                        primaryXAxis = m_Chart.Axis(StandardAxis.BottomX)
                        primaryYAxis = m_AxDarkMagenta_C8

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()


                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Case 8
                        primaryXAxis = m_Chart.Axis(StandardAxis.BottomX)
                        primaryYAxis = m_AxDarkOrange_C9

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()


                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                    Case 9
                        primaryXAxis = m_Chart.Axis(StandardAxis.BottomX)
                        primaryYAxis = m_AxDarkRed_C10

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()


                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                    Case 10
                        primaryXAxis = m_Chart.Axis(StandardAxis.BottomX)
                        primaryYAxis = m_AxMagenta_TEMP

                        primaryXAxis.Cursors.Clear()
                        primaryYAxis.Cursors.Clear()


                        primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                        primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                End Select


            End If

            ' Resetting to 0 rebuilds the flags from the checkboxes alone. For example, with Down
            ' and Move checked, the result is MouseAction.Down Or MouseAction.Move.
            m_HorizontalAxisCursor.SynchronizeOnMouseAction = 0
            m_VerticalAxisCursor.SynchronizeOnMouseAction = 0

            If Me.MouseDownCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Down
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Down
            End If
            If Me.MouseUpCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Up
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Up
            End If
            If Me.MouseMoveCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Move
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Move
            End If

            ' Add a range selection
            Dim cartesianChart As NCartesianChart = DirectCast(Me.chartControl.Charts(0), NCartesianChart)
            ' Clearing first keeps exactly one range selection after each call.
            cartesianChart.RangeSelections.Clear()

            Dim rangeSelection As NRangeSelection = New NRangeSelection()
            ' The range selection always uses the bottom X and left Y axes, whichever pen the
            ' cursors follow.
            rangeSelection.HorizontalAxisId = Fix(StandardAxis.BottomX)
            rangeSelection.VerticalAxisId = Fix(StandardAxis.LeftY)
            rangeSelection.HorizontalAxisValueSnapMode = CType(Me.HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            rangeSelection.VerticalAxisValueSnapMode = CType(Me.VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            cartesianChart.RangeSelections.Add(rangeSelection)

        Catch ex As Exception
            ' Any exception in this routine ends here, and only a fixed message is shown, so the
            ' real cause is not displayed.
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try

    End Sub


    REM-----------verifica dos campos da tela----------------
    Private Sub optMinutos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMinutos.CheckedChanged

        ' Bound to all three options, so this handler also runs when optHoras or the third option
        ' is picked.
        If optMinutos.Checked Then
            ' One of the three numeric boxes is enabled at a time; the last branch enables nUDDias
            ' whenever neither optMinutos nor optHoras is checked.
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

        ' The scale is recomputed after the boxes are enabled or disabled, so it sees the current
        ' selection.
        SubUpdateScalaTempoX()

    End Sub
    Private Sub nUDMinutos_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDMinutos.ValueChanged

        ' Any change to the minutes count rebuilds the time scale straight away.
        SubUpdateScalaTempoX()

    End Sub
    Private Sub nUDHoras_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDHoras.ValueChanged

        ' Same as the minutes box, for the hours count.
        SubUpdateScalaTempoX()

    End Sub
    Private Sub chkShowScale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowScale.CheckedChanged

        ' The change reaches the chart only while cmdIniciar is enabled; at other times the
        ' checkbox can flip without any effect on the axes.
        If Me.cmdIniciar.Enabled = True Then
            ShowScale(chkShowScale.Checked)
            chartControl.Refresh()
        Else
        End If

    End Sub
    ''' <summary>
    ''' While cmdIniciar is enabled, paging is switched on for the bottom X and left Y axes, and the
    ''' chart is then redrawn.
    ''' </summary>
    Private Sub chkScroll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If Me.cmdIniciar.Enabled = True Then
            m_Chart.Axis(StandardAxis.BottomX).PagingView.Enabled = True
            m_Chart.Axis(StandardAxis.LeftY).PagingView.Enabled = True
            chartControl.Refresh()
        Else
        End If

    End Sub
    Private Sub chartControl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartControl.MouseDown

        ' The value 3 is what the SelectedIndex cast in UpdateCursorFromControls would produce for
        ' the fourth snap-mode entry; here it is set on vertAxisCursor and horzAxisCursor, which
        ' are separate fields from the m_ cursors attached to the axes.
        vertAxisCursor.AxisValueSnapMode = CType(3, AxisValueSnapMode)
        horzAxisCursor.AxisValueSnapMode = CType(3, AxisValueSnapMode)

    End Sub
End Class
