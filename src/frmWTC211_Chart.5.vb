' Drives a trend chart form: recording start and stop, the time pickers and time-unit options, the
' cursor and interactivity settings, image export and printing. Recording state is kept as bit
' flags in gintOnLineStatus. Bit 1 must be set before recording can start, and bit 4 is set while
' recording and cleared on stop. While recording, cmdIniciar is disabled, and several handlers
' test cmdIniciar.Enabled to skip changes to scale, paging and scroll bars. The load handler fills
' the combo boxes and creates the two axis cursors, whose selection handlers then attach those
' cursors to the chosen axes through UpdateCursorFromControls.
Imports DAO
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.Chart.View
Imports Nevron.GraphicsCore
Imports System.ComponentModel
Imports System.Drawing.Printing

Partial Public Class frmWTC211_Chart
    Inherits System.Windows.Forms.Form

#Region "Estructuras"
#End Region

#Region "Inicio Acciones"

#Region "CreateLineSeries"


    ''' <summary>
    ''' Adds a new line series to m_Chart and returns it already styled. It plots by explicit X
    ''' values, draws borders and cylinder markers in darkColor, and shows an 8-point Arial label
    ''' with value and label text. The label arrow has zero stroke width. Marker width and height
    ''' are each 2% of the parent, so markers scale with the chart. The series is already in
    ''' m_Chart.Series when returned, so callers only fill its data.
    ''' </summary>
    Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As NLineSeries
        Dim result As NLineSeries = CType(m_Chart.Series.Add(SeriesType.Line), NLineSeries)
        result.UseXValues = True
        result.BorderStyle.Color = darkColor
        ' The label format prints the point's value followed by its label text, separated by one
        ' space.
        result.DataLabelStyle.Format = "<value> <label>"
        result.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
        result.DataLabelStyle.ArrowStrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
        result.DataLabelStyle.ArrowLength = New NLength(2.5, NRelativeUnit.ParentPercentage)
        result.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8)
        result.DataLabelStyle.Visible = True
        ' Inflating margins keeps the markers and labels of the end points inside the plot area
        ' instead of clipping them at the axis edges.
        result.InflateMargins = True
        result.MarkerStyle.Visible = True
        result.MarkerStyle.BorderStyle.Color = darkColor
        result.MarkerStyle.FillStyle = New NColorFillStyle(darkColor)
        result.MarkerStyle.PointShape = PointShape.Cylinder
        result.MarkerStyle.Width = New NLength(2, NRelativeUnit.ParentPercentage)
        result.MarkerStyle.Height = New NLength(2, NRelativeUnit.ParentPercentage)
        Return result
    End Function

#End Region

#Region "MottrarMarcador"

    ''' <summary>
    ''' Toggles marker and data-label visibility of one line series independently. For example,
    ''' passing True and False shows the markers but hides the value labels.
    ''' </summary>
    Private Function MostrarMarcador_Valor(ByVal line As NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)
        line.MarkerStyle.Visible = pblnMarcador
        line.DataLabelStyle.Visible = pblnValor
    End Function

#End Region

#Region "cmdIniciar"

    ''' <summary>
    ''' Starts recording only if bit 1 of gintOnLineStatus is set and a history file path has been
    ''' chosen. Otherwise it shows a message and changes nothing.
    ''' </summary>
    Private Sub cmdIniciar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click
        'Condiciones para sair do Iniciar
        If (gintOnLineStatus And 1) = 0 Then
            ' The message text is looked up with the current language index added to a fixed base,
            ' so each language reads its own entry.
            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The Nothing test must come before the Length test, because reading Length on a Nothing
        ' path would throw.
        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        'cmdStart colocamos como false para não oprimir novamente o botão.
        cmdIniciar.Enabled = False
        ' History selection is locked while recording, and only cmdParar stays usable to end it.
        cmdHistorico.Enabled = False
        cmdParar.Enabled = True

        'Definimos o estado de Trend como Gravando.
        gintOnLineStatus = gintOnLineStatus Or 4
    End Sub

#End Region

#End Region

#Region "Destroi Acciones"

#Region "cmdStop"

    ''' <summary>
    ''' Stops recording by restoring the buttons and clearing bit 4 of gintOnLineStatus, leaving the
    ''' other bits as they were.
    ''' </summary>
    Private Sub cmdParar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdParar.Click
        '###################################################################################################
        'Esta función para de armazenar os dados em DBO
        '###################################################################################################

        If cmdIniciar.Enabled = True Then Exit Sub

        ' Guarded by the check above, this runs only while recording is active, that is, while
        ' cmdIniciar is disabled.
        cmdIniciar.Enabled = True
        cmdHistorico.Enabled = True
        cmdParar.Enabled = False

        ' Masking with Not 4 clears only the recording bit. For example, a status of 5 (online 1
        ' plus recording 4) becomes 1, so the online flag survives the stop.
        gintOnLineStatus = gintOnLineStatus And (Not 4)

    End Sub

#End Region

#End Region

#Region "Botão Histórico"

    ''' <summary>
    ''' Calls Sub_GetIDandNomeEqui with two local variables before opening frmHistorico, where the
    ''' user chooses the history file.
    ''' </summary>
    Private Sub cmdHistorico_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click
        Dim pintID As Integer = 0
        Dim pstrNomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(pintID, pstrNomeEqui)
        frmHistorico.Show()
    End Sub

#End Region

#Region "dtpDataInicial"

    ''' <summary>
    ''' Each of the four date and time pickers follows this same pattern: it recalculates the X time
    ''' scale, then copies the picker's value into its matching dt field.
    ''' </summary>
    Private Sub dtpDataInicial_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDataInicial.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtDataInicial = dtpDataInicial.Value
    End Sub

#End Region

#Region "dtpDataFinal"

#Region "dtpDataFinal_CausesValidationChanged"

    Private Sub dtpTimeFinal_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.CausesValidationChanged

    End Sub

#End Region

#Region "dtpDataFinal_Enter"

    Private Sub dtpTimeFinal_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.Enter

    End Sub

#End Region

#Region "dtpDataFinal_Invalidated"

    Private Sub dtpTimeFinal_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles dtpTimeFinal.Invalidated

    End Sub

#End Region

    ''' <summary>
    ''' Same pattern as the start date picker, for the final time.
    ''' </summary>
    Private Sub dtpTimeFinal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeFinal = dtpTimeFinal.Value
    End Sub

