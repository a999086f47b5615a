#Region "Imports"

Imports System.Data.OleDb
Imports MathNet.Numerics
Imports MathNet.Numerics.Statistics
Imports VBA = Microsoft.VisualBasic
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore

#End Region

Partial Public Class frmWUC712_Chart
    Inherits System.Windows.Forms.Form

#Region "Event Handlers"

    ' Handles the value changed event of the cursors.
    Private Sub OnValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' The X axis holds time as an OLE Automation date, so the cursor value is turned back into
        ' a Date; its fractional part is the time of day, with 0.5 being noon. The Y reading is
        ' rounded to three decimals, so 12.34567 shows as 12.346. Both cursors share this handler,
        ' so moving either one refreshes both boxes.
        XAxisTextBox.Text = CStr(Date.FromOADate(DirectCast(m_HorizontalAxisCursor, NValueAxisMarker).Value))
        YAxisTextBox.Text = Math.Round(DirectCast(m_VerticalAxisCursor, NValueAxisMarker).Value, 3).ToString
    End Sub

#End Region


#Region "Form Load"
    ' Handles the form Load event.
    Private Sub frmWUC712_Chart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Quando o Loading do Control esta true ele não roda os códigos dos eventos.
        fblnControlChart = True

        dtpDataInicial.Value = Now()
        dtpTimeFinal.Value = Now()
        dtpDataFinal.Value = Now()
        dtpTimeInicial.Value = Now()

        dtDataInicial = dtpDataInicial.Value
        dtTimeInicial = dtpTimeInicial.Value
        dtDataFinal = dtpDataFinal.Value
        dtTimeFinal = dtpTimeFinal.Value

        'Carregar combos e colocar defaults.
        Sub_LoadControls()

        ' The flag stays True through every handler raised by the default selections made in
        ' Sub_LoadControls.
        fblnControlChart = False

    End Sub
#End Region

#Region "Sub_CheckFieldDate_Time_Text"

    'Essa sub é uma gambiarra, pois não deu tempo de colocar campo data e time separados no Database e dessa forma pode dar problema
    '  de comunicação com o Base. Verificar uma forma de dar upgrade no Base de segunda em diante e colocar em todos os Base já criados.
    Private Sub Sub_CheckFieldDate_Time_Text()

        Dim P_dadosVb6     As DAO.Database = Nothing
        Dim P_RecSet       As DAO.Recordset
        Dim strSQL         As Object

        Try

            Application.UseWaitCursor = True

            'Apontando a conexão para o "Db"
            P_dadosVb6 = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

            'Se não encontrar o campo "Date_Time_Text" então inclui e popula todos com o valor verdadeiro.
            If MOD_FunBool_CampoExistente(P_dadosVb6, "WUC712_Grafico", "Date_Time_Text") = False Then

                ' The column is added only when it is missing, so the copy below runs once per
                ' database.
                Mod_SubAdicionaCampo(P_dadosVb6, "WUC712_Grafico", "Date_Time_Text", DAO.DataTypeEnum.dbText, 255, False, False, False)

                'Copiando o valor de Date_Time para Date_Time_Text em todos os registros.
                strSQL = "SELECT * " & _
                         "FROM WUC712_grafico " & _
                         "ORDER BY IndexTotal ASC;"

                P_RecSet = P_dadosVb6.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                ' An empty table skips the copy, but the new column has already been added.
                If P_RecSet.EOF = False Then

                    Do While P_RecSet.EOF = False

                        P_RecSet.Edit()

                        P_RecSet.Fields("Date_Time_Text").Value = P_RecSet.Fields("Date_Time").Value

                        P_RecSet.Update()

                        P_RecSet.MoveNext()

                    Loop

                    P_RecSet.MoveLast(0)

                End If

                P_RecSet.Close()

            End If

            Application.UseWaitCursor = False


        Catch ex As Exception
            ' Errors are reported. If one happens mid-copy, the column already exists, so later
            ' calls pass the check above and leave the remaining rows as they are.
            Application.UseWaitCursor = False
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        Finally
            If P_dadosVb6 IsNot Nothing Then P_dadosVb6.Close()
        End Try

    End Sub

#End Region

