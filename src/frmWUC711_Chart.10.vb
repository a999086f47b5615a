Imports System.Drawing.Printing

Imports Nevron.GraphicsCore
Imports Nevron.Chart.View

Partial Public Class frmWUC711_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws one page only, since HasMorePages is never set: the header at the top margin, the
    ''' chart below it and the footer at the bottom margin.
    ''' </summary>
    Private Sub OnPrintPage(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        ' Get the rectangle inside the page margins
        Dim docRect As RectangleF = New RectangleF(ev.MarginBounds.Left, _
                                                   ev.MarginBounds.Top, _
                                                   ev.MarginBounds.Width, _
                                                   ev.MarginBounds.Height)

        Dim strHeader As String = "Custom Header"

        Dim strFooter As String = "Custom Footer"

        Dim fntText As Font = New Font("Arial", 15)

        ' Used to brush the header and footer
        Dim brushText As Brush = New SolidBrush(Color.Black)


        ' Compute the size of the header and footer strings
        Dim szHeader As SizeF = ev.Graphics.MeasureString(strHeader, fntText)
        ' The chart gets the margin height minus both text heights, e.g. 900 - 24 - 24 = 852.
        Dim szFooter As SizeF = ev.Graphics.MeasureString(strFooter, fntText)

        ' This rectangle is for the header string only
        Dim rectHeader As RectangleF = New RectangleF(docRect.Left, _
                                                      docRect.Top, _
                                                      docRect.Width, _
                                                      szHeader.Height)

        ' Draw the header string
        ev.Graphics.DrawString(strHeader, fntText, brushText, rectHeader)


        ' This rectangle is for the chart
        Dim rectChart As NRectangleF = New NRectangleF(docRect.Left, _
                                                       rectHeader.Bottom, _
                                                       docRect.Width, _
                                                       docRect.Height - _
                                                          szHeader.Height - _
                                                          szFooter.Height)

        Dim printView As NChartPrintView

        printView = New NChartPrintView(chartControl.Document, ev.Graphics)

        ' Print the chart
        printView.Print(rectChart)

        ' The print view's resources must be freed explicitly
        printView.Dispose()

        ' This rectangle is for the footer string
        Dim rectFooter As RectangleF = New RectangleF(docRect.Left, _
                                                      docRect.Bottom - szFooter.Height, _
                                                      docRect.Width, _
                                                      szFooter.Height)

        ' Draw the footer string
        ev.Graphics.DrawString(strFooter, fntText, brushText, rectFooter)

        ' Release the font and the brush
        fntText.Dispose()
        ' The font and brush are created for every page, so they are released for every page.
        brushText.Dispose()
    End Sub

    Private Sub NButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NButton1.Click
        Try
            Using dialog As New PageSetupDialog
            ' m_PrintDocument must exist before this click; if it is Nothing, the exception is
            ' caught below.
            dialog.PrinterSettings = m_PrintDocument.PrinterSettings
            dialog.PageSettings = m_PrintDocument.DefaultPageSettings

            ' On Cancel the print document keeps its earlier settings and no preview is shown.
            If dialog.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Return
            ' The chosen settings are written back so the preview and later prints use them.
            m_PrintDocument.PrinterSettings = dialog.PrinterSettings
            m_PrintDocument.DefaultPageSettings = dialog.PageSettings


            ' Create the print preview dialog
            Using printPreview As New PrintPreviewDialog
            ' Assign the print document to the Document property
            printPreview.Document = m_PrintDocument

            ' Show the preview dialog
            printPreview.ShowDialog()
            End Using
            End Using

        Catch ex As Exception
            ' Any failure, including printer errors, only shows its message text.
            MessageBox.Show(ex.Message)
        End Try


    End Sub

End Class
