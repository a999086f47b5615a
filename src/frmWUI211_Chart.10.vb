' Handles user interaction with a Nevron chart form: choosing an interactivity tool, changing
' cursor options, resetting the axes, saving an image and previewing a print. The tool combo box
' maps each index to one tool and sets up axis cursors, paging and the scroll bar to match. It
' then replaces the controller's tool list with that single tool. The cursor controls all delegate
' to UpdateCursorFromControls. Printing runs page setup and then a preview of m_PrintDocument.
' OnPrintPage lays out a header, the chart and a footer inside a page's margins.
Imports Nevron.SelectionModel
Imports Nevron.GraphicsCore
Imports Nevron.Chart.WinForm
Imports Nevron.Chart
Imports Nevron.Chart.View
Imports Nevron.Dom
Imports Nevron.Editors
Imports Nevron.UI.WinForm.Controls
Imports Nevron.UI

Partial Public Class frmWUI211_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only index 2 attaches axis cursors, and the other indices clear them. Only index 3 can show
    ''' the X scroll bar, because the check after the Select hides it for every other index.
    ''' </summary>
    Private Sub InteractivityToolComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InteractivityToolComboBox.SelectedIndexChanged

        Try
            Dim member As NTool = Nothing
            Select Case Me.InteractivityToolComboBox.SelectedIndex
                ' Axis Scroll tool
                Case 0
                    ' A new scroll tool is created on each selection, so no state carries over
                    ' from earlier selections.
                    member = New NAxisScrollTool()

                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()



                    ' Data zoom tool
                Case 1

                    Dim tool As NTool = New NAxisScrollTool()

                    Me.chartControl.Controller.Tools.Add(tool)

                    Dim AxisGraf As Nevron.Chart.NChart = Me.chartControl.Charts(0)

                    ' The form's own m_DataZoomTool instance is reused, so its settings persist
                    ' across tool changes.
                    member = Me.m_DataZoomTool
                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()


                    ' Data cursor tool
                Case 2
                    member = Me.m_DataCursorTool

                    ' These cursors stay attached until another tool is chosen, which clears both
                    ' axis cursor collections.
                    Me.primaryXAxis.Cursors.Add(Me.m_HorizontalAxisCursor)
                    Me.primaryYAxis.Cursors.Add(Me.m_VerticalAxisCursor)

                    ' Axis scroll tool with paging.
                Case 3

                    ' The And 4 test isolates one bit of gintOnLineStatus. The warning appears
                    ' only when that bit is set, and the tool is still switched afterwards.
                    If (gintOnLineStatus And 4) = 4 Then
                        MsgBox("Esta função faz parar a atualização no gráfico, porem ainda continua em estado de logging!", MsgBoxStyle.Exclamation)
                    End If

                    member = New NAxisScrollTool

                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()

                    ' The state of cmdIniciar decides the layout. When it is enabled, paging is
                    ' turned on for both axes and the X scroll bar is shown. Otherwise the scroll
                    ' bar is hidden. The reset button is hidden in both branches.
                    If cmdIniciar.Enabled = True Then
                        Me.m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True
                        Me.m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True
                        Me.m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
                        ' Hide the reset button
                        Me.m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
                        Me.chartControl.Refresh()

                    Else

                        Me.m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                        ' Hide the reset button
                        Me.m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
                        Me.chartControl.Refresh()

                    End If

                    ' Zoom tool
                Case 4

                    member = New NZoomTool()

                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()

                    ' Offset tool
                Case 5

                    member = New NOffsetTool()

                    Me.primaryXAxis.Cursors.Clear()
                    Me.primaryYAxis.Cursors.Clear()
            End Select

            ' hide the scroll bar

            If Not (Me.InteractivityToolComboBox.SelectedIndex = 3) Then
                Me.m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                Me.m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
            End If

            ' set the currently selected tool in the chart controller
            Me.chartControl.Controller.Tools.Clear()
            Me.chartControl.Controller.Tools.Add(member)

            Me.chartControl.Refresh()


        Catch ex As Exception
            MsgBox("Error Internal!", MsgBoxStyle.Critical)
        End Try
    End Sub


    ''' <summary>
    ''' Every cursor-related control routes to the same update, so the cursor state is rebuilt from
    ''' all controls, whichever one changed.
    ''' </summary>
    Private Sub CursorAxesComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CursorPen.SelectedIndexChanged
        Me.UpdateCursorFromControls()
    End Sub


    Private Sub HorizontalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HorizontalAxisSnapModeComboBox.SelectedIndexChanged
        Me.UpdateCursorFromControls()
    End Sub


    Private Sub VerticalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerticalAxisSnapModeComboBox.SelectedIndexChanged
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


    ''' <summary>
    ''' Turns off paging on both primary axes and selects index 0, which switches to the axis scroll
    ''' tool through the combo box handler when the index changes. The history is then reloaded with
    ''' the wait cursor shown.
    ''' </summary>
    Private Sub ResetAxesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetAxesButton.Click
        ' Disable axes' paging
        Dim axisGraf As Nevron.Chart.NChart = Me.chartControl.Charts(0)
        For i As Byte = 0 To 2
            axisGraf.Axis(StandardAxis.PrimaryX).PagingView.Enabled = False
            axisGraf.Axis(StandardAxis.PrimaryY).PagingView.Enabled = False
            Me.InteractivityToolComboBox.SelectedIndex = 0
            Me.chartControl.Refresh()
        Next


        Application.UseWaitCursor = True
        Call SubHistoricoWUI211Chart()
        Application.UseWaitCursor = False
    End Sub

    Private Sub chartControl_PaddingChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chartControl.PaddingChanged

    End Sub

    Private Sub cmdSaveChart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveChart.Click

        Dim saveFileDialog As New SaveFileDialog
        Try

            ' gstrAppPath must end with a path separator for "Working" to be read as a subfolder.
            saveFileDialog.InitialDirectory = gstrAppPath & "Working"
            saveFileDialog.Filter = "(*.jpg)|*.jpg"
            saveFileDialog.Title = "Salvar gráfico."


            ' On OK, the chart is saved as a JPEG at a fixed 500×400 size and screen resolution,
            ' whatever its size on screen. The same image format is then copied to the clipboard.
            If saveFileDialog.ShowDialog(Me) = DialogResult.OK Then

                ' Get the file name.
                Dim fileName As String = saveFileDialog.FileName

                ' Save the image
                Me.chartControl.ImageExporter.SaveToFile(fileName, New NSize(500, 400), NResolution.ScreenResolution, New NJpegImageFormat())

                Me.chartControl.ImageExporter.CopyToClipboard(New NJpegImageFormat())

            End If

        Catch ex As Exception
            ' A failure in the dialog, the save or the clipboard copy all end up in this one
            ' message.
            MsgBox("Não foi possível salvar a figura.", MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub nUDDias_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDDias.ValueChanged

    End Sub


    ''' <summary>
    ''' Both the hours and days options reuse the minutes handler, so the three options share one
    ''' piece of logic.
    ''' </summary>
    Private Sub optHoras_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optHoras.CheckedChanged
        optMinutos_CheckedChanged(sender, e)
    End Sub


    Private Sub optDias_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDias.CheckedChanged
        optMinutos_CheckedChanged(sender, e)
    End Sub


    Private Sub dtpDataFinal_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDataFinal.CausesValidationChanged

    End Sub


    ''' <summary>
    ''' This method is the PrintPage event handle of the System.Drawing.Printing.PrintDocument that 
    ''' prints the chart.
    ''' </summary>
    ''' <param name="sender">Event Sender.</param>
    ''' <param name="ev">PrintPageEventArgs object</param>
    Private Sub OnPrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        ' Get the current display printable area
        Dim pageArea As RectangleF = New RectangleF(ev.MarginBounds.Left, ev.MarginBounds.Top, ev.MarginBounds.Width, ev.MarginBounds.Height)

        ' ************************************************************************
        ' Add simple header and footer texts.
        Dim header As String = "Custom Header"
        Dim footer As String = "Custom Footer"

        Dim font1 As New Font("Arial", 15)
        Dim brush As Brush = New SolidBrush(Color.Black)

        ' Measure the head and footer texts.
        Dim headerSize As SizeF = ev.Graphics.MeasureString(header, font1)
        Dim footerSize As SizeF = ev.Graphics.MeasureString(footer, font1)

        ' The header gets its measured height at the top of the margins. The chart fills the space
        ' between the header and the footer. For example, a 900-unit margin height with a 23-unit
        ' header and a 23-unit footer leaves 854 units, starting 23 units below the top.
        Dim headerRectangle As RectangleF = New RectangleF(pageArea.Left, pageArea.Top, pageArea.Width, headerSize.Height)

        ' Draw the header text.
        ev.Graphics.DrawString(header, font1, brush, headerRectangle)

        ' Calculate the available chart area.
        Dim area As NRectangleF = New NRectangleF(pageArea.Left, headerRectangle.Bottom, pageArea.Width, pageArea.Height - headerSize.Height - footerSize.Height)

        ' Create a new NChartPrintView object.
        Dim printView As NChartPrintView = New NChartPrintView(Me.chartControl.Document, ev.Graphics)

        ' Print the chart view.
        printView.Print(area)

        ' Dispose the NView correctly.
        printView.Dispose()

        ' Calculate the footer area.
        Dim footerRectangle As RectangleF = New RectangleF(pageArea.Left, pageArea.Bottom - footerSize.Height, pageArea.Width, footerSize.Height)

        ' Print the footer text.
        ev.Graphics.DrawString(footer, font1, brush, footerRectangle)

        ' The font and brush are created on every page, so they are released here each time.
        font1.Dispose()
        brush.Dispose()
    End Sub

    ''' <summary>
    ''' This is the handler of the button's click.
    ''' </summary>
    ''' <param name="sender">Event sender.</param>
    ''' <param name="e">EventArgs object.</param>
    Private Sub NButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NButton1.Click
        ' The page setup dialog starts from m_PrintDocument's current settings. Cancel returns
        ' before any preview, and the Using blocks still dispose the dialogs.
        Try
            ' Initialize a new PageSetupDialog and enable the printer settings.
            Using pageSetupDialog1 As New PageSetupDialog()

            pageSetupDialog1.PrinterSettings = Me.m_PrintDocument.PrinterSettings
            pageSetupDialog1.PageSettings = Me.m_PrintDocument.DefaultPageSettings

            ' Show the dialog.
            If pageSetupDialog1.ShowDialog() = DialogResult.Cancel Then
                Return
            End If

            ' Set printer settings.
            Me.m_PrintDocument.PrinterSettings = pageSetupDialog1.PrinterSettings
            ' The chosen settings are copied back, so the preview uses them.
            Me.m_PrintDocument.DefaultPageSettings = pageSetupDialog1.PageSettings

            ' Initialize a PrintPreviewDialog and preview the m_PrintDocument.
            Using printPreviewDialog1 As New PrintPreviewDialog()
            ' The preview renders m_PrintDocument through that document's own print page handling.
            printPreviewDialog1.Document = Me.m_PrintDocument

            printPreviewDialog1.ShowDialog()
            End Using
            End Using


        Catch ex As Exception
            ' Any setup or preview error is shown with its exception message.
            MessageBox.Show(ex.Message)
        End Try

    End Sub 'NButton1_Click

End Class
