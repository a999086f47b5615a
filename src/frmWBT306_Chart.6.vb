' Connects the chart form's controls to its chart control. The cursor-axis combo, the two
' snap-mode combos and the three mouse check boxes all call UpdateCursorFromControls, which
' rebuilds the axis cursors and a single range selection from the current control state. The tool
' combo replaces the controller's tool set. The scale-unit radio buttons and spinners switch which
' spinner is enabled and then recompute the X time scale. The shared fields primaryXAxis and
' primaryYAxis hold the axes that last received cursors, so several handlers need them already set
' before they can clear those cursors; the remaining handlers reset the Y view, export or print
' the chart, toggle the trend pause flag and read timer values from a DAO table named after the
' current equipment.
Option Compare Text
Option Strict Off
Option Explicit On

Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports DAO

Partial Public Class frmWBT306_Chart
    Inherits System.Windows.Forms.Form


#Region "Acessori Cursore"
    ' Update the selected cursor with all properties from the appropriate controls 
    Private Sub UpdateCursorFromControls()
        ' Rebuilds cursor placement on every call, reading all the relevant controls fresh. The
        ' pen index picks which Y axis gets the vertical cursor, and the horizontal cursor always
        ' goes on the primary X axis. The mouse-sync flags and the range selection are then set
        ' again. Any exception stops the remaining steps and shows a generic critical message box
        ' instead of propagating.
        Try
            ' SelectedIndex is cast straight to the enum, so the item order in each snap combo
            ' must match the AxisValueSnapMode member order. An index of -1 (nothing selected) is
            ' cast as is.
            m_HorizontalAxisCursor.AxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            m_VerticalAxisCursor.AxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            ' clear all  cursor types
            If primaryYAxis IsNot Nothing Then primaryYAxis.Cursors.Clear()
            ' The previous Y axis was cleared just above, before primaryYAxis is reassigned;
            ' without that, switching pens would leave the vertical cursor on the old axis too.
            ' Each case clears both target axes before adding the two shared cursor objects, so a
            ' cursor is never added twice. An index outside 0 to 6 matches no case, so the
            ' vertical cursor ends up removed and nothing is added back.
            Select Case CursorPen.SelectedIndex

                Case 0
                    ' Primary X Axis Primary Y Axis
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    ' Case 0 and case 2 use standard axes. Cases 1 and 3 to 6 resolve custom Y
                    ' axes through the AxisId of the colour axis fields, so those axes must
                    ' already exist on m_Chart.
                    primaryYAxis = m_Chart.Axis(StandardAxis.PrimaryY)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    ' inserisco il cursore 
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 1
                    ' Primary X Axis Orange Y Axis
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    ' m_OrangeAxis must be non-null here; otherwise the Catch reports the error
                    ' and the cursors stay cleared.
                    primaryYAxis = m_Chart.Axis(m_OrangeAxis.AxisId)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    ' inserisco il cursore 
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 2
                    ' Primary X Axis Secondary Y Axis 
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    ' The secondary Y axis is one of the chart's standard axes, so this case needs
                    ' no custom axis field.
                    primaryYAxis = m_Chart.Axis(StandardAxis.SecondaryY)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    ' inserisco il cursore 
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 3
                    ' Primary X Axis Blue Y Axis 
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(m_BlueAxis.AxisId)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    ' inserisco il cursore 
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 4
                    ' Primary X Axis Violet Y Axis 
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(m_VioletAxis.AxisId)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    ' inserisco il cursore 
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 5
                    ' Primary X Axis Brown Y Axis 
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(m_BrownAxis.AxisId)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    ' inserisco il cursore 
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 6
                    ' Primary X Axis Turquoise Y Axis 
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(m_TurquoiseAxis.AxisId)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    ' inserisco il cursore 
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
            End Select

            ' which mouse actions will synchronize the cursor pens
            m_HorizontalAxisCursor.SynchronizeOnMouseAction = MouseAction.None
            m_VerticalAxisCursor.SynchronizeOnMouseAction = MouseAction.None
            ' Both cursors were reset to None just above, and each box only ORs a flag in, so
            ' every call rebuilds the flags purely from the check boxes. For example, with Down
            ' and Up checked both cursors get Down Or Up. Without the reset, a flag from a box
            ' since unchecked would stay set.
            If MouseDownCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Down
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Down
            End If
            If MouseUpCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Up
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Up
            End If
            If MouseMoveCheckBox.Checked Then
                ' Mouse move adds the raw enum value 3 rather than a named member. It is ORed in
                ' like the others, so it combines with any Down or Up bits already set.
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or CType(3, MouseAction)
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or CType(3, MouseAction)
            End If

            ' axis range selection
            Dim cartesianChart1 As NCartesianChart = DirectCast(chartControl.Charts(0), NCartesianChart)
            ' Clearing first keeps exactly one range selection; without it, each control change
            ' would stack another selection on the chart. Its axis ids are fixed at 2 horizontal
            ' and 0 vertical, whatever pen was chosen above, while its snap modes follow the same
            ' two combos as the cursors.
            cartesianChart1.RangeSelections.Clear()
            Dim rangeSelection1 As New NRangeSelection()
            rangeSelection1.HorizontalAxisId = 2
            rangeSelection1.VerticalAxisId = 0
            rangeSelection1.HorizontalAxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            rangeSelection1.VerticalAxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            cartesianChart1.RangeSelections.Add(rangeSelection1)
        Catch ex As Exception
            ' When a step fails, the steps after it are skipped, so the cursors can be left partly
            ' rebuilt, for instance cleared but not re-added.
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub
#End Region

