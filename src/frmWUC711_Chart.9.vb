' Prints the chart control's document with a text header above it and a footer below it, all
' placed inside the page margins. The button lets the user edit m_PrintDocument's printer and page
' settings, then previews that document. OnPrintPage has the shape of a print-page handler and
' draws the header, then the chart, then the footer onto the supplied page graphics.
Imports Nevron.Chart, Nevron.Chart.View, Nevron.Chart.WinForm, Nevron.GraphicsCore, System.Drawing.Printing

Partial Public Class frmWUC711_Chart
    Inherits System.Windows.Forms.Form

#Region "Designer"
#Region "Windows Form Designer generated code "


#End Region
#End Region

#Region "Private Members"

#End Region

#Region "Private Methods"
    '--------------------------------------------------------------------------------------------
    ' On print page
    '--------------------------------------------------------------------------------------------
    Private Sub OnPrintPage(ByVal sender As System.Object, ByVal ev As PrintPageEventArgs)
        ' Everything is laid out inside the margin rectangle, with header, chart and footer
        ' stacked from top to bottom.
        Dim bounds As New RectangleF(ev.MarginBounds.Left, ev.MarginBounds.Top, ev.MarginBounds.Width, ev.MarginBounds.Height)

        Dim strHeader As String = "Custom Header"
        Dim strFooter As String = "Custom Footer"

        Dim font As New Font("Arial", 15)
        Dim brush As Brush = New SolidBrush(Color.Black)

        ' The measured text heights drive the layout. For example, a margin height of 500 with a
        ' header and footer each 23 tall leaves 454 for the chart.
        Dim HeaderSize As SizeF = ev.Graphics.MeasureString(strHeader, font)
        Dim FooterSize As SizeF = ev.Graphics.MeasureString(strFooter, font)

        Dim headerLayout As New RectangleF(bounds.Left, bounds.Top, bounds.Width, HeaderSize.Height)
        ev.Graphics.DrawString(strHeader, font, brush, headerLayout)

        ' The chart starts right under the header and gets only the height left over, so it never
        ' overlaps the header or footer text.
        Dim chartBounds As New NRectangleF(bounds.Left, headerLayout.Bottom, bounds.Width, bounds.Height - HeaderSize.Height - FooterSize.Height)
        'we will print directly on the page given by the graphics parameter 
        Dim chartPrintView As NChartPrintView = New NChartPrintView(chartControl.Document, ev.Graphics)

        'draw the chart in the chart bounds rectangle keep the aspect ration as 
        'long as the chartBounds have the same ascpect ratio as the chart, 
        'it will be drawn on witout any difference
        chartPrintView.Print(chartBounds)

        chartPrintView.Dispose()

        ' The footer's top is set one footer height above the bottom margin, so the footer ends
        ' exactly on that edge.
        Dim footerLayout As New RectangleF(bounds.Left, bounds.Bottom - FooterSize.Height, bounds.Width, FooterSize.Height)
        ev.Graphics.DrawString(strFooter, font, brush, footerLayout)

        font.Dispose()
        brush.Dispose()

    End Sub
#End Region

    Private Sub NButton1_Click(sender As Object, e As EventArgs) Handles NButton1.Click
        Try
            ' If the user cancels the setup dialog, the document's settings stay as they were and
            ' no preview is shown.
            Using pageSetupDlg As New PageSetupDialog()
            pageSetupDlg.PrinterSettings = m_PrintDocument.PrinterSettings
            pageSetupDlg.PageSettings = m_PrintDocument.DefaultPageSettings
            If pageSetupDlg.ShowDialog() = DialogResult.Cancel Then
                Return
            End If

            ' Writing the chosen settings back is what makes the preview use the new paper and
            ' margins.
            m_PrintDocument.PrinterSettings = pageSetupDlg.PrinterSettings
            m_PrintDocument.DefaultPageSettings = pageSetupDlg.PageSettings

            ' Create print preview
            Using printPreviewDlg As New PrintPreviewDialog()
            printPreviewDlg.Document = m_PrintDocument
            printPreviewDlg.ShowDialog()
            End Using
            End Using
        Catch ex As Exception
            ' Any exception raised while showing the dialogs or previewing is shown to the user as
            ' a message instead of being rethrown.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
