' Event handlers for the chart form's controls: choosing the active interaction tool, the cursor
' options, resetting the axes, saving an image and print preview. The tool combo box installs
' exactly one tool on the controller, adds or removes the axis cursors and shows the X scroll bar
' only for index 3. Whether that scroll bar appears depends on cmdIniciar being enabled. Reset
' disables paging, forces tool index 0 and then calls SubHistoricoWUI211Chart. Printing goes
' through m_PrintDocument with page setup followed by preview, and OnPrintPage stacks a header,
' the chart and a footer inside the page margins.
Imports VB = Microsoft.VisualBasic
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports Nevron.UI.WinForm.Controls
Imports Nevron.Chart.View
Imports Nevron.Dom
Imports Nevron.ChartExtra
Imports Nevron.PDFWriter
Imports Nevron.UI
Imports Nevron.System
Imports Nevron.UI.WinForm.Dialog.Style
Imports Nevron.UI.WinForm.Dialog
Imports Nevron.Chart.Dialog.Series
Partial Public Class frmWUI211_Chart
    Inherits System.Windows.Forms.Form

#Region " Member Variables "

#End Region

#Region " private methods "


    ''' <summary>
    ''' On tool combo box change.
    ''' </summary>
    ''' <param name="sender">The sender.</param>
    ''' <param name="e">The event arguments.</param>
    Private Sub InteractivityToolComboBox_SelectedIndexChanged( _
                    ByVal sender As Object, _
                    ByVal e As EventArgs) Handles InteractivityToolComboBox.SelectedIndexChanged

        Try

            Dim tool As NTool = Nothing

            ' Indices 0 to 5 each pick a tool; only index 2 adds the horizontal and vertical axis
            ' cursors, and the others remove them.
            Select Case InteractivityToolComboBox.SelectedIndex
                Case 0 ' scroll tool
                    tool = New NAxisScrollTool()
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    Exit Select
                Case 1 ' zoom tool
                    Dim mZoomOutTool As New Nevron.Chart.WinForm.NAxisScrollTool
                    Me.chartControl.Controller.Tools.Add(mZoomOutTool)
                    Dim chart As NChart = chartControl.Charts(0)
                    ' Index 1 installs the existing m_DataZoomTool field.
                    tool = m_DataZoomTool
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    Exit Select
                Case 2 ' cursor tool
                    ' Cursor mode reuses the m_DataCursorTool field and attaches both axis
                    ' cursors.
                    tool = m_DataCursorTool
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                    Exit Select
                Case 3

                    ' axis scroll tool
                    If (gintOnLineStatus And 4) = 4 Then
                        ' Bit value 4 of gintOnLineStatus: a status of 5 (4 + 1) gives 5 And 4 =
                        ' 4, so the warning shows; a status of 3 gives 0, so it does not. The
                        ' message warns that the chart stops updating while logging goes on.
                        MsgBox("Esta função faz parar a atualização no gráfico, porem ainda continua em estado de logging!", vbExclamation)
                    End If

                    tool = New NAxisScrollTool()
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    ' With cmdIniciar enabled, paging is turned on for both primary axes and the X
                    ' scroll bar is shown without its reset button; otherwise the scroll bar stays
                    ' hidden.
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

                    Exit Select
                Case 4 ' zoom tool
                    tool = New NZoomTool()
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    Exit Select
                Case 5 ' offset tool
                    tool = New NOffsetTool()
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    Exit Select
            End Select

            ' Any choice other than 3 hides the X scroll bar, so it never lingers after leaving
            ' index 3.
            If (InteractivityToolComboBox.SelectedIndex <> 3) Then
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
            End If

            ' Clearing first leaves the chosen tool as the only one on the controller.
            chartControl.Controller.Tools.Clear()
            chartControl.Controller.Tools.Add(tool)
            chartControl.Refresh()

        Catch ex As Exception
            MsgBox("Error Internal!", MsgBoxStyle.Critical)
        End Try
    End Sub


    ''' <summary>
    ''' On cursor pen style combo change.
    ''' </summary>
    ''' <param name="sender">The sender.</param>
    ''' <param name="e">The event arguments.</param>
    Private Sub CursorAxesComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CursorPen.SelectedIndexChanged
        ' Each cursor option control below funnels into UpdateCursorFromControls, so the cursors
        ' follow the current settings of those controls.
        UpdateCursorFromControls()
    End Sub

    ''' <summary>
    ''' On horizontal axis snap mode changed.
    ''' </summary>
    ''' <param name="sender">The sender.</param>
    ''' <param name="e">The event arguments.</param>
    Private Sub HorizontalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles HorizontalAxisSnapModeComboBox.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

    ''' <summary>
    ''' On vertial axis snap mode change.
    ''' </summary>
    ''' <param name="sender">The sender.</param>
    ''' <param name="e">The event arguments.</param>
    Private Sub VerticalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles VerticalAxisSnapModeComboBox.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub

    ''' <summary>
    ''' On check box change.
    ''' </summary>
    ''' <param name="sender">The sender.</param>
    ''' <param name="e">The event arguments.</param>
    Private Sub MouseDownCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MouseDownCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    ''' <summary>
    ''' On check box change.
    ''' </summary>
    ''' <param name="sender">The sender.</param>
    ''' <param name="e">The event arguments.</param>
    Private Sub MouseUpCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MouseUpCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    ''' <summary>
    ''' On check box change.
    ''' </summary>
    ''' <param name="sender">The sender.</param>
    ''' <param name="e">The event arguments.</param>
    Private Sub MouseMoveCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MouseMoveCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    ''' <summary>
    ''' Reset the axes to their default scale.
    ''' </summary>
    ''' <param name="sender">The sender.</param>
    ''' <param name="e">The event arguments.</param>
    Private Sub ResetAxesButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ResetAxesButton.Click
        Dim chart As NChart = chartControl.Charts(0)
        ' The Byte counter runs 0, 1, 2, repeating the same steps each pass; setting SelectedIndex
        ' to 0 raises the tool combo handler, which installs a scroll tool and hides the X scroll
        ' bar.
        For index As Byte = 0 To 2
            chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = False
            chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = False
            InteractivityToolComboBox.SelectedIndex = 0
            chartControl.Refresh()

        Next

        Application.UseWaitCursor = True


        ' The application-wide wait cursor is shown only while SubHistoricoWUI211Chart runs.
        SubHistoricoWUI211Chart()

        Application.UseWaitCursor = False

    End Sub

    Private Sub chartControl_PaddingChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chartControl.PaddingChanged

    End Sub

    Private Sub cmdSaveChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveChart.Click

        Dim mPathFileSave As String
        Dim mSaveFile As New SaveFileDialog

        Try


            ' Plain concatenation, so gstrAppPath must end with a path separator for this to point
            ' inside it.
            mSaveFile.InitialDirectory = gstrAppPath & "Working"
            mSaveFile.Filter = "(*.jpg)|*.jpg"
            mSaveFile.Title = "Salvar gráfico."

            If mSaveFile.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                mPathFileSave = mSaveFile.FileName

                ' Saves a 500 by 400 JPEG at screen resolution, whatever the on-screen size.
                Me.chartControl.ImageExporter.SaveToFile(mPathFileSave, New Nevron.GraphicsCore.NSize(500, 400), Nevron.GraphicsCore.NResolution.ScreenResolution, New NJpegImageFormat())
                ' Also copies a JPEG of the chart to the clipboard.
                Me.chartControl.ImageExporter.CopyToClipboard(New NJpegImageFormat())

            End If

        Catch ex As Exception
            MsgBox("Não foi possível salvar a figura.", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Private Sub nUDDias_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDDias.ValueChanged

    End Sub

    Private Sub optHoras_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optHoras.CheckedChanged

        ' Hours, days and minutes options share one handler by forwarding the same sender and
        ' arguments.
        optMinutos_CheckedChanged(sender, e)

    End Sub

    Private Sub optDias_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDias.CheckedChanged

        optMinutos_CheckedChanged(sender, e)

    End Sub

    Private Sub dtpDataFinal_CausesValidationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataFinal.CausesValidationChanged

    End Sub

    Private Sub OnPrintPage(ByVal sender As Object, ByVal ev As Printing.PrintPageEventArgs)
        ' Everything is placed inside the printer margins. Example: a margin height of 900 with
        ' header and footer each 25 high gives a chart 850 high starting at the header's bottom
        ' edge.
        Dim rcLayout As New RectangleF(ev.MarginBounds.Left, ev.MarginBounds.Top, ev.MarginBounds.Width, ev.MarginBounds.Height)
        Dim strHeaderText As String = "Custom Header"
        Dim strFooterText As String = "Custom Footer"

        Dim font As New Font("Arial", 15.0F)
        Dim brush As Brush = New SolidBrush(Color.Black)

        Dim headerSize As SizeF = ev.Graphics.MeasureString(strHeaderText, font)
        Dim footerSize As SizeF = ev.Graphics.MeasureString(strFooterText, font)

        ' Draw the page header
        Dim rcHeader As New RectangleF(rcLayout.Left, rcLayout.Top, rcLayout.Width, headerSize.Height)
        ' Header height is measured with the same 15-point font, so the chart starts right below
        ' the text.
        ev.Graphics.DrawString(strHeaderText, font, brush, rcHeader)

        ' Draw the chart
        Dim rcChart As New NRectangleF(rcLayout.Left, rcHeader.Bottom, rcLayout.Width, rcLayout.Height - headerSize.Height - footerSize.Height)
        ' Prints the chart control's document into the middle rectangle on the page's Graphics,
        ' then disposes the view.
        Dim printView As New NChartPrintView(chartControl.Document, ev.Graphics)
        printView.Print(rcChart)
        printView.Dispose()

        ' Draw the page footer
        Dim rcFooter As New RectangleF(rcLayout.Left, rcLayout.Bottom - footerSize.Height, rcLayout.Width, footerSize.Height)
        ' Footer is anchored to the bottom margin using its measured height.
        ev.Graphics.DrawString(strFooterText, font, brush, rcFooter)

        font.Dispose()
        brush.Dispose()
    End Sub
    Private Sub NButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButton1.Click
        ' Display the page setup dialog.
        Try
            ' The dialog starts from m_PrintDocument's current settings; Cancel returns at once
            ' and leaves them unchanged.
            Using pageSetupDialog As New PageSetupDialog()
            pageSetupDialog.PrinterSettings = m_PrintDocument.PrinterSettings
            pageSetupDialog.PageSettings = m_PrintDocument.DefaultPageSettings
            If pageSetupDialog.ShowDialog() = DialogResult.Cancel Then
                Return
            End If

            ' Update the page and printer settings.
            m_PrintDocument.PrinterSettings = pageSetupDialog.PrinterSettings
            ' Accepted settings are written back, so the preview below and later calls use them.
            m_PrintDocument.DefaultPageSettings = pageSetupDialog.PageSettings

            ' Display the print preview dialog.
            Using printPreviewDialog As New PrintPreviewDialog()
            ' Preview renders m_PrintDocument; any exception in this sequence is shown as its
            ' message text.
            printPreviewDialog.Document = m_PrintDocument
            printPreviewDialog.ShowDialog()
            End Using
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region

#Region " Properties "
#End Region
End Class