#Region "GroupBoxScala"
    ''' <summary>
    ''' Every scale-unit option and spinner handler runs this same block. Exactly one spinner is
    ''' enabled, chosen by which radio button is checked, and days is the fallback when neither
    ''' minutes nor hours is checked. The X time scale is then recomputed by SubUpdateScalaTempoX. A
    ''' radio switch raises CheckedChanged on both the old and the new button, so the recompute can
    ''' run twice per click.
    ''' </summary>
    Private Sub optMinutos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optMinutos.CheckedChanged
        ' Minuti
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
        SubUpdateScalaTempoX()

    End Sub
    ''' <summary>
    ''' Changing a spinner value recomputes the X time scale through the same enable logic. The
    ''' spinner being edited is normally the enabled one, so its state does not change.
    ''' </summary>
    Private Sub nUDMinutos_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDMinutos.ValueChanged
        ' Minuti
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
        SubUpdateScalaTempoX()

    End Sub
    ''' <summary>
    ''' This body is identical to the minute spinner handler; a new hour value recomputes the X time
    ''' scale.
    ''' </summary>
    Private Sub nUDHoras_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDHoras.ValueChanged

        ' Minuti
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

        SubUpdateScalaTempoX()

    End Sub
    Private Sub chkShowScale_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowScale.CheckedChanged
        ' cmdIniciar.Enabled is the guard for redrawing here and in the other handlers. While the
        ' button is disabled, toggling the box does not show or hide the scale at all.
        If cmdIniciar.Enabled = True Then
            ShowScale(chkShowScale.Checked)
            chartControl.Refresh()      ' Refresh grafico
        Else
            'Non aggiorno
        End If
    End Sub
    ''' <summary>
    ''' Turns on paging for both primary axes whether the box is now checked or unchecked, and only
    ''' while cmdIniciar is enabled.
    ''' </summary>
    Private Sub chkScroll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Se diversi da a RealTime accendo lo scorrimento.
        If cmdIniciar.Enabled = True Then
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True
            m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True
            chartControl.Refresh()      ' Refresh grafico
        Else
            'Non aggiorno
        End If
    End Sub
    ''' <summary>
    ''' vertAxisCursor and horzAxisCursor are separate fields from the m_ cursors that
    ''' UpdateCursorFromControls places. Every mouse press sets both to snap mode value 3.
    ''' </summary>
    Private Sub chartControl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        vertAxisCursor.AxisValueSnapMode = CType(3, AxisValueSnapMode)
        horzAxisCursor.AxisValueSnapMode = CType(3, AxisValueSnapMode)
    End Sub

#End Region

#Region "Gestione Cursore"

    ' Pick the selected tool
    Private Sub InteractivityToolComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles InteractivityToolComboBox.SelectedIndexChanged
        ' create the chosen tool
        Dim tool As NTool = Nothing
        ' tool2 is an optional extra tool. It is added to the controller before tool, and only
        ' when set.
        Dim tool2 As NAxisScrollTool = Nothing

        Try
            ' Index 0 uses a fresh scroll tool, 1 the shared data zoom tool plus a scroll tool, 2
            ' the shared data cursor tool with cursors re-added, 3 a scroll tool with paging, 4 a
            ' zoom tool and 5 an offset tool. Every case uses primaryXAxis and primaryYAxis, so
            ' UpdateCursorFromControls must already have set them or the Catch fires.
            Select Case InteractivityToolComboBox.SelectedIndex
                Case 0
                    tool = New NAxisScrollTool()

                    ' Clear together all Cursor
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                Case 1
                    ' Aggiungo anche il tool Zoom al grafico in questione
                    tool2 = New NAxisScrollTool()
                    Dim toto1 As NChart
                    toto1 = chartControl.Charts(0)

                    ' m_DataZoomTool is a shared instance, so it keeps its settings between
                    ' selections. The new scroll tool in tool2 is placed ahead of it in the
                    ' controller.
                    tool = m_DataZoomTool
                    ' Clear together all Cursor
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                Case 2
                    ' Cursor mode puts the shared cursors back on whichever axes
                    ' UpdateCursorFromControls last chose, clearing them first so they are not
                    ' duplicated.
                    tool = m_DataCursorTool
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    ' inserisco il cursore 
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 3
                    ' When gintOnLineStatus has the 4 flag set, a localized warning is shown, its
                    ' string id offset by gintLanguage. The scroll tool is still applied
                    ' afterwards.
                    If (gintOnLineStatus And 4) = 4 Then
                        MsgBox(GetStrings(604 + gintLanguage), MsgBoxStyle.Exclamation)
                    End If
                    tool = New NAxisScrollTool()
                    ' Clear together all Cursor
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    ' With cmdIniciar enabled, paging turns on for both primary axes and the X
                    ' scroll bar is shown with its reset button. Otherwise the scroll bar is
                    ' hidden and paging is left as it was.
                    If cmdIniciar.Enabled = True Then
                        m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True
                        m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
                        chartControl.Refresh()      ' Refresh grafico
                    Else
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
                        chartControl.Refresh()      ' Refresh grafico
                    End If
                Case 4
                    tool = New NZoomTool()
                    ' Clear together all Cursor
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                Case 5
                    tool = New NOffsetTool()
                    ' Clear together all Cursor
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
            End Select
            ' Every other tool hides the scroll bar, so it is visible only while index 3 is
            ' selected. The controller is then cleared, so only the chosen entry's tools stay in it.
            If InteractivityToolComboBox.SelectedIndex <> 3 Then
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
            End If

            ' remove the current tool
            chartControl.Controller.Tools.Clear()

            ' add the chosen tool
            If tool2 IsNot Nothing Then chartControl.Controller.Tools.Add(tool2)
            ' Clearing before adding leaves only this selection's tools active. For example, index
            ' 1 leaves two tools, scroll then data zoom, and every other index leaves one.
            chartControl.Controller.Tools.Add(tool)

            ' refresh the chart
            chartControl.Refresh()
        Catch ex As Exception
            ' A failure before the controller is cleared, such as unset axis fields, leaves the
            ' previous tools active.
            MsgBox("Error Internal!", MsgBoxStyle.Critical)
        End Try
    End Sub
#End Region

#Region "Interface"
    ''' <summary>
    ''' This and the five handlers below only re-run UpdateCursorFromControls. It reads every
    ''' control at once, so the order in which the user changes them does not matter.
    ''' </summary>
    Private Sub CursorAxesComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CursorPen.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub
    Private Sub HorizontalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles HorizontalAxisSnapModeComboBox.SelectedIndexChanged

        UpdateCursorFromControls()
    End Sub
    Private Sub VerticalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles VerticalAxisSnapModeComboBox.SelectedIndexChanged

        UpdateCursorFromControls()
    End Sub

    Private Sub MouseDownCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MouseDownCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub
    Private Sub MouseUpCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MouseUpCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub
    Private Sub MouseMoveCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MouseMoveCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

#End Region
    ''' <summary>
    ''' Reloads the historical data so the X time lines up again, then removes the cursors from the
    ''' last-used axes. It then turns off Y paging and pins the primary Y view between
    ''' fdbdMinValueXS and fdbdMaxValueXS. The wait cursor is shown while this runs.
    ''' </summary>
    Private Sub ResetAxesButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ResetAxesButton.Click

        Application.UseWaitCursor = True
        'Allineo il tempo sull'asse X
        SubHistoricoWBT306Chart()

        Dim fnapplication1 As NAxis = chartControl.Charts(0).Axis(StandardAxis.PrimaryY)
        primaryXAxis.Cursors.Clear()
        primaryYAxis.Cursors.Clear()

        ' Disattivo il paging per ritornare a dove partiva il grafico
        chartControl.Charts(0).Axis(StandardAxis.PrimaryY).PagingView.Enabled = False
        ' Paging was disabled just above so that this fixed range view decides what is visible.
        ' The range is built from the two stored bounds.
        fnapplication1.View = New NRangeAxisView(New NRange1DD(fdbdMinValueXS, fdbdMaxValueXS), True, True)

        chartControl.Refresh()      ' Refresh grafico
        Application.UseWaitCursor = False
    End Sub

    Private Sub chartControl_PaddingChanged(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub cmdSaveChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveChart.Click
        '//Salvo l'immagine su file
        Using saveDialog As New SaveFileDialog
            Try
                ' gstrAppPath is joined directly to Working, so it must already end with a path
                ' separator for Working to be a subfolder.
                saveDialog.InitialDirectory = gstrAppPath & "Working"
                saveDialog.Filter = "(*.jpg)|*.jpg"
                saveDialog.Title = GetStrings(605 + gintLanguage)
                If saveDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                    Dim fileName2 As String = saveDialog.FileName
                    ' Exports a fixed 500 by 400 JPEG at screen resolution to the chosen file,
                    ' then puts a JPEG of the chart on the clipboard. A failure in either step
                    ' shows the localized message, and the dialog is still disposed by the Using
                    ' block.
                    chartControl.ImageExporter.SaveToFile(fileName2, New NSize(500, 400), NResolution.ScreenResolution, New NJpegImageFormat())
                    chartControl.ImageExporter.CopyToClipboard(New NJpegImageFormat())
                End If
            Catch ex As Exception
                MsgBox(GetStrings(606 + gintLanguage), MsgBoxStyle.Exclamation)
            End Try
        End Using

    End Sub

    ''' <summary>
    ''' Uses the same enable logic as the other scale handlers; a new day value recomputes the X
    ''' time scale.
    ''' </summary>
    Private Sub nUDDias_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDDias.ValueChanged
        ' Minuti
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
        SubUpdateScalaTempoX()
    End Sub

    ''' <summary>
    ''' Selecting hours enables only the hour spinner and recomputes the X time scale.
    ''' </summary>
    Private Sub optHoras_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optHoras.CheckedChanged

        ' Minuti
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
        SubUpdateScalaTempoX()

    End Sub
    ''' <summary>
    ''' Days is the Else branch of the shared logic, so this enables only the day spinner whenever
    ''' the other two options are unchecked.
    ''' </summary>
    Private Sub optDias_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDias.CheckedChanged

        ' Minuti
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
        SubUpdateScalaTempoX()
    End Sub

    Private Sub dtpDataFinal_CausesValidationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataFinal.CausesValidationChanged
    End Sub

    ''' <summary>
    ''' Lays out three bands inside the page margins: a header at the top, a footer at the bottom
    ''' and the chart between them. The chart height is the margin height minus both text heights.
    ''' For example, a 900-unit margin with 25-unit header and footer leaves 850 for the chart,
    ''' starting just below the header.
    ''' </summary>
    Private Sub OnPrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        ' the area that the Chart will occupy
        Dim layoutBounds As New RectangleF(ev.MarginBounds.Left, _
                ev.MarginBounds.Top, ev.MarginBounds.Width, ev.MarginBounds.Height)

        ' print the title of the chart
        Dim headerString As String = "Custom Header"
        Dim footerString As String = "Custom Footer"
        ' Header and footer are measured with the same font before anything is drawn, so the chart
        ' band can be sized first.
        Dim font As New Font("Arial", 15)
        Dim brush As Brush = New SolidBrush(Color.Black)

        ' measure the title
        Dim titleSize As SizeF = ev.Graphics.MeasureString(headerString, font)
        Dim footerSize As SizeF = ev.Graphics.MeasureString(footerString, font)

        ' draw the header
        Dim headerBounds As New RectangleF(layoutBounds.Left, layoutBounds.Top, layoutBounds.Width, titleSize.Height)
        ev.Graphics.DrawString(headerString, font, brush, headerBounds)

        ' the area that the Chart will occupy
        Dim chartBounds As New NRectangleF(layoutBounds.Left, headerBounds.Bottom, layoutBounds.Width, layoutBounds.Height - titleSize.Height - footerSize.Height)

        ' create a Chart Print View
        Dim printView As New Nevron.Chart.View.NChartPrintView(Me.chartControl.Document, ev.Graphics)

        ' print the chart in the specified bounds
        printView.Print(chartBounds)

        ' dispose the view
        printView.Dispose()

        ' draw the footer
        Dim footerBounds As New RectangleF(layoutBounds.Left, layoutBounds.Bottom - footerSize.Height, layoutBounds.Width, footerSize.Height)
        ' The footer rectangle is anchored to the bottom margin, so it sits flush there regardless
        ' of how the chart band was sized.
        ev.Graphics.DrawString(footerString, font, brush, footerBounds)

        ' The font and brush are created on every page, so they are released at the end of each
        ' call.
        font.Dispose()
        brush.Dispose()

    End Sub
    ''' <summary>
    ''' Page setup opens with m_PrintDocument's current settings and writes the choices back only
    ''' when not cancelled, so choices carry over between prints. The preview then renders
    ''' m_PrintDocument, whose pages are drawn by its PrintPage handler. Any exception is shown with
    ''' its own message.
    ''' </summary>
    Private Sub NButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimir.Click
        Try
            Using setup As New PageSetupDialog()

            ' Set the initial settings
            setup.PrinterSettings = Me.m_PrintDocument.PrinterSettings
            setup.PageSettings = Me.m_PrintDocument.DefaultPageSettings

            ' show the page setup dialog
            If setup.ShowDialog = DialogResult.Cancel Then
                ' Cancelling leaves m_PrintDocument unchanged and skips the preview. Returning
                ' inside the Using block still disposes the dialog.
                Return
            End If

            ' apply the chosen settings
            Me.m_PrintDocument.PrinterSettings = setup.PrinterSettings
            Me.m_PrintDocument.DefaultPageSettings = setup.PageSettings

            ' show a print preview
            Using preview As New PrintPreviewDialog()
            preview.Document = m_PrintDocument

            preview.ShowDialog()
            End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Performs the same reset as ResetAxesButton but pins the Y range to 0 to 18000 and does not
    ''' reload the data.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Clear together all Cursor
        primaryXAxis.Cursors.Clear()
        primaryYAxis.Cursors.Clear()

        ' Disattivo il paging per ritornare a dove partiva il grafico
        chartControl.Charts(0).Axis(StandardAxis.PrimaryY).PagingView.Enabled = False
        Dim fnapplication1 As NAxis = chartControl.Charts(0).Axis(StandardAxis.PrimaryY)

        fnapplication1.View = New NRangeAxisView(New NRange1DD(0, 18000), True, True)

        Dim min As Integer = CInt(fnapplication1.ViewRange.Begin)
        Dim max As Integer = CInt(fnapplication1.ViewRange.End)

        chartControl.Refresh()      ' Refresh grafico
    End Sub
    Private Sub cmdPausarTrend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPausarTrend.Click

        ' The pause state toggles only when gintOnLineStatus has the 4 flag; otherwise the click
        ' does nothing. Tag holds the current state: Pausar means running, so a click sets
        ' fblnIsPauseTrendWBT306 and relabels the button Continuar.
        If (gintOnLineStatus And 4) = 4 Then

            ' If Tag is anything other than Pausar, including Nothing, the Else branch runs and
            ' the trend resumes. Under Option Compare Text this comparison ignores case.
            If cmdPausarTrend.Tag = "Pausar" Then
                cmdPausarTrend.Tag = "Continuar"
                cmdPausarTrend.Text = "Continuar"
                fblnIsPauseTrendWBT306 = True
            Else
                cmdPausarTrend.Tag = "Pausar"
                cmdPausarTrend.Text = "Pausar"
                fblnIsPauseTrendWBT306 = False
            End If

        End If

    End Sub

#Region "Default time: Intervallo, Injection e Unfreezing"

    ''' <summary>
    ''' Reads the current equipment id and sets the timer fields to match. For id 34, the three text
    ''' boxes, their labels and Label14 to Label16 become visible and are filled from
    ''' funbln_GetStatusTimer, and the function returns True only if that read succeeds. For id 19
    ''' they are all hidden and False is returned. For any other id nothing changes and the default
    ''' False is returned.
    ''' </summary>
    Function funblnUpdateStatusTimer() As Boolean

        Dim lngEquipID As Integer
        Dim strEquiName As String = ""
        lngEquipID = 0
        Call Sub_GetIDandNomeEqui(lngEquipID, strEquiName)

        If lngEquipID = 34 Then
            txtTempIntervalo.Visible = True
            txtTempInj.Visible = True
            txtTempDesc.Visible = True

            lbTempIntervalo.Visible = True
            lbTempInj.Visible = True
            lbTempDesc.Visible = True

            Label14.Visible = True
            Label15.Visible = True
            Label16.Visible = True

            Dim dblInterval As Double
            Dim intInjection As Integer
            Dim intUnfreeze As Integer
            dblInterval = 0
            intInjection = 0
            intUnfreeze = 0

            Try
                ' The three values start at 0, so any mnemonic missing from the table shows as 0.
                ' Option Strict Off lets the numbers be assigned to the Text properties as
                ' strings.
                If funbln_GetStatusTimer(dblInterval, intInjection, intUnfreeze) Then

                    txtTempIntervalo.Text = dblInterval
                    txtTempInj.Text = intInjection
                    txtTempDesc.Text = intUnfreeze
                    funblnUpdateStatusTimer = True

                Else
                    funblnUpdateStatusTimer = False


                End If
            Catch ex As Exception
                funblnUpdateStatusTimer = False
            End Try

        ElseIf lngEquipID = 19 Then

            txtTempIntervalo.Visible = False
            txtTempInj.Visible = False
            txtTempDesc.Visible = False

            lbTempIntervalo.Visible = False
            lbTempInj.Visible = False
            lbTempDesc.Visible = False

            Label14.Visible = False
            Label15.Visible = False
            Label16.Visible = False

            funblnUpdateStatusTimer = False

        End If

    End Function
    ''' <summary>
    ''' Looks up the three timer rows in the table named after the equipment plus _Modbus and copies
    ''' each Valor into the matching ByRef argument: CA to the interval, INJT to injection and DESCT
    ''' to unfreeze. If several rows share a mnemonic, the last one read wins. Returns True when at
    ''' least one row was found, and False when none were found or an error occurred.
    ''' </summary>
    Private Function funbln_GetStatusTimer(ByRef timerInterval As Double, ByRef timerInjection As Integer, ByRef timerUnfreeze As Integer) As Boolean

        Dim rs As Recordset = Nothing
        Try


            Dim strSQL As String
            strSQL = ""

            Dim lngEquipID As Integer
            Dim strEquiName As String = ""
            lngEquipID = 0
            Call Sub_GetIDandNomeEqui(lngEquipID, strEquiName)

            ' The equipment name is placed inside square brackets in the SQL, so a name containing
            ' ] is rejected before any query is built.
            If InStr(strEquiName, "]") > 0 Then
                funbln_GetStatusTimer = False
                Exit Function
            End If

            '//Provo a copiare nella tabella RTA
            strSQL = "SELECT * FROM [" & strEquiName & "_Modbus] " & _
                                    "Where Mnemonico = 'CA' or Mnemonico = 'INJT' or Mnemonico = 'DESCT' ; "

            '//Imposto il recordset
            rs = gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

            '//Cerco i dati (cerco fra quelli scaricati)
            If Not rs.EOF Then

                Do While Not rs.EOF

                    ' Only the three mnemonics can come back from the query, so each row sets
                    ' exactly one argument.
                    Select Case rs.Fields("Mnemonico").Value

                        Case "CA"
                            ' Valor is converted implicitly to the argument's type. A Null value
                            ' cannot convert, so it raises an exception and the function returns
                            ' False.
                            timerInterval = rs.Fields("Valor").Value
                        Case "INJT"
                            timerInjection = rs.Fields("Valor").Value
                        Case "DESCT"
                            timerUnfreeze = rs.Fields("Valor").Value

                    End Select
                    rs.MoveNext()
                Loop
            Else
                'non ho dati 
                funbln_GetStatusTimer = False
                ' With no rows, the recordset is closed and control jumps to err_Exit, the label
                ' just before End Function, so the result stays False.
                rs.Close()
                GoTo err_Exit
            End If
            rs.Close()

            funbln_GetStatusTimer = True

            ' Exit Function here skips both the Catch and the err_Exit label.
            Exit Function

        Catch ex As Exception
            funbln_GetStatusTimer = False
            ' rs is checked first because the exception may come from OpenRecordset, before rs was
            ' ever assigned.
            If rs IsNot Nothing Then rs.Close()
        End Try
err_Exit:
    End Function
#End Region

End Class