#Region "Sub_LoadControls"

    Private Sub Sub_LoadControls()

        'Carrega a combo Canais com os eventos (17).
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
        CursorPen.Items.Add("Temp Amb")

        'Carrega a combo das ferramentas interativas (6).
        InteractivityToolComboBox.Items.Add("None")
        InteractivityToolComboBox.Items.Add("Data Zoom")
        InteractivityToolComboBox.Items.Add("Data Cursor")
        InteractivityToolComboBox.Items.Add("Scroll Bar")
        InteractivityToolComboBox.Items.Add("Zoom")
        InteractivityToolComboBox.Items.Add("Offset")

        'Carrega a combo Horizontal Axis Snap Mode (5).
        HorizontalAxisSnapModeComboBox.Items.Add("None")
        HorizontalAxisSnapModeComboBox.Items.Add("Ruler")
        HorizontalAxisSnapModeComboBox.Items.Add("Major ticks")
        HorizontalAxisSnapModeComboBox.Items.Add("Minor ticks")
        HorizontalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

        'Carrega a combo Vertical Axis Snap Mode (5).
        VerticalAxisSnapModeComboBox.Items.Add("None")
        VerticalAxisSnapModeComboBox.Items.Add("Ruler")
        VerticalAxisSnapModeComboBox.Items.Add("Major ticks")
        VerticalAxisSnapModeComboBox.Items.Add("Minor ticks")
        VerticalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

        'Seleciona o chart.
        m_Chart = chartControl.Charts(0)

        'Seleciona o horizontal cursor.
        m_HorizontalAxisCursor = New NAxisCursor
        ' The cursor that lives on the X axis is drawn across the PrimaryY range. VBA.Fix turns
        ' the enum into the integer axis id the property takes.
        m_HorizontalAxisCursor.BeginEndAxis = VBA.Fix(StandardAxis.PrimaryY)
        AddHandler DirectCast(m_HorizontalAxisCursor, NValueAxisMarker).ValueChanged, AddressOf OnValueChanged

        'Seleciona o vertical cursor.
        m_VerticalAxisCursor = New NAxisCursor
        ' The cursor that lives on the Y axis is drawn across the PrimaryX range.
        m_VerticalAxisCursor.BeginEndAxis = VBA.Fix(StandardAxis.PrimaryX)
        AddHandler DirectCast(m_VerticalAxisCursor, NValueAxisMarker).ValueChanged, AddressOf OnValueChanged

        ' Checking this box fires UpdateCursorFromControls, so m_Chart and both cursors must
        ' already exist at this point.
        MouseMoveCheckBox.Checked = True

        'Posiciona o primeiro item.
        CursorPen.SelectedIndex = 0
        ' Index 0 takes both cursors off the axes. The two snap-mode assignments that follow call
        ' UpdateCursorFromControls, which attaches them again, so once loading ends the cursors
        ' sit on PrimaryX and PrimaryY.
        InteractivityToolComboBox.SelectedIndex = 0
        HorizontalAxisSnapModeComboBox.SelectedIndex = 0
        VerticalAxisSnapModeComboBox.SelectedIndex = 0

        'Indica que o chart foi selecionado para alteração.
        Dim chart As NChart = chartControl.Charts(0)
        chartControl.Controller.Selection.Clear()
        chartControl.Controller.Selection.Add(chart)

    End Sub

#End Region

#Region "UpdateCursorFromControls"

    ' Updates the cursors if the user has modified the chart parameters.
    Private Sub UpdateCursorFromControls()

        Try

            'Updates the axis snapping.
            m_HorizontalAxisCursor.AxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            m_VerticalAxisCursor.AxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            If primaryYAxis IsNot Nothing Then primaryYAxis.Cursors.Clear()

            Select Case CursorPen.SelectedIndex
                Case 0
                    'Adicionando cursores -> Int1
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(StandardAxis.PrimaryY)
                    ' Clearing before adding leaves each of these two axes holding the shared
                    ' cursor once, not a second copy from an earlier call.
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 1
                    'Adicionando cursores -> Int2
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(StandardAxis.SecondaryY)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 2
                    'Adicionando cursores -> Int3
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkCyan_C3
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 3
                    'Adicionando cursores -> Int4
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkGoldenrod_C4
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 4
                    'Adicionando cursores -> Int5
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkGray_C5
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 5
                    'Adicionando cursores -> Int6
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkGreen_C6
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 6
                    'Adicionando cursores -> Int7
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkKhaki_C7
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 7
                    'Adicionando cursores -> Int8
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkMagenta_C8
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 8
                    'Adicionando cursores -> Int9
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkOrange_C9
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 9
                    'Adicionando cursores -> Int10
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkRed_C10
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 10
                    'Adicionando cursores -> Int11
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkSalmon_C11
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 11
                    'Adicionando cursores -> Int12
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkSeaGreen_C12
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 12
                    'Adicionando cursores -> Int13
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkTurquoise_C13
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 13
                    'Adicionando cursores -> Int14
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDarkViolet_C14
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 14
                    'Adicionando cursores -> Int15
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_AxDeepPink_C15
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 15
                    'Adicionando cursores -> Int16
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_AxLightBlue_C16
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 16
                    'Adicionando cursores -> Temp Amb
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_AxMagenta_TEMP
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
            End Select

            ' The flags start from none so that an unchecked box drops its action. Each checked
            ' box then ORs in its own, so Down and Move both checked give Down Or Move.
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

            ' Updates the cursor placement inside the chart.
            Dim cartesianChart As NCartesianChart = chartControl.Charts(0)
            ' Clearing first keeps a single range selection. It always uses PrimaryX and PrimaryY,
            ' whichever channel the cursors are on.
            cartesianChart.RangeSelections.Clear()
            Dim rangeSelection As NRangeSelection = New NRangeSelection()
            rangeSelection.HorizontalAxisId = VBA.Fix(StandardAxis.PrimaryX)
            rangeSelection.VerticalAxisId = VBA.Fix(StandardAxis.PrimaryY)
            rangeSelection.HorizontalAxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            rangeSelection.VerticalAxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            cartesianChart.RangeSelections.Add(rangeSelection)

        Catch ex As Exception

            ' Settings applied before the failure stay in place; nothing is rolled back.
            MsgBox("Error internal!", MsgBoxStyle.Critical)

        End Try


    End Sub