#End Region

#Region "dtpDataFinal"

#Region "dtpDataFinal_MouseDown"

    Private Sub dtpDataFinal_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dtpDataFinal.MouseDown

    End Sub

#End Region

#Region "dtpDataFinal_Validating"

    Private Sub dtpDataFinal_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpDataFinal.Validating

    End Sub

#End Region

#Region "dtpDataFinal_ValueChanged"

    ''' <summary>
    ''' Same pattern as the start date picker, for the final date.
    ''' </summary>
    Private Sub dtpDataFinal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDataFinal.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtDataFinal = dtpDataFinal.Value
    End Sub

#End Region

#End Region

#Region "Time Inicial"

#Region "dtpTimeInicial_ValueChanged"

    ''' <summary>
    ''' Same pattern as the start date picker, for the initial time.
    ''' </summary>
    Private Sub dtpTimeInicial_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeInicial.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeInicial = dtpTimeInicial.Value
    End Sub

#End Region

#End Region

#Region "Eventos do Gráfico"

    ''' <summary>
    ''' Shared by both axis cursors, so whichever cursor moves, both text boxes are refreshed
    ''' together.
    ''' </summary>
    Private Sub OnValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' The horizontal cursor value is read as an OLE Automation date, whose fractional part is
        ' the time of day. For example, a fraction of 0.5 shows noon.
        XAxisTextBox.Text = CType(DateTime.FromOADate(m_HorizontalAxisCursor.Value), String)
        ' The vertical value is rounded to three decimals, so 12.34567 is shown as 12.346.
        YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString
    End Sub


#End Region

