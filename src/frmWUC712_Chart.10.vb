Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports Nevron.Chart.View
Partial Public Class frmWUC712_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws one page per call. HasMorePages is never set, so each print or preview is a single
    ''' page.
    ''' </summary>
    Private Sub OnPrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim pageBounds As New System.Drawing.RectangleF(ev.MarginBounds.Left, ev.MarginBounds.Top, ev.MarginBounds.Width, ev.MarginBounds.Height)

        'get header and footer drawing font, brush to draw and strings to draw
        Dim headerText As String = "Custom Header"
        Dim footerText As String = "Custom Footer"
        Dim headerFooterFont As Font = New Font("Arial", 15)
        Dim hfBrush As Brush = New SolidBrush(Color.Black)

        'measure header and footer
        Dim headerSize As SizeF = ev.Graphics.MeasureString(headerText, headerFooterFont)
        Dim footerSize As SizeF = ev.Graphics.MeasureString(footerText, headerFooterFont)

        'draw the header
        Dim headerBounds As New RectangleF(pageBounds.Left, pageBounds.Top, pageBounds.Width, headerSize.Height)
        ev.Graphics.DrawString(headerText, headerFooterFont, hfBrush, headerBounds)

        'draw the chart print view in the remaining bounds
        Dim printRect As New NRectangleF(pageBounds.Left, headerBounds.Bottom, pageBounds.Width, pageBounds.Height - headerSize.Height - footerSize.Height)
        Dim printView As New NChartPrintView(Me.chartControl.Document, ev.Graphics)
        printView.Print(printRect)
        ' A new print view is created for each page and disposed once the chart is drawn.
        printView.Dispose()

        'draw the footer
        Dim footerBounds As New RectangleF(pageBounds.Left, pageBounds.Bottom - footerSize.Height, pageBounds.Width, footerSize.Height)
        ev.Graphics.DrawString(footerText, headerFooterFont, hfBrush, footerBounds)

        'cleanup
        headerFooterFont.Dispose()
        hfBrush.Dispose()
    End Sub

    'This method handles the NButton1.Click event
    Private Sub NButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NButton1.Click
        Try
            'create a page setup dialog and set its document
            Using pageSetup As New PageSetupDialog
            pageSetup.PrinterSettings = m_PrintDocument.PrinterSettings
            pageSetup.PageSettings = m_PrintDocument.DefaultPageSettings

            'show the page setup dialog and update the print document with the new settings
            If (pageSetup.ShowDialog() = Windows.Forms.DialogResult.Cancel) Then
                ' Cancel returns before the preview, leaving the document's settings unchanged.
                Return
            Else
                m_PrintDocument.PrinterSettings = pageSetup.PrinterSettings
                m_PrintDocument.DefaultPageSettings = pageSetup.PageSettings
            End If

            'show the print preview dialog
            Using previewDlg As New PrintPreviewDialog
            previewDlg.Document = m_PrintDocument
            previewDlg.ShowDialog()
            End Using
            End Using
        Catch ex As Exception
            ' Any exception from the dialogs is shown to the user instead of propagating.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
