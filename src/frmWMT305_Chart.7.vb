' Connects the chart form's controls to the Nevron chart control. The interactivity combo box
' picks which tool the chart controller holds, attaching or clearing the shared axis cursors as it
' goes. Cursor, snap-mode and mouse-event controls all forward to UpdateCursorFromControls, and
' the time-unit options enable one numeric box before rescaling the X axis. Reset reloads history
' and reapplies a fixed left-axis range, export writes a JPEG file and a clipboard copy, and
' printing shows page setup and preview for m_PrintDocument, while OnPrintPage lays a header, the
' chart and a footer inside the page margins.
Option Compare Text

Imports System.Drawing.Printing

Partial Public Class frmWMT305_Chart
    Inherits System.Windows.Forms.Form




    ''' <summary>
    ''' Switches both axis cursors to data snapping, so a cursor placed with the mouse settles on a
    ''' data value rather than the raw pointer position.
    ''' </summary>
    Private Sub chartControl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        vertAxisCursor.AxisValueSnapMode = Nevron.Chart.AxisValueSnapMode.Data
        horzAxisCursor.AxisValueSnapMode = Nevron.Chart.AxisValueSnapMode.Data
    End Sub

    ''' <summary>
    ''' Rebuilds the chart's interaction state from the selected index and ends by swapping the
    ''' chosen tool into the controller, so only one tool is active after each change.
    ''' </summary>
    Private Sub InteractivityToolComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InteractivityToolComboBox.SelectedIndexChanged
        Try
            ' Get the interactivity tool
            Dim tool As Nevron.Chart.WinForm.NTool = Nothing
            ' The index maps to the tool as follows: 0 is axis scroll, 1 is the shared data-zoom
            ' tool, 2 is the shared data-cursor tool with cursors attached, 3 is axis scroll with
            ' paging, 4 is zoom, and 5 is offset.
            Select Case InteractivityToolComboBox.SelectedIndex
                Case 0
                    tool = New Nevron.Chart.WinForm.NAxisScrollTool

                    ' 1. Clear axis cursors
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()


                Case 1
                    Dim Scroll As New Nevron.Chart.WinForm.NAxisScrollTool
                    chartControl.Controller.Tools.Add(Scroll)
                    ' Configure the chart for the action
                    Dim chart As Nevron.Chart.NChart = chartControl.Charts(0)

                    ' 2. Create and configure the appropriate tool
                    tool = m_DataZoomTool

                    ' 3. Clear axis cursors
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                Case 2
                    ' Create the tool
                    tool = m_DataCursorTool
                    ' The same cursor objects are reused every time, and every other case clears
                    ' them, so choosing index 2 again re-attaches them rather than creating new
                    ' ones.
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 3
                    ' Configure the chart for the action
                    If ((gintOnLineStatus And 4) = 4) Then
                        MsgBox(GetStrings(604 + gintLanguage), MsgBoxStyle.Exclamation)
                    End If
                    ' Create and configure the appropriate tool
                    tool = New Nevron.Chart.WinForm.NAxisScrollTool

                    ' 1. Clear axis cursors
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    ' Paging and the bottom scroll bar with its reset button are turned on only
                    ' while cmdIniciar is enabled; otherwise the scroll bar is hidden.
                    If cmdIniciar.Enabled Then
                        m_Chart.Axis(Nevron.Chart.StandardAxis.Bottom).PagingView.Enabled = True
                        m_Chart.Axis(Nevron.Chart.StandardAxis.Left).PagingView.Enabled = True
                        m_Chart.Axis(Nevron.Chart.StandardAxis.Bottom).ScrollBar.Visible = True
                        m_Chart.Axis(Nevron.Chart.StandardAxis.Bottom).ScrollBar.ResetButton.Visible = True
                        chartControl.Refresh()

                    Else
                        m_Chart.Axis(Nevron.Chart.StandardAxis.Bottom).ScrollBar.Visible = False
                        m_Chart.Axis(Nevron.Chart.StandardAxis.Bottom).ScrollBar.ResetButton.Visible = False
                        chartControl.Refresh()
                    End If


                Case 4
                    ' Create and configure the appropriate tool
                    tool = New Nevron.Chart.WinForm.NZoomTool

                    ' 1. Clear axis cursors
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                Case 5
                    ' Create and configure the appropriate tool
                    tool = New Nevron.Chart.WinForm.NOffsetTool

                    ' 1. Clear axis cursors
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
            End Select

            ' Only index 3 keeps the scroll-bar state set above; every other choice hides the
            ' bottom scroll bar and its reset button.
            If InteractivityToolComboBox.SelectedIndex = 3 Then
            Else
                m_Chart.Axis(Nevron.Chart.StandardAxis.Bottom).ScrollBar.Visible = False
                m_Chart.Axis(Nevron.Chart.StandardAxis.Bottom).ScrollBar.ResetButton.Visible = False
            End If



            ' Configure the chart control
            chartControl.Controller.Tools.Clear()
            chartControl.Controller.Tools.Add(tool)
            chartControl.Refresh()

        Catch ex As Exception
            ' Any failure shows a fixed message; steps already done in the case, such as clearing
            ' cursors, stay applied.
            MsgBox("Error Internal!", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Despite its name, this handles CursorPen.SelectedIndexChanged.
    ''' </summary>
    Private Sub CursorAxesComboBox_SelectedIndexChanged(ByVal sender As System.Object, _
     ByVal e As System.EventArgs) Handles CursorPen.SelectedIndexChanged

        Me.UpdateCursorFromControls()
    End Sub

    Private Sub HorizontalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As System.Object, _
     ByVal e As System.EventArgs) Handles HorizontalAxisSnapModeComboBox.SelectedIndexChanged

        Me.UpdateCursorFromControls()
    End Sub

    Private Sub VerticalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As System.Object, _
     ByVal e As System.EventArgs) Handles VerticalAxisSnapModeComboBox.SelectedIndexChanged

        Me.UpdateCursorFromControls()
    End Sub

    Private Sub MouseDownCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseDownCheckBox.CheckedChanged

        Me.UpdateCursorFromControls()
    End Sub

    Private Sub MouseUpCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseUpCheckBox.CheckedChanged

        Me.UpdateCursorFromControls()
    End Sub

    Private Sub MouseMoveCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseMoveCheckBox.CheckedChanged

        Me.UpdateCursorFromControls()
    End Sub

    Private Sub ResetAxesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetAxesButton.Click
        ' The wait cursor covers the history reload done by SubHistoricoWMT305Chart.
        Application.UseWaitCursor = True

        SubHistoricoWMT305Chart()

        ' Despite the X in its name, this variable holds the left (vertical) axis.
        Dim axisRangeX As Nevron.Chart.NAxis = chartControl.Charts(0).Axis(Nevron.Chart.StandardAxis.Left)

        ' 1. Clear axis cursors
        primaryXAxis.Cursors.Clear()
        primaryYAxis.Cursors.Clear()

        ' Paging is switched off before a fixed range view is assigned to the same axis.
        chartControl.Charts(0).Axis(Nevron.Chart.StandardAxis.Left).PagingView.Enabled = False

        ' The range comes from fdbdMinValueXS and fdbdMaxValueXS as they stand after the reload
        ' above.
        axisRangeX.View = New Nevron.Chart.NRangeAxisView(New Nevron.GraphicsCore.NRange1DD(fdbdMinValueXS, fdbdMaxValueXS), True, True)


        chartControl.Refresh()
        Application.UseWaitCursor = False
    End Sub

    Private Sub chartControl_PaddingChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub cmdSaveChart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSaveChart.Click

        Using saveFileDialog As New SaveFileDialog
            Try
                ' gstrAppPath is joined with "Working" with no separator added, so it must already
                ' end in a path separator.
                saveFileDialog.InitialDirectory = gstrAppPath & "Working"
                saveFileDialog.Filter = "(*.jpg)|*.jpg"
                saveFileDialog.Title = GetStrings(605 + gintLanguage)
                If saveFileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                    ' The file is written at a fixed 500 by 400 size at screen resolution,
                    ' whatever the control's size on screen. A failure in either the save or the
                    ' clipboard copy shows the same localized message.
                    Dim filepath As String = saveFileDialog.FileName


                    ' Save the chart image to a file
                    chartControl.ImageExporter.SaveToFile(filepath, New Nevron.GraphicsCore.NSize(500, 400), Nevron.GraphicsCore.NResolution.ScreenResolution,
                                                          New Nevron.GraphicsCore.NJpegImageFormat())

                    ' Export the chart image to the clipboard
                    chartControl.ImageExporter.CopyToClipboard(New Nevron.GraphicsCore.NJpegImageFormat())
                End If
            Catch ex As Exception
                MsgBox(GetStrings(606 + gintLanguage), MsgBoxStyle.Exclamation)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' This handler and the two option handlers below share the same logic. Only the numeric box
    ''' matching the checked option stays enabled, with days as the fallback when neither minutes
    ''' nor hours is checked, and then the X time scale is recomputed.
    ''' </summary>
    Private Sub nUDDias_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDDias.ValueChanged
        If optMinutos.Checked Then
            nUDMinutos.Enabled = True : nUDHoras.Enabled = False : nUDDias.Enabled = False
        ElseIf optHoras.Checked Then
            nUDMinutos.Enabled = False : nUDHoras.Enabled = True : nUDDias.Enabled = False
        Else
            nUDMinutos.Enabled = False : nUDHoras.Enabled = False : nUDDias.Enabled = True
        End If
        SubUpdateScalaTempoX()
    End Sub

    Private Sub optHoras_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optHoras.CheckedChanged
        If optMinutos.Checked Then
            nUDMinutos.Enabled = True : nUDHoras.Enabled = False : nUDDias.Enabled = False
        ElseIf optHoras.Checked Then
            nUDMinutos.Enabled = False : nUDHoras.Enabled = True : nUDDias.Enabled = False
        Else
            nUDMinutos.Enabled = False : nUDHoras.Enabled = False : nUDDias.Enabled = True
        End If
        SubUpdateScalaTempoX()
    End Sub

    Private Sub optDias_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDias.CheckedChanged
        If optMinutos.Checked Then
            nUDMinutos.Enabled = True : nUDHoras.Enabled = False : nUDDias.Enabled = False
        ElseIf optHoras.Checked Then
            nUDMinutos.Enabled = False : nUDHoras.Enabled = True : nUDDias.Enabled = False
        Else
            nUDMinutos.Enabled = False : nUDHoras.Enabled = False : nUDDias.Enabled = True
        End If
        SubUpdateScalaTempoX()
    End Sub

    Private Sub dtpDataFinal_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDataFinal.CausesValidationChanged
    End Sub


#Region "IMPRIMIR"

    ''' <summary>
    ''' Lays out one page inside the margins. For example, margins at 100,100 of size 650 by 900
    ''' with a 24-unit header and footer give a chart rectangle from top 124 with height 852, and
    ''' the footer drawn at top 976.
    ''' </summary>
    Private Sub OnPrintPage(ByVal sender As System.Object, ByVal ev As Printing.PrintPageEventArgs)


        ' Determine Rectangle in which to do layout
        Dim rectView As RectangleF = _
           New RectangleF(ev.MarginBounds.Left, ev.MarginBounds.Top, ev.MarginBounds.Width, ev.MarginBounds.Height)

        ' Measure custom header and footer height
        Dim strHeader As String = "Custom Header"
        Dim strFooter As String = "Custom Footer"
        ' The font and brush are created for each page and disposed at the end of the handler.
        Dim g_fontHeaderFooter As Font = New Font("Arial", 15)
        Dim g_brushHeaderFooter As Brush = New SolidBrush(Color.Black)

        Dim sizeHeader As SizeF = ev.Graphics.MeasureString(strHeader, g_fontHeaderFooter)
        Dim sizeFooter As SizeF = ev.Graphics.MeasureString(strFooter, g_fontHeaderFooter)

        ' Print custom header
        Dim rectHeader As RectangleF = New RectangleF(rectView.Left, rectView.Top, rectView.Width, _
           sizeHeader.Height)

        ' The header is clipped to a band exactly one measured text line high at the top of the
        ' margin area.
        ev.Graphics.DrawString(strHeader, g_fontHeaderFooter, g_brushHeaderFooter, rectHeader)

        ' Determine chart print rectangle
        Dim rectChart As Nevron.GraphicsCore.NRectangleF = New Nevron.GraphicsCore.NRectangleF(rectView.Left, rectHeader.Bottom, rectView.Width, _
           rectView.Height - sizeHeader.Height - sizeFooter.Height)

        ' Create chart print view
        Dim chartPrintView As New Nevron.Chart.View.NChartPrintView(chartControl.Document, ev.Graphics)

        ' Print the chart
        chartPrintView.Print(rectChart)

        ' Dispose the print view
        chartPrintView.Dispose()

        ' Print custom footer
        Dim rectFooter As RectangleF = New RectangleF(rectView.Left, rectView.Bottom - sizeFooter.Height, rectView.Width, _
           sizeFooter.Height)

        ev.Graphics.DrawString(strFooter, g_fontHeaderFooter, g_brushHeaderFooter, rectFooter)

        ' Clean up
        g_fontHeaderFooter.Dispose()
        g_brushHeaderFooter.Dispose()

    End Sub

    'IMPRESSÃO DO PROXIMO NEW

    Private Sub NButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimir.Click
        Try
            ' Cancelling page setup exits before the preview; the Using block still disposes the
            ' dialog. Accepted settings are copied back to m_PrintDocument so the preview uses
            ' them.
            Using PrintSetDlg As New PageSetupDialog
            PrintSetDlg.PrinterSettings = m_PrintDocument.PrinterSettings
            PrintSetDlg.PageSettings = m_PrintDocument.DefaultPageSettings
            If PrintSetDlg.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
            m_PrintDocument.PrinterSettings = PrintSetDlg.PrinterSettings
            m_PrintDocument.DefaultPageSettings = PrintSetDlg.PageSettings

            Using MyPrintPreview As New PrintPreviewDialog
            MyPrintPreview.Document = m_PrintDocument

            MyPrintPreview.ShowDialog()
            End Using
            End Using
        Catch Ex As Exception
            ' Any printing or preview error is shown with its own message text.
            MessageBox.Show(Ex.Message())
        End Try


    End Sub
#End Region

    ''' <summary>
    ''' Clears the cursors and gives the left axis a fixed view from 0 to 18000 (5 * 60 * 60), with
    ''' paging disabled first as in the reset handler.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        primaryXAxis.Cursors.Clear()
        primaryYAxis.Cursors.Clear()

        chartControl.Charts(0).Axis(Nevron.Chart.StandardAxis.Left).PagingView.Enabled = False

        Dim axisRangeX As Nevron.Chart.NAxis = chartControl.Charts(0).Axis(Nevron.Chart.StandardAxis.Left)

        axisRangeX.View = New Nevron.Chart.NRangeAxisView(New Nevron.GraphicsCore.NRange1DD(0, (5 * 60 * 60)), True, True)

        Dim intBegin As Integer = CInt(axisRangeX.ViewRange.Begin)
        Dim intEnd As Integer = CInt(axisRangeX.ViewRange.End)
        chartControl.Refresh()

    End Sub

    ''' <summary>
    ''' The pause toggle responds only when bit 4 of gintOnLineStatus is set. The Tag holds the
    ''' current state. With text comparison mode, a Tag of "Pausar" in any letter case sets the
    ''' pause flag and changes the text to "Continuar". Any other Tag, including Nothing, clears the
    ''' flag and restores "Pausar".
    ''' </summary>
    Private Sub cmdPausarTrend_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles cmdPausarTrend.Click

        If (gintOnLineStatus And 4) = 4 Then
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
