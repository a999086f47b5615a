' Builds and drives a trend chart form on a Nevron chart control, covering series styling, start
' and stop of the online state, date and time range pickers, axis cursors, interactivity tools,
' axis reset, JPEG export and printing. Load runs Sub_LoadControls, which sets m_Chart and creates
' both axis cursors before any handler that uses them. Setting combo indexes and check boxes there
' raises their handlers. Shared state is m_Chart, the two cursors, primaryXAxis/primaryYAxis and
' the bit flags in gintOnLineStatus. Several handlers treat a disabled cmdIniciar as meaning the
' trend is running.
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports MathNet.Numerics
Imports Nevron.Chart.View
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D

Partial Public Class frmWTC211_Chart
    Inherits System.Windows.Forms.Form


#Region "Jeito Novo"

    ''' <summary>
    ''' Adds a new line series to m_Chart, so m_Chart must already be set by Sub_LoadControls. The
    ''' series is styled with darkColor for its border, marker border and marker fill.
    ''' </summary>
    Private Function CreateLineSeries(ByVal lightColor As Color, _
    ByVal darkColor As Color) As NLineSeries

        Dim line As NLineSeries
        ' The series is created inside the chart's own collection, so it is plotted from the
        ' moment this returns.
        line = m_Chart.Series.Add(SeriesType.Line)

        ' Setup line series.
        line.UseXValues = True
        ' UseXValues makes the series plot against explicit X values, such as OLE dates, rather
        ' than point indexes.
        line.BorderStyle.Color = darkColor

        ' Setup data label style.
        line.DataLabelStyle.Format = "<value> <label>"
        ' Labels print the point value followed by its label text, with no backplane behind the
        ' text.
        line.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
        ' A zero-pixel arrow stroke hides the connector line, while the 2.5% arrow length still
        ' offsets the label from its point.
        line.DataLabelStyle.ArrowStrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
        line.DataLabelStyle.ArrowLength = New NLength(2.5F, NRelativeUnit.ParentPercentage)

        'Define Font
        line.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8.0F)

        line.DataLabelStyle.Visible = True
        ' InflateMargins grows the plot margins around the series, so markers and labels at the
        ' edges are not cut off.
        line.InflateMargins = True

        ' Setup marker style.
        line.MarkerStyle.Visible = True

        line.MarkerStyle.BorderStyle.Color = darkColor
        line.MarkerStyle.FillStyle = New NColorFillStyle(darkColor)
        line.MarkerStyle.PointShape = PointShape.Cylinder
        ' Marker width and height are each 2% of the parent, so markers scale with the chart size
        ' instead of staying a fixed pixel size.
        line.MarkerStyle.Width = New NLength(2.0F, NRelativeUnit.ParentPercentage)
        line.MarkerStyle.Height = New NLength(2.0F, NRelativeUnit.ParentPercentage)

        Return line
    End Function

    ''' <summary>
    ''' Turns markers and value labels on or off independently on an existing series. For example,
    ''' passing True and False shows markers but hides the labels.
    ''' </summary>
    Private Function MostrarMarcador_Valor(ByVal line As NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)
        line.MarkerStyle.Visible = pblnMarcador
        line.DataLabelStyle.Visible = pblnValor

    End Function


    ''' <summary>
    ''' Starts logging only when bit 1 of gintOnLineStatus is set and a history file path has been
    ''' chosen. It then disables Start and History, enables Stop and sets bit 4.
    ''' </summary>
    Private Sub cmdIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click
        If (gintOnLineStatus And 1) = 0 Then
            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The Nothing check must come before the Length check, because reading Length on Nothing
        ' would throw.
        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf _
                   & vbCr & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf _
                   & vbCr & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        cmdIniciar.Enabled = False
        ' From here on, cmdIniciar.Enabled = False is the sign other handlers read as "running".
        cmdHistorico.Enabled = False
        cmdParar.Enabled = True
        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        gintOnLineStatus = gintOnLineStatus Or 4

    End Sub

    ''' <summary>
    ''' Clears bit 4 with And Not, leaving every other bit unchanged. For example, a status of 5
    ''' becomes 1.
    ''' </summary>
    Private Sub cmdParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParar.Click
        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        If cmdIniciar.Enabled Then
            ' An enabled Start button means nothing is running, so Stop does nothing.
            Exit Sub
        Else
            cmdIniciar.Enabled = True
            cmdHistorico.Enabled = True
            cmdParar.Enabled = False
        End If
        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
        gintOnLineStatus = gintOnLineStatus And Not (4)


    End Sub

    ''' <summary>
    ''' Gathers the ID and equipment name, then opens the history form with Show, which is modeless,
    ''' so this form stays usable.
    ''' </summary>
    Private Sub cmdHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click
        Dim aintID As Integer = 0
        Dim astrNomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(aintID, astrNomeEqui)
        frmHistorico.Show()
    End Sub

    ''' <summary>
    ''' Each picker handler rescales the X axis first and only then copies the picker value into its
    ''' field. Any read of that field during the rescale still sees the previous value.
    ''' </summary>
    Private Sub dtpDataInicial_ValueChanged(sender As Object, e As EventArgs) Handles dtpDataInicial.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtDataInicial = dtpDataInicial.Value
    End Sub

    Private Sub dtpTimeFinal_CausesValidationChanged(sender As Object, e As EventArgs) Handles dtpTimeFinal.CausesValidationChanged

    End Sub

    Private Sub dtpTimeFinal_Enter(sender As Object, e As EventArgs) Handles dtpTimeFinal.Enter

    End Sub

    Private Sub dtpTimeFinal_Invalidated(sender As Object, e As System.Windows.Forms.InvalidateEventArgs) Handles dtpTimeFinal.Invalidated

    End Sub

    ''' <summary>
    ''' Same order as the other picker handlers: rescale first, then store dtTimeFinal.
    ''' </summary>
    Private Sub dtpTimeFinal_ValueChanged(sender As Object, e As EventArgs) Handles dtpTimeFinal.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeFinal = dtpTimeFinal.Value
    End Sub

    Private Sub dtpDataFinal_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles dtpDataFinal.MouseDown

    End Sub

    Private Sub dtpDataFinal_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dtpDataFinal.Validating

    End Sub

    ''' <summary>
    ''' Same order: rescale first, then store dtDataFinal.
    ''' </summary>
    Private Sub dtpDataFinal_ValueChanged(sender As Object, e As EventArgs) Handles dtpDataFinal.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtDataFinal = dtpDataFinal.Value
    End Sub

    ''' <summary>
    ''' Same order: rescale first, then store dtTimeInicial.
    ''' </summary>
    Private Sub dtpTimeInicial_ValueChanged(sender As Object, e As EventArgs) Handles dtpTimeInicial.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeInicial = dtpTimeInicial.Value
    End Sub

    ''' <summary>
    ''' Shared ValueChanged handler for both cursors, so a move on either one refreshes both text
    ''' boxes.
    ''' </summary>
    Private Sub OnValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' The horizontal cursor value is an OLE Automation date number, turned back into a date
        ' for display.
        XAxisTextBox.Text = Date.FromOADate(m_HorizontalAxisCursor.Value)
        ' The vertical value is rounded to three decimals. For example, 12.34567 shows as 12.346.
        YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString
    End Sub

    ''' <summary>
    ''' fblnControlChart is True only while the pickers are initialised and the controls are loaded.
    ''' </summary>
    Private Sub frmWTC211_Chart_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        fblnControlChart = True

        ' adicionar valor na propriedade texto do campo do control com a data e hora do dia.
        dtpDataInicial.Value = Now
        dtpTimeFinal.Value = Now
        dtpDataFinal.Value = Now
        dtpTimeInicial.Value = Now

        ' The fields are copied again here because ValueChanged does not fire when a value is
        ' unchanged, so they would otherwise stay unset.
        dtDataInicial = Me.dtpDataInicial.Value
        dtTimeInicial = Me.dtpTimeInicial.Value

        dtDataFinal = Me.dtpDataFinal.Value
        dtTimeFinal = Me.dtpTimeFinal.Value

        ' Sub_LoadControls must run after the pickers are set. It creates m_Chart and the cursors
        ' that later handlers depend on.
        Call Sub_LoadControls()

        fblnControlChart = False
    End Sub

    ''' <summary>
    ''' Opens the history database with DAO. If table WTC211_Grafico has no Date_Time_Text field,
    ''' this adds a 255-character text field and fills it from Date_Time for every row.
    ''' </summary>
    Private Sub Sub_CheckFieldDate_Time_Text()

        Dim dbs As DAO.Database = Nothing
        Dim rs As DAO.Recordset = Nothing
        Try
            Application.UseWaitCursor = True

            ' The database path is the same history file that cmdIniciar requires to be chosen.
            dbs = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

            '@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@
            If Not (MOD_FunBool_CampoExistente(dbs, "WTC211_Grafico", "Date_Time_Text")) Then

                ' The field is added and backfilled only when it is missing. Once it exists, rows
                ' added later are not touched here.
                Mod_SubAdicionaCampo(dbs, "WTC211_Grafico", "Date_Time_Text", DAO.DataTypeEnum.dbText, 255, False, False, False)

                Dim sql As Object
                ' Rows are walked in ascending IndexTotal order, using a dynaset so that each row
                ' can be edited.
                sql = "SELECT * FROM WTC211_grafico ORDER BY IndexTotal ASC;"  'tabela principal
                rs = dbs.OpenRecordset(sql, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If Not rs.EOF Then
                    While Not rs.EOF
                        rs.Edit()
                        ' Assigning the Date_Time value to a text field stores it in text form.
                        rs.Fields("Date_Time_Text").Value = rs.Fields("Date_Time").Value
                        rs.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)

                        rs.MoveNext()
                    End While


                    rs.MoveLast(0)

                End If

                rs.Close()
                rs = Nothing
            End If

            'Fecha Banco de dados
            dbs.Close()
            dbs = Nothing
            '@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@@

            Application.UseWaitCursor = False

        Catch ex As Exception
            ' This restores the cursor so a failing database does not leave the wait cursor on,
            ' and reports the error.
            Application.UseWaitCursor = False
            ' Each close runs in its own Try, so a failure while closing cannot replace the
            ' original error in the message below.
            Try
                If rs IsNot Nothing Then rs.Close()
            Catch
            End Try
            Try
                If dbs IsNot Nothing Then dbs.Close()
            Catch
            End Try
            MsgBox("Não foi possível atualizar o campo Date_Time_Text do arquivo de histórico." & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)

        End Try

    End Sub
    ''' <summary>
    ''' Fills the combo boxes, gets the chart, creates the two axis cursors and selects the chart.
    ''' </summary>
    Private Sub Sub_LoadControls()
        ' Load combobox' items.
        Me.CursorPen.Items.Add("EAI0")
        Me.CursorPen.Items.Add("EAI1")
        Me.CursorPen.Items.Add("EAI2")
        Me.CursorPen.Items.Add("EAI3")
        Me.CursorPen.Items.Add("EAI4")
        Me.CursorPen.Items.Add("TAMB")

        ' Item order matches the Select Case indexes in
        ' InteractivityToolComboBox_SelectedIndexChanged.
        Me.InteractivityToolComboBox.Items.Add("None")
        Me.InteractivityToolComboBox.Items.Add("Data Zoom")
        Me.InteractivityToolComboBox.Items.Add("Data Cursor")
        Me.InteractivityToolComboBox.Items.Add("Scroll Bar")
        Me.InteractivityToolComboBox.Items.Add("Zoom")
        Me.InteractivityToolComboBox.Items.Add("Offset")

        ' The selected index of both snap-mode lists is cast straight to AxisValueSnapMode. The
        ' list order must therefore follow that enum's numeric values.
        Me.HorizontalAxisSnapModeComboBox.Items.Add("None")
        Me.HorizontalAxisSnapModeComboBox.Items.Add("Ruler")
        Me.HorizontalAxisSnapModeComboBox.Items.Add("Major ticks")
        Me.HorizontalAxisSnapModeComboBox.Items.Add("Minor ticks")
        Me.HorizontalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

        Me.VerticalAxisSnapModeComboBox.Items.Add("None")
        Me.VerticalAxisSnapModeComboBox.Items.Add("Ruler")
        Me.VerticalAxisSnapModeComboBox.Items.Add("Major ticks")
        Me.VerticalAxisSnapModeComboBox.Items.Add("Minor ticks")
        Me.VerticalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")


        ' Get the chart to work with.
        m_Chart = chartControl.Charts(0)

        ' Create cursors.
        m_HorizontalAxisCursor = New NAxisCursor
        m_HorizontalAxisCursor.BeginEndAxis = 0
        ' Both cursors share the one OnValueChanged handler.
        AddHandler m_HorizontalAxisCursor.ValueChanged, AddressOf Me.OnValueChanged

        m_VerticalAxisCursor = New NAxisCursor
        m_VerticalAxisCursor.BeginEndAxis = 2
        AddHandler m_VerticalAxisCursor.ValueChanged, AddressOf Me.OnValueChanged

        ' Setup other form controls.
        Me.MouseMoveCheckBox.Checked = True
        Me.CursorPen.SelectedIndex = 0
        Me.InteractivityToolComboBox.SelectedIndex = 0
        Me.HorizontalAxisSnapModeComboBox.SelectedIndex = 0
        Me.VerticalAxisSnapModeComboBox.SelectedIndex = 0

        ' Select the chart.
        Dim chart As NChart = chartControl.Charts(0)
        ' The controller's selection is reset to just this chart, so the interactivity tools act
        ' on it.
        chartControl.Controller.Selection.Clear()
        chartControl.Controller.Selection.Add(chart)
    End Sub

    ''' <summary>
    ''' Rebuilds cursor state from the form controls: snap modes, which Y axis carries the vertical
    ''' cursor, the mouse actions that move the cursors, and a new range selection.
    ''' </summary>
    Private Sub UpdateCursorFromControls()
        Try

            ' Setup the cursor snap mode depending on the coresponding combo box.
            m_HorizontalAxisCursor.AxisValueSnapMode = CType(Me.HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            m_VerticalAxisCursor.AxisValueSnapMode = CType(Me.VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)

            ' Clear previous cursors.
            If Me.primaryYAxis IsNot Nothing Then Me.primaryYAxis.Cursors.Clear()
            ' Every case differs only in the Y axis chosen. The X cursor always goes on PrimaryX.
            ' With no selection, meaning index -1, no case runs and the axes stay as they were.
            Select Case CursorPen.SelectedIndex
                Case 0
                    Me.primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    Me.primaryYAxis = m_RedAxis
                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()

                    Me.primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    Me.primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 1
                    Me.primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    Me.primaryYAxis = m_GreenAxis
                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()

                    Me.primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    Me.primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 2
                    Me.primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    Me.primaryYAxis = m_Gray
                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()

                    Me.primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    Me.primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 3
                    Me.primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    Me.primaryYAxis = m_Brown
                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()

                    Me.primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    Me.primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 4
                    Me.primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    Me.primaryYAxis = m_Black
                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()

                    Me.primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    Me.primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 5
                    Me.primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    Me.primaryYAxis = m_BlueAxis
                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()

                    Me.primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    Me.primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
            End Select

            ' Setup cursor to synchronized on mouse move.
            m_HorizontalAxisCursor.SynchronizeOnMouseAction = 0
            ' The flags are reset to 0 and then built up with Or, so unchecking a box really
            ' removes its action. For example, Down plus Move gives MouseDown Or MouseMove.
            m_VerticalAxisCursor.SynchronizeOnMouseAction = 0

            ' Setup cursor to synchronized on mouse down/mouse up.
            If Me.MouseDownCheckBox.Checked = True Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseDown
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseDown
            End If
            If Me.MouseUpCheckBox.Checked = True Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseUp
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseUp
            End If

            ' Setup cursor to be synchronized on mouse move.
            If Me.MouseMoveCheckBox.Checked = True Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseMove
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.MouseMove
            End If

            ' Clear range selections.
            Dim chart As NCartesianChart = chartControl.Charts(0)
            chart.RangeSelections.Clear()

            ' Create a range selection coupled with the value snap modes.
            Dim rangeSelection As New NRangeSelection
            rangeSelection.HorizontalAxisId = StandardAxis.PrimaryX
            rangeSelection.VerticalAxisId = StandardAxis.PrimaryY
            rangeSelection.HorizontalAxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            rangeSelection.VerticalAxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            chart.RangeSelections.Add(rangeSelection)
        Catch ex As Exception
            ' Any failure while rebuilding the cursors ends here with a generic message.
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by all three time-unit options, which also call it from their own handlers. Only the
    ''' numeric box for the checked unit is enabled, then the X scale is recomputed.
    ''' </summary>
    Private Sub optMinutos_CheckedChanged(sender As Object, e As EventArgs) Handles optMinutos.CheckedChanged
        'Atualiza condição do ctrl nO de Minutos

        If optMinutos.Checked Then
            ' Enabled states are set only here, whichever of the three options changed.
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

        ' Runs for both the option being checked and the one being unchecked, so the scale may be
        ' recomputed twice per switch.
        Call SubUpdateScalaTempoX()
    End Sub
    ''' <summary>
    ''' A change in the minutes count rescales the X axis right away.
    ''' </summary>
    Private Sub nUDMinutos_ValueChanged(sender As Object, e As EventArgs) Handles nUDMinutos.ValueChanged

        Call SubUpdateScalaTempoX()
    End Sub
    ''' <summary>
    ''' A change in the hours count rescales the X axis right away.
    ''' </summary>
    Private Sub nUDHoras_ValueChanged(sender As Object, e As EventArgs) Handles nUDHoras.ValueChanged

        Call SubUpdateScalaTempoX()
    End Sub

    ''' <summary>
    ''' Ignored while running, meaning cmdIniciar is disabled. Otherwise it shows or hides the scale
    ''' and redraws.
    ''' </summary>
    Private Sub chkShowScale_CheckedChanged(sender As Object, e As EventArgs) Handles chkShowScale.CheckedChanged
        ' Force an immediate repaint
        If Not (cmdIniciar.Enabled) Then
            Exit Sub
        End If


        ShowScale(chkShowScale.Checked)
        chartControl.Refresh()
    End Sub

    ''' <summary>
    ''' Enables paging on both primary axes, but only while stopped.
    ''' </summary>
    Private Sub chkScroll_CheckedChanged(sender As Object, e As EventArgs)
        If Not (cmdIniciar.Enabled) Then
            Exit Sub
        End If

        m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True
        m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True
        chartControl.Refresh()

    End Sub
    ''' <summary>
    ''' Each mouse press on the chart sets vertAxisCursor and horzAxisCursor, which are separate
    ''' from m_HorizontalAxisCursor and m_VerticalAxisCursor, to snap to minor ticks.
    ''' </summary>
    Private Sub chartControl_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles chartControl.MouseDown

        vertAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks
        horzAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks

    End Sub
    ''' <summary>
    ''' Builds the tool for the chosen index and makes it the controller's only tool. It relies on
    ''' primaryXAxis/primaryYAxis being set earlier by UpdateCursorFromControls. If they are
    ''' Nothing, the call fails into the Catch.
    ''' </summary>
    Private Sub InteractivityToolComboBox_SelectedIndexChanged(ByVal sender As System.Object,
                                                              ByVal e As System.EventArgs) _
                                                              Handles InteractivityToolComboBox.SelectedIndexChanged

        Try

            ' Select interactivity tool.
            Dim tool As NTool = Nothing

            Select Case Me.InteractivityToolComboBox.SelectedIndex

                Case 0
                    tool = New NAxisScrollTool

                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()
                Case 1
                    Dim scrollTool As New NAxisScrollTool
                    ' Tools.Clear further down removes everything added to the controller here, so
                    ' only the returned tool remains.
                    chartControl.Controller.Tools.Add(scrollTool)

                    Dim chart As NCartesianChart = chartControl.Charts(0)

                    tool = Me.m_DataZoomTool
                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()
                Case 2
                    ' Data Cursor is the only choice that attaches the two cursors. Every other
                    ' choice clears them.
                    tool = m_DataCursorTool
                    Me.primaryXAxis.Cursors.Add(Me.m_HorizontalAxisCursor)
                    Me.primaryYAxis.Cursors.Add(Me.m_VerticalAxisCursor)
                Case 3
                    ' Bit 4 is the running state set by cmdIniciar. The user is warned, but the
                    ' tool still changes.
                    If (gintOnLineStatus And 4) = 4 Then 'OnLine LOGING    
                        MsgBox("Esta função faz parar a atualização no gráfico, porem ainda continua em estado de logging!", MsgBoxStyle.Exclamation)

                    End If
                    tool = New NAxisScrollTool
                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()
                    ' The scroll bar and reset button appear only while stopped. While running,
                    ' they are hidden.
                    If (cmdIniciar.Enabled) Then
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
                    tool = New NZoomTool
                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()
                Case 5
                    tool = New NOffsetTool

                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()

            End Select

            ' Leaving the Scroll Bar choice always hides the X scroll bar and its reset button.
            If InteractivityToolComboBox.SelectedIndex <> 3 Then
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
            End If

            ' Replace all tools with a new one.
            chartControl.Controller.Tools.Clear()
            chartControl.Controller.Tools.Add(tool)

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
    ''' Reloads history data, clears the cursors, turns off paging on the primary Y axis and sets
    ''' that axis to a fixed range from fdbdMinValueXS to fdbdMaxValueXS.
    ''' </summary>
    Private Sub ResetAxesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetAxesButton.Click

        Application.UseWaitCursor = True

        Call SubHistoricoWTC211Chart()
        ' Despite its name, xAxis holds the primary Y axis, and that is the view reset below.
        Dim xAxis As NAxis = chartControl.Charts(0).Axis(StandardAxis.PrimaryY)

        ' Clear cursors.
        Me.primaryXAxis.Cursors.Clear()
        Me.primaryYAxis.Cursors.Clear()
        chartControl.Charts(0).Axis(StandardAxis.PrimaryY).PagingView.Enabled = False

        ' A zero-width range is widened by 10. For example, min = max = 5 becomes 5 to 15.
        If fdbdMinValueXS = fdbdMaxValueXS Then
            fdbdMaxValueXS = fdbdMinValueXS + 10
        End If

        ' Reset axes view.
        xAxis.View = New NRangeAxisView(New NRange1DD(fdbdMinValueXS, _
        fdbdMaxValueXS), True, True)

        chartControl.Refresh()
        Application.UseWaitCursor = False

    End Sub

    Private Sub chartControl_PaddingChanged(sender As Object, e As EventArgs) Handles chartControl.PaddingChanged

    End Sub

    ''' <summary>
    ''' Saves the chart as a 500 by 400 JPEG at screen resolution to the chosen file, then also
    ''' copies a JPEG to the clipboard.
    ''' </summary>
    Private Sub cmdSaveChart_Click(sender As Object, e As EventArgs) Handles cmdSaveChart.Click
        Using SaveFileDialog1 As New SaveFileDialog()
            Try

                ' The folder name is appended straight to gstrAppPath, with no separator added.
                SaveFileDialog1.InitialDirectory = gstrAppPath & "Working"
                SaveFileDialog1.Filter = "(*.jpg)|*.jpg"
                SaveFileDialog1.Title = "Salvar gráfico."

                Dim property_arquivo As String

                If SaveFileDialog1.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                    'Salva o nome completo do arquivo
                    property_arquivo = SaveFileDialog1.FileName

                    ' A failure in either the save or the copy shows the same message.
                    chartControl.ImageExporter.SaveToFile(property_arquivo, New NSize(500, 400), NResolution.ScreenResolution, New NJpegImageFormat)
                    chartControl.ImageExporter.CopyToClipboard(New NJpegImageFormat())



                End If

            Catch ex As Exception
                MsgBox("Não foi possível salvar a figura.", MsgBoxStyle.Exclamation)

            End Try
        End Using
    End Sub

    Private Sub nUDDias_ValueChanged(sender As Object, e As EventArgs) Handles nUDDias.ValueChanged

    End Sub

    ''' <summary>
    ''' Delegates to the shared option handler.
    ''' </summary>
    Private Sub optHoras_CheckedChanged(sender As Object, e As EventArgs) Handles optHoras.CheckedChanged
        optMinutos_CheckedChanged(sender, e)

    End Sub

    ''' <summary>
    ''' Delegates to the shared option handler.
    ''' </summary>
    Private Sub optDias_CheckedChanged(sender As Object, e As EventArgs) Handles optDias.CheckedChanged
        optMinutos_CheckedChanged(sender, e)
    End Sub

    Private Sub dtpDataFinal_CausesValidationChanged(sender As Object, e As EventArgs) Handles dtpDataFinal.CausesValidationChanged

    End Sub


    ''' <summary>
    ''' Prints one page inside the margin bounds: a header line at the top, the chart in the middle
    ''' and a footer line at the bottom.
    ''' </summary>
    Private Sub OnPrintPage(ByVal sender As Object, ByVal ev As PrintPageEventArgs)

        Dim rcPageBounds As RectangleF = New RectangleF(ev.MarginBounds.Left, _
        ev.MarginBounds.Top, ev.MarginBounds.Width, ev.MarginBounds.Height)

        ' Draw the header.
        Dim strHeader As String = "Custom Header"
        Dim strFooter As String = "Custom Footer"
        Dim font As Font = New Font("Arial", 15)
        Dim brush As Brush = New SolidBrush(Color.Black)
        Dim szHeader As SizeF = ev.Graphics.MeasureString(strHeader, font)
        Dim szFooter As SizeF = ev.Graphics.MeasureString(strFooter, font)

        Dim rcHeader As RectangleF = New RectangleF(rcPageBounds.Left, _
        rcPageBounds.Top, rcPageBounds.Width, _
        szHeader.Height)
        ev.Graphics.DrawString(strHeader, font, brush, rcHeader)

        ' Draw the chart.
        Dim rcChartBounds As NRectangleF = New NRectangleF(rcPageBounds.Left, _
                               rcHeader.Bottom, rcPageBounds.Width, rcPageBounds.Height - szHeader.Height - szFooter.Height)

        Dim chartView As NChartPrintView = New NChartPrintView(chartControl.Document, ev.Graphics)
        chartView.Print(rcChartBounds)
        ' The print view is disposed right after drawing, since it wraps this page's Graphics.
        chartView.Dispose()

        ' Draw the footer.
        Dim rcFooter As RectangleF = New RectangleF(rcPageBounds.Left, _
        rcPageBounds.Bottom - szFooter.Height, rcPageBounds.Width, szFooter.Height)
        ev.Graphics.DrawString(strFooter, font, brush, rcFooter)

        ' Dispose of system resources.
        font.Dispose()
        brush.Dispose()

    End Sub



#End Region

End Class