#End Region

#Region "Controls Events"

    ' Handles the change of the time scale.
    Private Sub optMinutos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMinutos.CheckedChanged

        ' This runs when any of the three options is checked or unchecked, so the other options
        ' are tested to enable the matching counter.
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

        ' Switching between Minutos and another option raises both buttons' handlers, so the scale
        ' update can run twice for one click.
        Call SubUpdateScalaTempoX()

    End Sub

    ' Handles the change of the time scale.
    Private Sub nUDMinutos_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDMinutos.ValueChanged

        Call SubUpdateScalaTempoX()

    End Sub

    ' Handles the change of the time scale.
    Private Sub nUDHoras_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDHoras.ValueChanged

        Call SubUpdateScalaTempoX()

    End Sub

    'Chamando a Sub que mostra as Scales direita e esquerda do gráfico.
    Private Sub chkShowScale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowScale.CheckedChanged

        'Esse if  foi feito com a intenção que no Loading do Control não entre nessa sub.
        'Enquando o Control não terminar de carregar mostrando as propriedades
        If cmdIniciar.Enabled = True Then
            ShowScale(chkShowScale.Checked)
            chartControl.Refresh()
        Else
        End If

    End Sub

    'Habilita a paginação dos eixos do gráfico.
    Private Sub chkScroll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'Esse if  foi feito com a intenção que no Loading do Control não entre nessa sub.
        'Enquando o Control não terminar de carregar mostrando as propriedades
        If cmdIniciar.Enabled = True Then

            m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True
            m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True

            chartControl.Refresh()

        Else

        End If

    End Sub

    Private Sub chartControl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chartControl.MouseDown

        ' Every press in the chart forces minor-tick snapping on these two cursors, overriding
        ' whatever was set on them before.
        vertAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks
        horzAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks

    End Sub

    ' Handles the change of the interactivity tool.
    Private Sub InteractivityToolComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InteractivityToolComboBox.SelectedIndexChanged

        Try

            Dim tool As NTool = Nothing

            Select Case InteractivityToolComboBox.SelectedIndex

                Case 0
                    tool = New NAxisScrollTool
                    'Retirando cursores
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                Case 1
                    'Iniciando o Data Zoom.
                    Dim tool3 As NAxisScrollTool
                    tool3 = New NAxisScrollTool
                    chartControl.Controller.Tools.Add(tool3)

                    Dim chart As NChart = chartControl.Charts(0)
                    tool = m_DataZoomTool

                    'Retirando cursores
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                Case 2
                    tool = m_DataCursorTool
                    'Colocando cursores == sob ferramentas configura o DataCursor.
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 3

                    ' Only the bit with value 4 of gintOnLineStatus is tested, and the warning
                    ' shows only when that bit is set.
                    If (gintOnLineStatus And 4) = 4 Then
                        MsgBox("Esta função faz parar a atualização no gráfico, porem ainda continua em estado de logging!", MsgBoxStyle.Exclamation)
                    End If

                    tool = New NAxisScrollTool

                    'Retirando cursores
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    ' cmdIniciar.Enabled decides whether paging and the X scroll bar are turned
                    ' on; otherwise the scroll bar stays hidden.
                    If cmdIniciar.Enabled = True Then
                        m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True
                        m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
                        chartControl.Refresh()
                    Else
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
                        chartControl.Refresh()
                    End If

                Case 4
                    tool = New NZoomTool

                    ''Retirando cursores
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                Case 5
                    tool = New NOffsetTool

                    ''Retirando cursores
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

            End Select

            'Só colocar a propriedade na primeira mudança de tool quando deixa de ser igual a ScrollBar.
            If InteractivityToolComboBox.SelectedIndex <> 3 Then
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
            End If

            ' The controller ends up with exactly the one tool chosen above.
            chartControl.Controller.Tools.Clear()
            chartControl.Controller.Tools.Add(tool)

            chartControl.Refresh()

        Catch ex As Exception
            ' An error raised before Tools.Clear, such as primaryXAxis still being Nothing, leaves
            ' the previous tool active.
            MsgBox("Error Internal!", MsgBoxStyle.Critical)
        End Try

    End Sub

    ' Handles the change of the cursr axes.
    Private Sub CursorAxesComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CursorPen.SelectedIndexChanged

        UpdateCursorFromControls()

    End Sub

    ' Handles the change of the axis snapping mode.
    Private Sub HorizontalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HorizontalAxisSnapModeComboBox.SelectedIndexChanged

        UpdateCursorFromControls()

    End Sub

    ' Handles the change of the axis snapping mode.
    Private Sub VerticalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerticalAxisSnapModeComboBox.SelectedIndexChanged

        UpdateCursorFromControls()

    End Sub


    ' Handles changing the sync mode of the cursors.
    Private Sub MouseDownCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseDownCheckBox.CheckedChanged

        UpdateCursorFromControls()

    End Sub

    ' Handles changing the sync mode of the cursors.
    Private Sub MouseUpCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseUpCheckBox.CheckedChanged

        UpdateCursorFromControls()

    End Sub

    ' Handles changing the sync mode of the cursors.
    Private Sub MouseMoveCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseMoveCheckBox.CheckedChanged

        UpdateCursorFromControls()

    End Sub

    ' Handles the click of the reset axes button.
    Private Sub ResetAxesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetAxesButton.Click

        Dim chart As NChart
        Dim I As Byte

        chart = chartControl.Charts(0)

        'Não há apenas uma forma de resetar os eixos, por isso esse For.
        For I = 0 To 2

            chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = False
            chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = False


            ' The tool handler fires only when the index actually changes, so it runs at most once
            ' across the three passes. Later passes only disable paging again and redraw.
            InteractivityToolComboBox.SelectedIndex = 0
            chartControl.Refresh()


        Next I

        Application.UseWaitCursor = True
        ' The history is reloaded only after the axes have been reset, and it runs under a wait
        ' cursor.
        Call SubHistoricoWUC712Chart()
        Application.UseWaitCursor = False

    End Sub

    Private Sub chartControl_PaddingChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chartControl.PaddingChanged


    End Sub

    ' Handles the click of the export button.
    Private Sub cmdSaveChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveChart.Click

        Dim [dialog] As System.Windows.Forms.SaveFileDialog = New SaveFileDialog

        Try

            ' gstrAppPath must end with a path separator for this to point at its Working
            ' subfolder.
            [dialog].InitialDirectory = gstrAppPath & "Working"
            [dialog].Filter = "(*.jpg)|*.jpg"
            [dialog].Title = "Salvar gráfico."

            ' Cancelling saves nothing and leaves the clipboard untouched.
            If [dialog].ShowDialog(Me) = DialogResult.OK Then
                'Save the chart.
                Dim pathName As String = [dialog].FileName
                ' The file is always 500 by 400 at screen resolution, whatever the control's size
                ' on screen. A JPEG of the chart is then also put on the clipboard.
                chartControl.ImageExporter.SaveToFile(pathName, New NSize(500, 400), NResolution.ScreenResolution, New NJpegImageFormat())
                chartControl.ImageExporter.CopyToClipboard(New NJpegImageFormat())
            End If

        Catch ex As Exception
            ' A failure in either the save or the clipboard copy shows this same message.
            MsgBox("Não foi possível salvar a figura.", MsgBoxStyle.Exclamation)
        End Try


    End Sub

    Private Sub nUDDias_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDDias.ValueChanged

    End Sub

    Private Sub optHoras_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optHoras.CheckedChanged

        optMinutos_CheckedChanged(sender, e)

    End Sub

    Private Sub optDias_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDias.CheckedChanged

        optMinutos_CheckedChanged(sender, e)

    End Sub

    Private Sub dtpDataFinal_CausesValidationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataFinal.CausesValidationChanged


    End Sub

#End Region

End Class
