' Event handlers for a Nevron chart form that let the user pick how to interact with the chart,
' tune cursor and time-scale settings, reset the axes, export, print and pause a live trend. Most
' handlers change the paging views, scroll bars or cursors of the primary axes and then call
' chartControl.Refresh so the change is drawn. The cursor option controls all call
' UpdateCursorFromControls, and the time-scale options all call SubUpdateScalaTempoX. Option
' Compare Text makes string comparisons here case-insensitive, which includes the Tag test in
' cmdPausarTrend_Click.
Option Compare Text

Imports Nevron.Chart
Imports Nevron.ColorSpace
Imports Nevron.GraphicsCore
Imports Nevron.Chart.WinForm
Imports System.Drawing.Printing
Imports Nevron.Chart.View

Partial Public Class frmWMT305_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns on paging for both primary axes only while cmdIniciar is enabled; otherwise it leaves
    ''' the chart unchanged.
    ''' </summary>
    Private Sub chkScroll_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        If cmdIniciar.Enabled = True Then
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True
            m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True
            chartControl.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Any mouse press makes both axis cursors snap to minor ticks, whatever the snap-mode combo
    ''' boxes currently say.
    ''' </summary>
    Private Sub chartControl_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        vertAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks
        horzAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks
    End Sub

    ''' <summary>
    ''' The combo index picks the active tool: 0 axis scroll, 1 data zoom, 2 data cursor, 3 axis
    ''' scroll with paging and scroll bar, 4 zoom, 5 offset. Any exception raised while switching
    ''' shows a generic error box instead of propagating.
    ''' </summary>
    Private Sub InteractivityToolComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles InteractivityToolComboBox.SelectedIndexChanged
        Try
            Dim tool As NTool
            Select Case InteractivityToolComboBox.SelectedIndex
                Case 0
                    tool = New NAxisScrollTool
                    ' Every mode except 2 clears the axis cursors, so they are visible only while
                    ' the data cursor tool is active.
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                Case 1
                    Dim myTool As NAxisScrollTool
                    myTool = New NAxisScrollTool()

                    chartControl.Controller.Tools.Add(myTool)
                    tool = m_DataZoomTool
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                Case 2

                    tool = m_DataCursorTool
                    ' Every other mode clears these cursors, and this handler runs only when the
                    ' index changes, so the same cursor objects are not added twice in a row.
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 3
                    ' Tests bit 4 of the status flags: a status of 6 (binary 110) gives 6 And 4 =
                    ' 4, so the warning appears, but the tool still switches afterwards.
                    If (gintOnLineStatus And 4) = 4 Then 'Final Registros Storico WMT305
                        MsgBox(GetStrings(604 + gintLanguage), MsgBoxStyle.Exclamation)
                    End If

                    tool = New NAxisScrollTool
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    ' The X scroll bar and its reset button appear only while cmdIniciar is
                    ' enabled; otherwise both are hidden even in this mode.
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

                    tool = New NZoomTool()
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                Case 5
                    tool = New NOffsetTool()
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
            End Select

            ' Hides the X scroll bar for every mode but 3, so the scroll bar belongs to that mode
            ' alone.
            If InteractivityToolComboBox.SelectedIndex <> 3 Then
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
            End If

            ' Clearing before adding leaves exactly one tool in the controller after each change
            ' of mode.
            chartControl.Controller.Tools.Clear()
            chartControl.Controller.Tools.Add(tool)

            chartControl.Refresh()

        Catch exception As Exception
            MsgBox("Error Internal!", MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Runs when CursorPen's selection changes; this handler and the five below it all rebuild the
    ''' cursor setup through UpdateCursorFromControls.
    ''' </summary>
    Private Sub CursorAxesComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CursorPen.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub HorizontalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles HorizontalAxisSnapModeComboBox.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

    Private Sub VerticalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VerticalAxisSnapModeComboBox.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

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
    ''' Reloads the historical data first, then clears the cursors and fixes the Y axis to the range
    ''' fdbdMinValueXS to fdbdMaxValueXS; the wait cursor stays shown for the whole reload.
    ''' </summary>
    Private Sub ResetAxesButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResetAxesButton.Click

        Application.UseWaitCursor = True

        SubHistoricoWMT305Chart()

        Dim axis As NAxis = chartControl.Charts(0).Axis(StandardAxis.PrimaryY)

        primaryXAxis.Cursors.Clear()
        primaryYAxis.Cursors.Clear()

        ' Paging is turned off so that the range view set on the next line controls the visible Y
        ' range.
        chartControl.Charts(0).Axis(StandardAxis.PrimaryY).PagingView.Enabled = False
        axis.View = New NRangeAxisView(New NRange1DD(fdbdMinValueXS, fdbdMaxValueXS), True, True)

        chartControl.Refresh()

        Application.UseWaitCursor = False

    End Sub

    Private Sub chartControl_PaddingChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    ''' <summary>
    ''' Writes a 500 by 400 JPEG at screen resolution to the chosen file and also places a JPEG copy
    ''' on the clipboard; an error in either step shows the localized message.
    ''' </summary>
    Private Sub cmdSaveChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveChart.Click
        Using dialog As New SaveFileDialog()
            Try

                ' The folder name is appended directly to gstrAppPath, so gstrAppPath must already
                ' end with a path separator.
                dialog.InitialDirectory = gstrAppPath & "Working"
                dialog.Filter = "(*.jpg)|*.jpg"
                ' Text is looked up by a base key plus gintLanguage; with gintLanguage 0 the title
                ' is string 605.
                dialog.Title = GetStrings(605 + gintLanguage)

                If dialog.ShowDialog(Me) = DialogResult.OK Then
                    Dim filePath As String = dialog.FileName
                    chartControl.ImageExporter.SaveToFile(filePath, New NSize(500, 400), NResolution.ScreenResolution, New NJpegImageFormat())
                    chartControl.ImageExporter.CopyToClipboard(New NJpegImageFormat())
                End If
            Catch ex As Exception
                MsgBox(GetStrings(606 + gintLanguage), MsgBoxStyle.Exclamation)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Enables only the spinner that matches the checked option (minutes, hours, or days when
    ''' neither of the other two is checked), then recomputes the X time scale. The same value
    ''' change in nUDDias therefore also refreshes the scale.
    ''' </summary>
    Private Sub nUDDias_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDDias.ValueChanged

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


    ''' <summary>
    ''' Uses the same enable rule as nUDDias_ValueChanged, so switching to hours leaves only
    ''' nUDHoras editable before the scale is rebuilt.
    ''' </summary>
    Private Sub optHoras_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optHoras.CheckedChanged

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

    ''' <summary>
    ''' Same rule again for the days option, keeping the three handlers in step whichever control
    ''' fires.
    ''' </summary>
    Private Sub optDias_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDias.CheckedChanged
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

    Private Sub dtpDataFinal_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDataFinal.CausesValidationChanged
    End Sub

    ''' <summary>
    ''' Splits the page margins into a header band, a chart band and a footer band. The chart band
    ''' is the margin height minus both text heights: a 1000-unit margin with 23-unit header and
    ''' footer prints the chart 954 units tall, starting 23 units below the top.
    ''' </summary>
    Private Sub OnPrintPage(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        ' printing area
        Dim rect As New RectangleF(ev.MarginBounds.Left, ev.MarginBounds.Top, ev.MarginBounds.Width, ev.MarginBounds.Height)

        ' draw header
        Dim header As String = "Custom Header"
        Dim footer As String = "Custom Footer"

        Dim font As New Font("Arial", 15)
        Dim brush As Brush = New SolidBrush(Color.Black)

        Dim headerSize As SizeF = ev.Graphics.MeasureString(header, font)
        Dim footerSize As SizeF = ev.Graphics.MeasureString(footer, font)

        Dim headerRect As New RectangleF(rect.Left, rect.Top, rect.Width, headerSize.Height)
        ev.Graphics.DrawString(header, font, brush, headerRect)

        ' printing to 
        Dim printRect As NRectangleF = New NRectangleF(rect.Left, headerRect.Bottom, rect.Width, rect.Height - headerSize.Height - footerSize.Height)

        ' The print view is disposed as soon as the chart is drawn; the font and brush are
        ' disposed at the end of the page.
        Dim view As NChartPrintView = New NChartPrintView(Me.chartControl.Document, ev.Graphics)
        view.Print(printRect)
        view.Dispose()

        ' draw footer
        Dim footerRect As New RectangleF(rect.Left, rect.Bottom - footerSize.Height, rect.Width, footerSize.Height)
        ev.Graphics.DrawString(footer, font, brush, footerRect)

        font.Dispose()
        brush.Dispose()

    End Sub


    ''' <summary>
    ''' Page setup comes first; Cancel returns without a preview, and the Using block still disposes
    ''' the dialog. Accepted settings are copied back to m_PrintDocument so the preview renders with
    ''' them. Any exception is shown with its own message.
    ''' </summary>
    Private Sub NButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdImprimir.Click
        Try
            Using setupDlg As PageSetupDialog = New PageSetupDialog()
            setupDlg.PrinterSettings = m_PrintDocument.PrinterSettings
            setupDlg.PageSettings = m_PrintDocument.DefaultPageSettings

            If setupDlg.ShowDialog() = DialogResult.Cancel Then
                Return
            End If
            m_PrintDocument.PrinterSettings = setupDlg.PrinterSettings
            m_PrintDocument.DefaultPageSettings = setupDlg.PageSettings
            End Using

            Using previewDlg As PrintPreviewDialog = New PrintPreviewDialog()
            previewDlg.Document = m_PrintDocument
            previewDlg.ShowDialog()
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Clears the cursors, turns off Y paging and fixes the Y axis to 0 through 18000.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs)

        primaryXAxis.Cursors.Clear()
        primaryYAxis.Cursors.Clear()

        chartControl.Charts(0).Axis(StandardAxis.PrimaryY).PagingView.Enabled = False

        Dim axis As NAxis = chartControl.Charts(0).Axis(StandardAxis.PrimaryY)

        axis.View = New NRangeAxisView(New NRange1DD(0, 18000), True, True)
        Dim newMin As Integer = axis.ViewRange.Begin
        Dim newMax As Integer = axis.ViewRange.End

        chartControl.Refresh()
    End Sub

    ''' <summary>
    ''' The toggle works only while bit 4 of the status flags is set. Because of Option Compare Text
    ''' the Tag test ignores case, and any Tag other than Pausar takes the Else branch and resets
    ''' the button to Pausar. fblnIsPauseTrendWMT305 is True exactly while the button offers
    ''' Continuar.
    ''' </summary>
    Private Sub cmdPausarTrend_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPausarTrend.Click
        If (gintOnLineStatus And 4) = 4 Then 'Final Registros Storico WMT305

            If cmdPausarTrend.Tag = "Pausar" Then

                cmdPausarTrend.Tag = "Continuar"
                cmdPausarTrend.Text = "Continuar"
                fblnIsPauseTrendWMT305 = True

            Else

                cmdPausarTrend.Tag = "Pausar"
                cmdPausarTrend.Text = "Pausar"
                fblnIsPauseTrendWMT305 = False
            End If
        End If
    End Sub

End Class