#Region "frmNevronChart_Load"

    ''' <summary>
    ''' Initialises the form. fblnControlChart stays True while the pickers and controls are being
    ''' set up, and is reset to False at the end.
    ''' </summary>
    Private Sub frmWTC211_Chart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Setting the pickers below raises their ValueChanged handlers, which run
        ' SubUpdateScalaTempoXFromDateTimePicker during setup.
        fblnControlChart = True

        dtpDataInicial.Value = Now()
        dtpTimeFinal.Value = Now()
        dtpDataFinal.Value = Now()
        dtpTimeInicial.Value = Now()

        ' The fields are assigned again explicitly. If a picker already held the same value, no
        ' ValueChanged event fires and its handler would not have set the field.
        dtDataInicial = dtpDataInicial.Value
        dtTimeInicial = dtpTimeInicial.Value

        dtDataFinal = dtpDataFinal.Value
        dtTimeFinal = dtpTimeFinal.Value

        ' Sub_LoadControls runs after the dates are set, because its combo-box selections raise
        ' handlers that redraw the chart.
        Call Sub_LoadControls()

        fblnControlChart = False

    End Sub


#End Region

#Region "Sub_CheckFieldDate_Time_Text"

    ''' <summary>
    ''' Upgrades the history database to the layout with a text copy of the timestamp. If table
    ''' WTC211_Grafico lacks the Date_Time_Text field, the field is added as a 255-character text
    ''' field, and then every row's Date_Time value is copied into it. If the field already exists,
    ''' no rows are touched.
    ''' </summary>
    Private Sub Sub_CheckFieldDate_Time_Text()

        '####################################################################################
        'Sub criada para verificar se a database do dia foi criada pela interface V2.00
        'Caso não exista o campo em questão ele é automáticamente criado
        '####################################################################################

        Dim DBO As DAO.Database = Nothing
        Try
            System.Windows.Forms.Application.UseWaitCursor = True
            ' If the history path is Nothing or cannot be opened, the exception lands in the
            ' Catch, which restores the cursor and closes the file if it was opened.
            DBO = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

            'Checamos se o campo existe
            If MOD_FunBool_CampoExistente(DBO, "WTC211_Grafico", "Date_Time_Text") = False Then

                'Adicionamos o campo
                Mod_SubAdicionaCampo(DBO, "WTC211_Grafico", "Date_Time_Text", DAO.DataTypeEnum.dbText, 255, False, False, False)

                'Definimos alguns objetos necessários
                Dim RSSQLWTC211_Trend As DAO.Recordset
                ' Rows are visited in IndexTotal ascending order. A dynaset recordset is opened
                ' because Edit and Update need an updatable recordset.
                Dim strSQLWTC211_Trend As Object
                'Acoderde as possibilidades de campo para retirar o erro de não identificação 04/05/2006
                'Definimos a sentença SQL
                strSQLWTC211_Trend = "SELECT * FROM WTC211_grafico ORDER BY IndexTotal ASC;"
                RSSQLWTC211_Trend = DBO.OpenRecordset(strSQLWTC211_Trend, RecordsetTypeEnum.dbOpenDynaset)
                ' An empty table skips the loop entirely, so the new field is added but no rows
                ' are written.
                If RSSQLWTC211_Trend.EOF = False Then
                    While (RSSQLWTC211_Trend.EOF = False)
                        ' Each row needs its own Edit and Update pair. Moving to the next row
                        ' without Update would discard that row's change.
                        RSSQLWTC211_Trend.Edit()
                        RSSQLWTC211_Trend.Fields("Date_Time_Text").Value = RSSQLWTC211_Trend.Fields("Date_Time").Value
                        RSSQLWTC211_Trend.Update()
                        RSSQLWTC211_Trend.MoveNext()
                    End While

                    RSSQLWTC211_Trend.MoveLast()

                End If

                RSSQLWTC211_Trend.Close()

            End If
            DBO.Close()
            System.Windows.Forms.Application.UseWaitCursor = False
        Catch ex As Exception
            ' The wait cursor is restored on failure too, so an error does not leave the
            ' application showing busy, and the failure is reported.
            System.Windows.Forms.Application.UseWaitCursor = False
            Try
                If DBO IsNot Nothing Then DBO.Close()
            Catch
            End Try
            MsgBox("Não foi possível atualizar o campo Date_Time_Text do arquivo de histórico." & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
        End Try


    End Sub


#End Region

#Region "Load Controls"

#Region "Sub_LoadControls"

    ''' <summary>
    ''' Fills the option combo boxes and creates the two axis cursors, then selects the first item
    ''' in each combo. Those selections raise the SelectedIndexChanged handlers, which attach the
    ''' cursors and install the initial interactivity tool.
    ''' </summary>
    Private Sub Sub_LoadControls()

        './###################################################################################################
        './ Função para carregar os Controls quando ativamos o TREND.
        './ Parametros: Nenhum
        './###################################################################################################

        ' Cursor Pen comboBox
        CursorPen.Items.Add("EAI0")
        ' The order of these six pens fixes their indexes 0 to 5. UpdateCursorFromControls maps
        ' each index to a specific vertical axis, so reordering the items changes which axis each
        ' name selects.
        CursorPen.Items.Add("EAI1")
        CursorPen.Items.Add("EAI2")
        CursorPen.Items.Add("EAI3")
        CursorPen.Items.Add("EAI4")
        CursorPen.Items.Add("TAMB")

        ' Initialize the Interactivity Tool combo box.
        InteractivityToolComboBox.Items.Add("None")
        ' Index order matters: InteractivityToolComboBox_SelectedIndexChanged chooses the tool by
        ' index (0 None through 5 Offset), not by text.
        InteractivityToolComboBox.Items.Add("Data Zoom")
        InteractivityToolComboBox.Items.Add("Data Cursor")
        InteractivityToolComboBox.Items.Add("Scroll Bar")
        InteractivityToolComboBox.Items.Add("Zoom")
        InteractivityToolComboBox.Items.Add("Offset")

        ' Initialize the HorizontalAxisSnapModeComboBox
        HorizontalAxisSnapModeComboBox.Items.Add("None")
        ' The snap-mode index is cast straight to AxisValueSnapMode. These items must stay in the
        ' same order as that enum's numeric values.
        HorizontalAxisSnapModeComboBox.Items.Add("Ruler")
        HorizontalAxisSnapModeComboBox.Items.Add("Major ticks")
        HorizontalAxisSnapModeComboBox.Items.Add("Minor ticks")
        HorizontalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

        ' Initialize the VerticalAxisSnapModeComboBox
        VerticalAxisSnapModeComboBox.Items.Add("None")
        VerticalAxisSnapModeComboBox.Items.Add("Ruler")
        VerticalAxisSnapModeComboBox.Items.Add("Major ticks")
        VerticalAxisSnapModeComboBox.Items.Add("Minor ticks")
        VerticalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

        ' get the first chart
        m_Chart = chartControl.Charts(0)

        ' Both cursors are created, and their ValueChanged handlers attached, before any combo
        ' index is set below. The handlers fired by those selections use these cursors.
        m_HorizontalAxisCursor = New NAxisCursor()
        m_HorizontalAxisCursor.BeginEndAxis = 0
        AddHandler m_HorizontalAxisCursor.ValueChanged, AddressOf Me.OnValueChanged
        m_VerticalAxisCursor = New NAxisCursor()
        m_VerticalAxisCursor.BeginEndAxis = 2
        AddHandler m_VerticalAxisCursor.ValueChanged, AddressOf Me.OnValueChanged

        ' set check boxes status
        MouseMoveCheckBox.Checked = True

        ' set combo box index
        CursorPen.SelectedIndex = 0
        ' CursorPen is selected first. Its handler assigns primaryXAxis and primaryYAxis, which
        ' the interactivity handler fired here then clears cursors on.
        InteractivityToolComboBox.SelectedIndex = 0
        HorizontalAxisSnapModeComboBox.SelectedIndex = 0
        VerticalAxisSnapModeComboBox.SelectedIndex = 0

        ' The first chart is put into the controller selection so that the interactivity tools
        ' installed later have a selected chart to act on.
        Dim chart As Nevron.Chart.NChart = chartControl.Charts(0)
        ' select the chart
        chartControl.Controller.Selection.Clear()
        chartControl.Controller.Selection.Add(chart)

    End Sub


#End Region

#Region "UpdateCursorFromControls"

    ''' <summary>
    ''' Rebuilds the cursor setup from the current control values. It sets the snap modes, moves the
    ''' vertical cursor onto the axis of the chosen pen and builds the mouse-sync flags. It then
    ''' replaces the chart's range selection with a new one on the bottom and left axes. Any
    ''' exception is caught and reported with a single message box.
    ''' </summary>
    Private Sub UpdateCursorFromControls()
        Try

            ' set snap mode
            m_HorizontalAxisCursor.AxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            m_VerticalAxisCursor.AxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)

            ' The vertical cursor is removed from the previously chosen Y axis first, so switching
            ' pens does not leave it attached to the old axis.
            If primaryYAxis IsNot Nothing Then primaryYAxis.Cursors.Clear()
            ' Pen index to vertical axis: 0 m_RedAxis, 1 m_GreenAxis, 2 m_Gray, 3 m_Brown, 4
            ' m_Black, 5 m_BlueAxis. The horizontal cursor always goes on the bottom axis. Each
            ' case clears both axes before adding, so repeated calls never attach a cursor twice.
            Select Case (CursorPen.SelectedIndex)
                Case 0
                    primaryXAxis = m_Chart.Axis(StandardAxis.Bottom)
                    primaryYAxis = m_RedAxis
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 1
                    primaryXAxis = m_Chart.Axis(StandardAxis.Bottom)
                    primaryYAxis = m_GreenAxis
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 2
                    primaryXAxis = m_Chart.Axis(StandardAxis.Bottom)
                    primaryYAxis = m_Gray
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 3
                    primaryXAxis = m_Chart.Axis(StandardAxis.Bottom)
                    primaryYAxis = m_Brown
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 4
                    primaryXAxis = m_Chart.Axis(StandardAxis.Bottom)
                    primaryYAxis = m_Black
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 5
                    primaryXAxis = m_Chart.Axis(StandardAxis.Bottom)
                    primaryYAxis = m_BlueAxis
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
            End Select

            ' The sync flags are reset to None and then ORed one at a time. For example, with Down
            ' and Move checked, the result is Down Or Move, and clearing every box leaves None.
            m_HorizontalAxisCursor.SynchronizeOnMouseAction = Nevron.GraphicsCore.MouseAction.None
            m_VerticalAxisCursor.SynchronizeOnMouseAction = Nevron.GraphicsCore.MouseAction.None
            If MouseDownCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = _
                                m_HorizontalAxisCursor.SynchronizeOnMouseAction _
                                Or Nevron.GraphicsCore.MouseAction.Down
                m_VerticalAxisCursor.SynchronizeOnMouseAction = _
                                m_VerticalAxisCursor.SynchronizeOnMouseAction _
                                Or Nevron.GraphicsCore.MouseAction.Down
            End If
            If MouseUpCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = _
                    m_HorizontalAxisCursor.SynchronizeOnMouseAction _
                                Or Nevron.GraphicsCore.MouseAction.Up
                m_VerticalAxisCursor.SynchronizeOnMouseAction = _
                                m_VerticalAxisCursor.SynchronizeOnMouseAction _
                                Or Nevron.GraphicsCore.MouseAction.Up
            End If
            If MouseMoveCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = _
                            m_HorizontalAxisCursor.SynchronizeOnMouseAction _
                                Or Nevron.GraphicsCore.MouseAction.Move
                m_VerticalAxisCursor.SynchronizeOnMouseAction = _
                            m_VerticalAxisCursor.SynchronizeOnMouseAction _
                                Or Nevron.GraphicsCore.MouseAction.Move
            End If

            ' Any previous range selection is dropped and replaced. The new one always uses the
            ' standard Bottom and Left axes, whichever pen is chosen.
            Dim chart As NCartesianChart = CType(chartControl.Charts(0), NCartesianChart)
            chart.RangeSelections.Clear()

            Dim selection As NRangeSelection = New NRangeSelection()
            selection.HorizontalAxisId = StandardAxis.Bottom
            selection.VerticalAxisId = StandardAxis.Left
            selection.HorizontalAxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            selection.VerticalAxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            chart.RangeSelections.Add(selection)

        Catch
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try

    End Sub


#End Region

#End Region

#Region "Opções de Tempo"

#Region "optMinutos_Checked_Changed"

    ''' <summary>
    ''' Checking a unit also recalculates the X time scale from the newly enabled field.
    ''' </summary>
    Private Sub optMinutos_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optMinutos.CheckedChanged
        ' This handler covers all three radio buttons' states. It fires whenever any of them is
        ' checked or unchecked, and enables only the field for the active unit.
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

#End Region

#Region "nUDMinutos_ValueChanged"

    ''' <summary>
    ''' Changing the minutes or hours value recalculates the X time scale straight away.
    ''' </summary>
    Private Sub nUDMinutos_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDMinutos.ValueChanged
        SubUpdateScalaTempoX()
    End Sub

#End Region

#Region "nUDHoras_ValueChanged"

    Private Sub nUDHoras_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDHoras.ValueChanged
        SubUpdateScalaTempoX()
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' The scale display is changed only when not recording. While recording, toggling the box
    ''' changes nothing on the chart.
    ''' </summary>
    Private Sub chkShowScale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowScale.CheckedChanged
        If cmdIniciar.Enabled Then
            ShowScale(chkShowScale.Checked)
            chartControl.Refresh()

        Else

        End If
    End Sub

    ''' <summary>
    ''' When not recording, this enables paging on the bottom and left axes and redraws. While
    ''' recording, it does nothing.
    ''' </summary>
    Private Sub chkScroll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If cmdIniciar.Enabled Then

            m_Chart.Axis(StandardAxis.Bottom).PagingView.Enabled = True
            m_Chart.Axis(StandardAxis.Left).PagingView.Enabled = True

            chartControl.Refresh()

        Else

        End If

    End Sub

#Region "chartControl_MouseDwon"

    ''' <summary>
    ''' On every mouse press on the chart, vertAxisCursor and horzAxisCursor are set to snap to
    ''' minor ticks.
    ''' </summary>
    Private Sub chartControl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartControl.MouseDown

        vertAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks
        horzAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks

    End Sub


#End Region

#Region "Comboboxes"

#Region "InteractivityToolComboBox_SelectedIndexChanged"

    ''' <summary>
    ''' Installs the tool matching the combo index and adjusts the cursors for it. Only the Data
    ''' Cursor tool (index 2) attaches the cursors; indexes 0, 1, 3, 4 and 5 clear both primary
    ''' axes. The controller's tools are then cleared and exactly one tool is added.
    ''' </summary>
    Private Sub InteractivityToolComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InteractivityToolComboBox.SelectedIndexChanged
        Try
            Dim tool As NTool = Nothing
            Select Case (InteractivityToolComboBox.SelectedIndex)
                Case 0
                    ' Index 0, labelled None, still installs an NAxisScrollTool.
                    tool = New Nevron.Chart.WinForm.NAxisScrollTool()
                    ' Remove any existing cursor
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                Case 1
                    Dim l_NAxisScrollTool As New Nevron.Chart.WinForm.NAxisScrollTool
                    chartControl.Controller.Tools.Add(l_NAxisScrollTool)

                    Dim Chart As Nevron.Chart.NChart = chartControl.Charts(0)
                    tool = m_DataZoomTool

                    ' Remove any existing cursor
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                Case 2
                    tool = m_DataCursorTool
                    ' Add a cursor
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 3
                    ' The scroll tool warns when recording bit 4 is set, because scrolling stops
                    ' chart updates while logging goes on.
                    If (gintOnLineStatus And 4) = 4 Then
                        MsgBox("Esta função faz parar a atualização no gráfico, porem ainda continua em estado de logging!", MsgBoxStyle.Exclamation)
                    End If
                    tool = New Nevron.Chart.WinForm.NAxisScrollTool()
                    ' Remove any existing cursor
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    ' Paging and the bottom scroll bar with its reset button are enabled only when
                    ' not recording. While recording, the scroll bar is hidden.
                    If (cmdIniciar.Enabled) Then
                        m_Chart.Axis(StandardAxis.Bottom).PagingView.Enabled = True
                        m_Chart.Axis(StandardAxis.Left).PagingView.Enabled = True

                        m_Chart.Axis(StandardAxis.Bottom).ScrollBar.Visible = True
                        m_Chart.Axis(StandardAxis.Bottom).ScrollBar.ResetButton.Visible = True

                        chartControl.Refresh()
                    Else
                        m_Chart.Axis(StandardAxis.Bottom).ScrollBar.Visible = False
                        m_Chart.Axis(StandardAxis.Bottom).ScrollBar.ResetButton.Visible = False

                        chartControl.Refresh()

                    End If
                Case 4
                    tool = New NZoomTool()
                    ' Remove any existing cursor
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                Case 5
                    tool = New NOffsetTool()
                    ' Remove any existing cursor
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
            End Select
            ' Every tool other than the scroll bar hides the bottom scroll bar, so it does not
            ' stay visible after switching away from index 3.
            If (Not (InteractivityToolComboBox.SelectedIndex = 3)) Then
                m_Chart.Axis(StandardAxis.Bottom).ScrollBar.Visible = False
                m_Chart.Axis(StandardAxis.Bottom).ScrollBar.ResetButton.Visible = False
            End If
            ' The tool list is cleared before the new tool is added, so tools never pile up across
            ' selections.
            chartControl.Controller.Tools.Clear()
            chartControl.Controller.Tools.Add(tool)

            chartControl.Refresh()
        Catch
            MsgBox("Error Internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

#End Region

#Region "CursorAxesComboBox_SelectedIndexChanged"

    ''' <summary>
    ''' The pen, snap-mode and mouse-sync controls all route to UpdateCursorFromControls, so any
    ''' change rebuilds the whole cursor setup.
    ''' </summary>
    Private Sub CursorAxesComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CursorPen.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

#End Region

#Region "HorizontalAxisSnapModeComboBox_SelectedIndexChanged"

    Private Sub HorizontalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HorizontalAxisSnapModeComboBox.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

#End Region

#Region "VerticalAxisSnapModeComboBox_SelectedIndexChanged"

    Private Sub VerticalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VerticalAxisSnapModeComboBox.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

#End Region

#End Region

#Region "Checkbox"

#Region "MouseDownCheckBox_CheckedChanged"

    Private Sub MouseDownCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MouseDownCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

#End Region

#Region "MouseUpCheckBox_CheckedChanged"

    Private Sub MouseUpCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MouseUpCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

#End Region

#Region "MouseMoveCheckBox_CheckedChanged"

    Private Sub MouseMoveCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MouseMoveCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

#End Region

#End Region

#Region "ButtonClick"

#Region "UnzoomButton_Click"

    ''' <summary>
    ''' Reloads the history through SubHistoricoWTC211Chart, clears the cursors and turns off paging
    ''' on the left axis. It then sets that axis to show the range from fdbdMinValueXS to
    ''' fdbdMaxValueXS.
    ''' </summary>
    Private Sub ResetAxesButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResetAxesButton.Click
        '###################################################################################################
        ' Função que reinicia a escala Vertical e Horizontal, definidas pelo utilizador
        '###################################################################################################

        System.Windows.Forms.Application.UseWaitCursor = True

        Call SubHistoricoWTC211Chart()

        Dim XAxis As Nevron.Chart.NAxis
        ' XAxis here refers to the Left axis, and that axis gets the reset view.
        XAxis = chartControl.Charts(0).Axis(Nevron.Chart.StandardAxis.Left)

        primaryXAxis.Cursors.Clear()
        primaryYAxis.Cursors.Clear()

        ' Disable paging
        chartControl.Charts(0).Axis(StandardAxis.Left).PagingView.Enabled = False

        ' Equal bounds would give a zero-width range, so the maximum is moved 10 above the
        ' minimum. For example, min = max = 3 gives the range 3 to 13.
        If fdbdMinValueXS = fdbdMaxValueXS Then fdbdMaxValueXS = fdbdMinValueXS + 10.0

        ' Set a new view for the chart which displays all data
        XAxis.View = New NRangeAxisView(New NRange1DD(fdbdMinValueXS, fdbdMaxValueXS), True, True)

        chartControl.Refresh()


        System.Windows.Forms.Application.UseWaitCursor = False

    End Sub

#End Region

#End Region

#Region "ChartControl"

    Private Sub chartControl_PaddingChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chartControl.PaddingChanged

    End Sub


#End Region

    ''' <summary>
    ''' Saves the chart as a 500x400 JPEG at screen resolution to the chosen file, then also copies
    ''' it to the clipboard. Any failure shows one message, and nothing is copied if the save fails
    ''' first.
    ''' </summary>
    Private Sub cmdSaveChart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSaveChart.Click
        Using dlg As New SaveFileDialog
            Try
                ' The path is joined by plain concatenation, so gstrAppPath must end with a path
                ' separator for Working to be a subfolder.
                dlg.InitialDirectory = gstrAppPath & "Working"
                dlg.Filter = "(*.jpg)|*.jpg"
                dlg.Title = "Salvar gráfico."


                If (dlg.ShowDialog(Me) = DialogResult.OK) Then
                    Dim ficheiro As String = dlg.FileName


                    ' export, save to file, specifiyng size, resolution and image file format
                    chartControl.ImageExporter.SaveToFile(ficheiro, New NSize(500, 400), _
                                                           Nevron.GraphicsCore.NResolution.ScreenResolution, _
                                                           New NJpegImageFormat())

                    chartControl.ImageExporter.CopyToClipboard(New NJpegImageFormat())
                End If
            Catch ex As Exception
                MsgBox("Não foi possível salvar a figura.", MsgBoxStyle.Exclamation)
            End Try
        End Using

    End Sub


    Private Sub nUDDias_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDDias.ValueChanged

    End Sub

    ''' <summary>
    ''' Hours and Days reuse the Minutes handler. Switching units raises CheckedChanged on both the
    ''' button being unchecked and the one being checked, so the scale is recalculated twice.
    ''' </summary>
    Private Sub optHoras_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optHoras.CheckedChanged
        optMinutos_CheckedChanged(sender, e)
    End Sub

    Private Sub optDias_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDias.CheckedChanged
        optMinutos_CheckedChanged(sender, e)
    End Sub

    Private Sub dtpDataFinal_CausesValidationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataFinal.CausesValidationChanged

    End Sub


    ''' <summary>
    ''' Lays out one printed page inside the margins: header text at the top, footer text at the
    ''' bottom, and the chart filling the height between. For example, a 1000-unit margin height
    ''' with 23-unit header and footer gives a 954-unit chart area starting 23 units below the top.
    ''' </summary>
    Private Sub OnPrintPage(ByVal sender As System.Object, _
                           ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        ' Calculate entire print bounds
        Dim bounds As New RectangleF(ev.MarginBounds.Left, ev.MarginBounds.Top, _
                                             ev.MarginBounds.Width, ev.MarginBounds.Height)

        ' Draw custom header text
        Dim header As String = "Custom Header"
        Dim footer As String = "Custom Footer"
        Dim font As New Font("Arial", 15)
        Dim brush_Renamed As Brush = New SolidBrush(System.Drawing.Color.Black)
        Dim headerSize As SizeF = ev.Graphics.MeasureString(header, font)
        Dim footerSize As SizeF = ev.Graphics.MeasureString(footer, font)
        Dim rc As New RectangleF(bounds.Left, bounds.Top, bounds.Width, headerSize.Height)
        ev.Graphics.DrawString(header, font, brush_Renamed, rc)

        ' Print chart in the rectangle between the header and the footer
        Dim chartBounds As New NRectangleF(bounds.Left, rc.Bottom, _
                         bounds.Width, bounds.Height - headerSize.Height - footerSize.Height)
        ' The print view is disposed right after printing. The font and brush are disposed at the
        ' end, after the footer is drawn.
        Dim chartPrintView As NChartPrintView = New NChartPrintView(chartControl.Document, ev.Graphics)
        chartPrintView.Print(chartBounds)
        chartPrintView.Dispose()

        ' Draw custom footer text
        Dim footerRect As New RectangleF(bounds.Left, bounds.Bottom - footerSize.Height, _
                                         bounds.Width, footerSize.Height)
        ev.Graphics.DrawString(footer, font, brush_Renamed, footerRect)
        font.Dispose()
        brush_Renamed.Dispose()
    End Sub

End Class
