' Lets the user change page and printer settings for the chart's print document and then previews
' it; cancelling setup skips the preview, and any error appears in a message box.
Imports MathNet
Partial Public Class frmWTC211_Chart
    Inherits System.Windows.Forms.Form

    Private Sub NButton1_Click(sender As System.Object, e As System.EventArgs) Handles NButton1.Click
        Try
            Using s As New PageSetupDialog
            ' The dialog opens showing the document's current settings.
            s.PrinterSettings = m_PrintDocument.PrinterSettings
            s.PageSettings = m_PrintDocument.DefaultPageSettings
            If s.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If
            ' Written back only after confirmation, so later previews and prints keep them.
            m_PrintDocument.PrinterSettings = s.PrinterSettings
            m_PrintDocument.DefaultPageSettings = s.PageSettings
            End Using

            ''''''''''''''''''''' Print Preview ''''''''''''''''''
            Using pdg As New PrintPreviewDialog

            pdg.Document = m_PrintDocument
            pdg.ShowDialog()
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub


End Class
