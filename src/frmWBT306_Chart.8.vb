' Event handlers and helpers for the WBT306 chart form. Three option buttons and three numeric
' fields choose a time unit for the X scale. A combo box swaps the chart controller's interactive
' tool and axis cursors. Other buttons reset axis ranges, save or print the chart, and toggle a
' pause flag. A status routine reads three timer values from a DAO table named after the current
' equipment. Several handlers change the chart only while cmdIniciar is enabled, and several act
' only when bit 4 of gintOnLineStatus is set.
Option Compare Text
Option Strict Off
Option Explicit On

Imports DAO
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports Nevron.Chart.WinForm
Imports Nevron.Chart
Imports System.IO
Imports System
Imports System.Drawing
Imports Nevron.Chart.Data
Imports Nevron.UI
Imports Nevron.GraphicsCore
Imports Nevron.UI.WinForm
Imports Nevron.UI.WinForm.Controls
Imports Nevron.Chart.View
Imports System.Windows.Forms
Imports System.Drawing.Printing

Partial Public Class frmWBT306_Chart
    Inherits System.Windows.Forms.Form

    ''First class level declears

    Private Sub nUDHoras_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDHoras.ValueChanged
        ' The option buttons decide which numeric field is editable, and exactly one of the three
        ' ends up enabled. Days is the fallback when neither minutes nor hours is checked. The
        ' same block appears in all four handlers, so the fields stay consistent whichever control
        ' fires.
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
        ' Rescale the X time axis only after the enabled states are set, so it sees the current
        ' unit choice.
        SubUpdateScalaTempoX()
    End Sub

    Private Sub chkShowScale_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowScale.CheckedChanged
        ' The scale is shown or hidden only while cmdIniciar is enabled; otherwise the checkbox
        ' changes without touching the chart.
        If cmdIniciar.Enabled Then
            Call ShowScale(chkShowScale.Checked)
            chartControl.Refresh()
        End If
    End Sub

    Private Sub chkScroll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If cmdIniciar.Enabled Then
            ' Paging is switched on for both primary axes whenever cmdIniciar is enabled, whatever
            ' the checkbox state.
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True
            m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True
            chartControl.Refresh()
        End If
    End Sub

    Private Sub chartControl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' Snapping both cursors to minor ticks makes a click land on a tick value instead of the
        ' raw pixel position.
        vertAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks
        horzAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks

    End Sub

    Private Sub InteractivityToolComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InteractivityToolComboBox.SelectedIndexChanged

        Try
            Dim tool As NTool = Nothing
            Dim scrolltool As NAxisScrollTool = Nothing

            ' Entry index to tool: 0 axis scroll, 1 data zoom plus axis scroll, 2 data cursor with
            ' axis cursors, 3 axis scroll with paging scrollbar, 4 zoom, 5 offset. All entries
            ' except 2 clear the axis cursors.
            Select Case InteractivityToolComboBox.SelectedIndex
                Case 0

                    tool = New NAxisScrollTool

                    ' Clear the cursor collections so that cursors don't display
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                Case 1

                    ' A separate scroll tool is kept so that it is added next to the data zoom
                    ' tool, and both are active together.
                    scrolltool = New NAxisScrollTool

                    ' Here we will use the ready made data zoom tool
                    Dim chart As NChart = chartControl.Charts(0)

                    tool = m_DataZoomTool

                    ' Clear the cursor collections so that cursors don't display
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                Case 2

                    ' Use the respective data cursor tool
                    tool = m_DataCursorTool

                    ' Add axis cursors to the X and Y axis
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    ' The horizontal cursor goes on the X axis and the vertical cursor on the Y
                    ' axis; clearing first stops a repeated selection from adding them twice.
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor)
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 3

                    ' With Option Strict Off, a nonzero result of the bitwise And counts as True.
                    ' The message is only a notice, and the scroll tool is still installed
                    ' afterward.
                    If gintOnLineStatus And 4 Then
                        MsgBox(GetStrings(604 + gintLanguage), vbExclamation)
                    End If

                    tool = New NAxisScrollTool

                    ' Clear the cursor collections so that cursors don't display
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    ' The paging scrollbar and its reset button appear only while cmdIniciar is
                    ' enabled; otherwise they are hidden even though entry 3 is chosen.
                    If cmdIniciar.Enabled Then
                        m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True
                        m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True

                        ' Ensure that paging is displayed ...
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

                        chartControl.Refresh()
                    Else
                        ' Ensure that paging is hidden ...
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                        m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False

                        chartControl.Refresh()
                    End If
                Case 4

                    tool = New NZoomTool

                    ' Clear the cursor collections so that cursors don't display
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                Case 5

                    tool = New NOffsetTool

                    ' Clear the cursor collections so that cursors don't display
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
            End Select

            ' Any entry other than 3 hides the X scrollbar, so moving away from the paging entry
            ' removes it.
            If Me.InteractivityToolComboBox.SelectedIndex <> 3 Then
                ' Ensure that paging is hidden ...
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
            End If

            ' Clearing before adding keeps only the tools of the chosen entry active, whatever entry
            ' was chosen before.
            chartControl.Controller.Tools.Clear()
            If scrolltool IsNot Nothing Then chartControl.Controller.Tools.Add(scrolltool)
            chartControl.Controller.Tools.Add(tool)

            chartControl.Refresh()
        Catch ex As Exception
            ' Any failure in the switch shows a fixed message, and the controller may be left with
            ' its tools cleared.
            MsgBox("Error Internal!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        End Try

    End Sub

    Private Sub CursorAxesComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CursorPen.SelectedIndexChanged

        ' All six cursor-related handlers delegate to UpdateCursorFromControls, so every change
        ' rebuilds the cursor settings from the full set of controls.
        UpdateCursorFromControls()

    End Sub

    Private Sub HorizontalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HorizontalAxisSnapModeComboBox.SelectedIndexChanged

        UpdateCursorFromControls()

    End Sub

    Private Sub VerticalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerticalAxisSnapModeComboBox.SelectedIndexChanged

        UpdateCursorFromControls()

    End Sub

    Private Sub MouseDownCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseDownCheckBox.CheckedChanged

        UpdateCursorFromControls()

    End Sub

    Private Sub MouseUpCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseUpCheckBox.CheckedChanged

        UpdateCursorFromControls()

    End Sub

    Private Sub MouseMoveCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MouseMoveCheckBox.CheckedChanged

        UpdateCursorFromControls()

    End Sub

    Private Sub ResetAxesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetAxesButton.Click

        ' The wait cursor stays up while the history is reloaded, because the reload supplies the
        ' range used below.
        Application.UseWaitCursor = True

        Call SubHistoricoWBT306Chart()

        ' Despite its name, axisX holds the primary Y axis, and the min/max range set by the
        ' history reload is applied to it.
        Dim axisX As NAxis = chartControl.Charts(0).Axis(StandardAxis.PrimaryY)

        primaryXAxis.Cursors.Clear()
        primaryYAxis.Cursors.Clear()

        ' Y paging is disabled before the fixed range view is set, so the new view is not paged.
        chartControl.Charts(0).Axis(StandardAxis.PrimaryY).PagingView.Enabled = False


        axisX.View = New NRangeAxisView(New NRange1DD(fdbdMinValueXS, fdbdMaxValueXS), True, True)

        chartControl.Refresh()

        Application.UseWaitCursor = False


    End Sub

    Private Sub chartControl_PaddingChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub cmdSaveChart_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveChart.Click


        Using fileDialog As SaveFileDialog = New SaveFileDialog()

            ' Set file dialog properties
            Try

                ' The folder is formed by plain concatenation, so gstrAppPath must already end
                ' with a path separator.
                fileDialog.InitialDirectory = gstrAppPath & "Working"
                fileDialog.Filter = "(*.jpg)|*.jpg"
                fileDialog.Title = GetStrings(605 + gintLanguage)

                ' Display the dialog and inspect the user's input
                If fileDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    Dim fileName As String = fileDialog.FileName

                    ' Save the generated chart image to the selected file.
                    chartControl.ImageExporter.SaveToFile(fileName, New NSize(500, 400), NResolution.ScreenResolution, New NJpegImageFormat())
                    ' Copy the image to clipboard
                    chartControl.ImageExporter.CopyToClipboard(New NJpegImageFormat())
                End If
            Catch ex As Exception
                ' Errors from either the dialog or the export show the localized message looked up
                ' by language offset.
                MsgBox(GetStrings(606 + gintLanguage), vbExclamation)
            End Try
        End Using

    End Sub

    Private Sub nUDDias_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDDias.ValueChanged
        ' Same unit-to-field enabling as in nUDHoras_ValueChanged, repeated here so any control
        ' change keeps one field active.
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

    Private Sub optHoras_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optHoras.CheckedChanged
        ' Fires for both checking and unchecking, and the branches read current states, so the
        ' result depends only on which button ends up checked.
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

    Private Sub optDias_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDias.CheckedChanged
        ' Same enabling rule again, triggered by the days option.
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

    Private Sub dtpDataFinal_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDataFinal.CausesValidationChanged

    End Sub

    ''The print handling function.
    Private Sub OnPrintPage(ByVal sender As Object, ByVal ev As Printing.PrintPageEventArgs)


        ' The chart fills the margin area minus the header and footer heights. Example: margin
        ' height 1000 and text heights of 23 each give a chart 954 high, starting 23 below the top
        ' margin.
        Dim rc As RectangleF = New RectangleF(ev.MarginBounds.Left, _
                                         ev.MarginBounds.Top, _
                                         ev.MarginBounds.Width, _
                                         ev.MarginBounds.Height)


        ' Set some header and footer strings
        Dim header As String = "Custom Header"
        Dim footer As String = "Custom Footer"

        ' Use a graphics font.
        Dim font As Font = New Font("Arial", 15)
        Dim brush As Brush = New SolidBrush(Color.Black)

        ' Measure the header and footer heights using the graphics font.
        Dim headerSize As SizeF = ev.Graphics.MeasureString(header, font)
        Dim footerSize As SizeF = ev.Graphics.MeasureString(footer, font)

        ' --------- draw and set up the header
        Dim rcHeader As RectangleF = New RectangleF(rc.Left, _
                                               rc.Top, _
                                               rc.Width, _
                                               headerSize.Height)

        ' Draw the header
        ev.Graphics.DrawString(header, font, brush, rcHeader)

        ' Set the chart print rectangle
        Dim rcChart As NRectangleF = New NRectangleF(rc.Left, _
                                                    rcHeader.Bottom, _
                                                    rc.Width, _
                                                    rc.Height - headerSize.Height - footerSize.Height)

        ' ------ now print the chart and clean up
        Dim printView As NChartPrintView = New NChartPrintView(chartControl.Document, _
                                                                      ev.Graphics)
        ' The print view is disposed right after printing, before the footer is drawn on the same
        ' Graphics.
        printView.Print(rcChart)
        printView.Dispose()

        ' ------- draw the footer
        Dim rcFooter As RectangleF = New RectangleF(rc.Left, _
                                                   rc.Bottom - footerSize.Height, _
                                                   rc.Width, _
                                                   footerSize.Height)

        ev.Graphics.DrawString(footer, font, brush, rcFooter)

        ' dispose of font and brush
        font.Dispose()
        brush.Dispose()

    End Sub

    Private Sub NButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimir.Click

        Try
            Using setDialog As New System.Windows.Forms.PageSetupDialog()

            ' The dialog edits the document's own settings objects. They are copied back afterward
            ' so the preview uses whatever the user chose.
            setDialog.PrinterSettings = m_PrintDocument.PrinterSettings
            setDialog.PageSettings = m_PrintDocument.DefaultPageSettings

            ' Cancelling page setup returns without showing the preview.
            If setDialog.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Return
            End If

            m_PrintDocument.PrinterSettings = setDialog.PrinterSettings
            m_PrintDocument.DefaultPageSettings = setDialog.PageSettings
            End Using

            Using previewDialog As New PrintPreviewDialog
            ' The preview renders m_PrintDocument with the settings just chosen.
            previewDialog.Document = m_PrintDocument
            previewDialog.ShowDialog()
            End Using
        Catch ex As Exception
            ' Any printing error is shown with the exception's own text.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        primaryXAxis.Cursors.Clear()
        primaryYAxis.Cursors.Clear()

        ' Y paging is turned off and the Y view is fixed to 0 through 18000, a fixed span unlike
        ' the history range used by the reset button.
        chartControl.Charts(0).Axis(StandardAxis.PrimaryY).PagingView.Enabled = False

        Dim viewRange As NRange1DD
        Dim axisX As NAxis = chartControl.Charts(0).Axis(StandardAxis.PrimaryY)
        axisX.View = New NRangeAxisView(New NRange1DD(0, 18000), True, True)

        viewRange = axisX.ViewRange
        Dim old_min As Integer = viewRange.Begin
        Dim old_max As Integer = viewRange.End

        chartControl.Refresh()
    End Sub

    Private Sub cmdPausarTrend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPausarTrend.Click

        ' The toggle works only when bit 4 of gintOnLineStatus is set; otherwise clicks do
        ' nothing. Tag and Text always change together, and fblnIsPauseTrendWBT306 carries the
        ' pause state.
        If gintOnLineStatus And 4 Then

            ' Option Compare Text makes this Tag comparison case-insensitive.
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

    Public Function funblnUpdateStatusTimer() As Boolean

        Dim intIDEquipamento As Integer = 0
        Dim strNomeEquipamento As String = ""
        Call Sub_GetIDandNomeEqui(intIDEquipamento, strNomeEquipamento)

        ' Equipment 34 shows the three timer fields and fills them. Equipment 19 hides them. Any
        ' other ID leaves visibility unchanged. The result is True only when the values were read
        ' for equipment 34.
        If intIDEquipamento = 34 Then

            txtTempIntervalo.Visible = True
            txtTempInj.Visible = True
            txtTempDesc.Visible = True
            lbTempIntervalo.Visible = True
            lbTempInj.Visible = True
            lbTempDesc.Visible = True

            Label14.Visible = True
            Label15.Visible = True
            Label16.Visible = True

            Dim timerInterval As Double = 0
            Dim timerInjection As Integer = 0
            Dim timerUnfreeze As Integer = 0

            Try
                If funbln_GetStatusTimer(timerInterval, timerInjection, timerUnfreeze) Then
                    ' Numbers are assigned straight to Text, relying on the implicit conversion
                    ' allowed by Option Strict Off.
                    txtTempIntervalo.Text = timerInterval
                    txtTempInj.Text = timerInjection
                    txtTempDesc.Text = timerUnfreeze
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                ' Exceptions are turned into False, so callers cannot tell a read error from a
                ' missing table row.
                Return False
            End Try

        ElseIf intIDEquipamento = 19 Then

            txtTempIntervalo.Visible = False
            txtTempInj.Visible = False
            txtTempDesc.Visible = False
            lbTempIntervalo.Visible = False
            lbTempInj.Visible = False
            lbTempDesc.Visible = False

            Label14.Visible = False
            Label15.Visible = False
            Label16.Visible = False

            Return False

        End If

        Return False

    End Function

    Private Function funbln_GetStatusTimer(ByRef timerInterval As Double, ByRef timerInjection As Integer, ByRef timerUnfreeze As Integer) As Boolean

        Dim rs As Recordset = Nothing
        Try

            Dim strSql As String = ""


            Dim intIDEquipamento As Integer = 0
            Dim strNomeEquipamento As String = ""
            Call Sub_GetIDandNomeEqui(intIDEquipamento, strNomeEquipamento)

            ' The table name is the equipment name plus "_Modbus". Any "]" is removed from the
            ' name so it cannot end the bracketed identifier early.
            strSql = "SELECT * FROM [" & Replace(strNomeEquipamento, "]", "") & "_Modbus] Where Mnemonico = 'CA' or Mnemonico = 'INJT' or Mnemonico = 'DESCT' ; "

            rs = gdbTrab.OpenRecordset(strSql, RecordsetTypeEnum.dbOpenDynaset)

            ' An empty result returns False and leaves all three ByRef values as the caller passed
            ' them.
            If Not (rs.EOF) Then

                While Not (rs.EOF)
                    ' Matching is case-insensitive under Option Compare Text. If a mnemonic
                    ' appears more than once, the last row read wins. A mnemonic with no row keeps
                    ' its incoming value.
                    Select Case rs.Fields("Mnemonico").Value

                        Case "CA"
                            timerInterval = rs.Fields("Valor").Value
                        Case "INJT"
                            timerInjection = rs.Fields("Valor").Value
                        Case "DESCT"
                            timerUnfreeze = rs.Fields("Valor").Value
                    End Select

                    rs.MoveNext()
                End While

            Else
                Return False
            End If

            ' Setting rs to Nothing after closing stops the Finally block from closing it a second
            ' time. Early returns and exceptions still reach Finally with rs open, so it is closed
            ' there.
            rs.Close()
            rs = Nothing

            Return True
        Catch ex As Exception
            Return False
        Finally
            If rs IsNot Nothing Then rs.Close()
        End Try

    End Function

End Class
