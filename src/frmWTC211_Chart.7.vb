' Lets the user change page and printer settings for the form's print document, then previews it
' with those settings.
Imports Nevron.Chart.WinForm
Imports Nevron.Chart
Imports Nevron.Presentation

Partial Public Class frmWTC211_Chart
    Inherits System.Windows.Forms.Form

    Private Sub NButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButton1.Click
        Try
            Dim psd As New PageSetupDialog()
            psd.PrinterSettings = m_PrintDocument.PrinterSettings
            psd.PageSettings = m_PrintDocument.DefaultPageSettings
            ' Any result other than Cancel counts as acceptance. On Cancel, the document keeps its
            ' old settings and no preview opens.
            If psd.ShowDialog() <> DialogResult.Cancel Then
                m_PrintDocument.PrinterSettings = psd.PrinterSettings
                m_PrintDocument.DefaultPageSettings = psd.PageSettings
                Dim ppd As New PrintPreviewDialog()
                ppd.Document = m_PrintDocument
                ppd.ShowDialog()
                ppd.Dispose()
            End If
            psd.Dispose()

        Catch ex As Exception
            ' Any error is shown in a message box instead of escaping the click handler.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
