Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.Chart.View
Imports Nevron.GraphicsCore

Partial Public Class frmWBT306_Chart_Log
    Inherits System.Windows.Forms.Form

    'UI Code

#Region "Chart UI Code"

    'Variables

    ''' <summary>
    ''' Adds a text copy of Date_Time to the "&lt;equipment&gt;_Log" table and backfills it for
    ''' every row. The backfill runs only when the field is missing, so rows added later are not
    ''' filled here.
    ''' </summary>
    Private Sub Sub_CheckFieldDate_Time_Text()
        Dim BDADO As DAO.Database = Nothing
        Dim RSLog As DAO.Recordset = Nothing
        Dim strTabelaConvertida As String = ""
        Try
            Dim itemp_ID As Integer = 0
            Dim tmpNomeEquip As String = ""
            'Get Nome Equipamento
            Call Sub_GetIDandNomeEqui(itemp_ID, tmpNomeEquip)

            ' The wait cursor is cleared on both the normal and the exception path. A failure is
            ' swallowed without a message, unless it leaves the table half converted.
            System.Windows.Forms.Application.UseWaitCursor = True

            BDADO = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)

            ' Checking for the field first makes the column creation and the backfill run once per
            ' table.
            If MOD_FunBool_CampoExistente(BDADO, tmpNomeEquip & "_Log", "Date_Time_Text") = False Then


                ' The field is a 255-character text field, so the value copied from Date_Time is
                ' stored as text.
                strTabelaConvertida = tmpNomeEquip & "_Log"
                Call Mod_SubAdicionaCampo(BDADO, tmpNomeEquip & "_Log", "Date_Time_Text", DAO.DataTypeEnum.dbText, 255, False, False, False)
                'Obter Existing Field
                ' Index is bracketed because it is a reserved word in Access SQL.
                Dim StrQueryTrend As String = "SELECT * FROM " & tmpNomeEquip & "_Log ORDER BY [Index] ASC;"
                ' A dynaset is required because the loop edits rows. A snapshot recordset could
                ' not be updated.
                RSLog = BDADO.OpenRecordset(StrQueryTrend, DAO.RecordsetTypeEnum.dbOpenDynaset)

                ' An empty table skips the loop, and the new field is left with no values.
                If RSLog.EOF = False Then
                    Do While RSLog.EOF = False
                        ' Each row needs Edit before the assignment and Update before MoveNext, or
                        ' the change to that row is lost.
                        RSLog.Edit()
                        RSLog.Fields("Date_Time_Text").Value = RSLog.Fields("Date_Time").Value

                        RSLog.Update()
                        RSLog.MoveNext()
                    Loop
                    RSLog.MoveLast()
                End If

                RSLog.Close()
                RSLog = Nothing
                strTabelaConvertida = ""
            End If
            BDADO.Close()
            BDADO = Nothing

            System.Windows.Forms.Application.UseWaitCursor = False
        Catch ex As Exception
            System.Windows.Forms.Application.UseWaitCursor = False
            Try
                If RSLog IsNot Nothing Then RSLog.Close()
                RSLog = Nothing
                ' A partly filled field is removed so the next call converts the table again.
                If strTabelaConvertida <> "" Then ModSub_DeletaCampo(BDADO, strTabelaConvertida, "Date_Time_Text")
            Catch
            End Try
            If strTabelaConvertida <> "" Then MsgBox("Error internal!", MsgBoxStyle.Critical)
        Finally
            If RSLog IsNot Nothing Then RSLog.Close()
            If BDADO IsNot Nothing Then BDADO.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The item order in each combo box is part of the logic. CursorPen indexes select the Y axis
    ''' in UpdateCursorFromControls, and tool indexes select the tool in
    ''' InteractivityToolComboBox_SelectedIndexChanged. Reordering or inserting items must be
    ''' matched there.
    ''' </summary>
    Private Sub Sub_LoadControls()

        'Add Strings
        CursorPen.Items.Add(GetStrings(584 + gintLanguage))
        ' String ids are offset by gintLanguage to pick the translated text.
        CursorPen.Items.Add(GetStrings(585 + gintLanguage))
        CursorPen.Items.Add("Brix Mel")
        CursorPen.Items.Add("Brix Massa")
        CursorPen.Items.Add("Pol")
        CursorPen.Items.Add("Pureza")
        CursorPen.Items.Add("Temp Amb")
 
        InteractivityToolComboBox.Items.Add("None")
        InteractivityToolComboBox.Items.Add("Data Zoom")
        InteractivityToolComboBox.Items.Add("Data Cursor")
        InteractivityToolComboBox.Items.Add("Scroll Bar")
        InteractivityToolComboBox.Items.Add("Zoom")
        InteractivityToolComboBox.Items.Add("Offset")

        ' The snap mode combo indexes are cast straight to AxisValueSnapMode, so these items must
        ' stay in the enum's order.
        HorizontalAxisSnapModeComboBox.Items.Add("None")
        HorizontalAxisSnapModeComboBox.Items.Add("Ruler")
        HorizontalAxisSnapModeComboBox.Items.Add("Major ticks")
        HorizontalAxisSnapModeComboBox.Items.Add("Minor ticks")
        HorizontalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

        VerticalAxisSnapModeComboBox.Items.Add("None")
        VerticalAxisSnapModeComboBox.Items.Add("Ruler")
        VerticalAxisSnapModeComboBox.Items.Add("Major ticks")
        VerticalAxisSnapModeComboBox.Items.Add("Minor ticks")
        VerticalAxisSnapModeComboBox.Items.Add("Ruler Min/Max")

        'Axes
        m_Chart = chartControl.Charts(0)

        ' Each cursor's BeginEndAxis is the axis it is not attached to in
        ' UpdateCursorFromControls: the horizontal cursor sits on PrimaryX and spans PrimaryY.
        ' Both cursors share the OnValueChanged handler.
        m_HorizontalAxisCursor = New NAxisCursor
        m_HorizontalAxisCursor.BeginEndAxis = [Fix](StandardAxis.PrimaryY)
        AddHandler m_HorizontalAxisCursor.ValueChanged, AddressOf OnValueChanged

        m_VerticalAxisCursor = New NAxisCursor
        m_VerticalAxisCursor.BeginEndAxis = [Fix](StandardAxis.PrimaryX)
        AddHandler m_VerticalAxisCursor.ValueChanged, AddressOf OnValueChanged

        'Initialize Controls
        MouseMoveCheckBox.Checked = True
        ' Setting SelectedIndex fires SelectedIndexChanged and so UpdateCursorFromControls. For
        ' that reason these assignments must come after m_Chart and both cursors exist.
        CursorPen.SelectedIndex = 0

        ' The tool handler for index 0 uses primaryXAxis and primaryYAxis. Those are only assigned
        ' by the CursorPen update above, so this line must stay after the CursorPen selection.
        InteractivityToolComboBox.SelectedIndex = 0

        HorizontalAxisSnapModeComboBox.SelectedIndex = 0
        VerticalAxisSnapModeComboBox.SelectedIndex = 0

        Dim selectedChart As NChart = chartControl.Charts(0)
        chartControl.Controller.Selection.Clear()
        chartControl.Controller.Selection.Add(selectedChart)

    End Sub

    ''' <summary>
    ''' Rebuilds the cursor and range selection setup from the current state of all the controls.
    ''' Every control change handler calls this, so it must tolerate being called repeatedly.
    ''' </summary>
    Private Sub UpdateCursorFromControls()
        Try
            m_HorizontalAxisCursor.AxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            m_VerticalAxisCursor.AxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)

            ' X is always PrimaryX and only the Y axis varies. The mapping is 0 PrimaryY, 1
            ' orange, 2 SecondaryY, 3 blue, 4 violet, 5 brown, 6 turquoise. If an axis field is
            ' not assigned, reading AxisId throws and the catch shows the error box.
            If primaryYAxis IsNot Nothing Then primaryYAxis.Cursors.Clear()
            Select Case CursorPen.SelectedIndex
                Case 0
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(StandardAxis.PrimaryY)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor) ' Cursors come from design, add them to the visible axis directly
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 1
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(m_OrangeAxis.AxisId)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor) ' Cursors come from design, add them to the visible axis directly
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 2
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(StandardAxis.SecondaryY)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor) ' Cursors come from design, add them to the visible axis directly
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 3
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(m_BlueAxis.AxisId)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor) ' Cursors come from design, add them to the visible axis directly
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 4
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(m_VioletAxis.AxisId)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor) ' Cursors come from design, add them to the visible axis directly
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 5
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(m_BrownAxis.AxisId)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor) ' Cursors come from design, add them to the visible axis directly
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)

                Case 6
                    primaryXAxis = m_Chart.Axis(StandardAxis.PrimaryX)
                    primaryYAxis = m_Chart.Axis(m_TurquoiseAxis.AxisId)
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor) ' Cursors come from design, add them to the visible axis directly
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)


            End Select


            ' Start from no mouse actions and OR in each checked box, so an unchecked box drops
            ' out. For example, Down and Move checked gives Down Or Move.
            m_HorizontalAxisCursor.SynchronizeOnMouseAction = CType(0, MouseAction)
            m_VerticalAxisCursor.SynchronizeOnMouseAction = CType(0, MouseAction)

            If MouseDownCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Down
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Down
            End If
            If MouseUpCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Up
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Up
            End If
            If MouseMoveCheckBox.Checked Then
                m_HorizontalAxisCursor.SynchronizeOnMouseAction = m_HorizontalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Move
                m_VerticalAxisCursor.SynchronizeOnMouseAction = m_VerticalAxisCursor.SynchronizeOnMouseAction Or MouseAction.Move
            End If

            ' The cast throws if the first chart is not Cartesian, which ends in the error box.
            Dim cartChart As NCartesianChart = CType(chartControl.Charts(0), NCartesianChart)

            ' Clearing first keeps exactly one range selection. It always uses PrimaryX and
            ' PrimaryY, whichever pen is chosen.
            cartChart.RangeSelections.Clear()
            Dim rangeSel As New NRangeSelection
            rangeSel.HorizontalAxisId = [Fix](StandardAxis.PrimaryX)
            rangeSel.VerticalAxisId = [Fix](StandardAxis.PrimaryY)
            rangeSel.HorizontalAxisValueSnapMode = CType(HorizontalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            rangeSel.VerticalAxisValueSnapMode = CType(VerticalAxisSnapModeComboBox.SelectedIndex, AxisValueSnapMode)
            cartChart.RangeSelections.Add(rangeSel)

        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub
    ''' <summary>
    ''' Fires when any of the three options is checked or unchecked, so the enable state follows
    ''' whichever option is now checked. The Else branch is the days option.
    ''' </summary>
    Private Sub optMinutos_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optMinutos.CheckedChanged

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

        'Get Dois Valores Das Datas e Minutos Mostrar!
        SubUpdateScalaTempoX()
    End Sub
    Private Sub nUDMinutos_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDMinutos.ValueChanged
        'Get Dois Valores Das Datas e Minutos Mostrar!
        SubUpdateScalaTempoX()
    End Sub
    Private Sub nUDHoras_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nUDHoras.ValueChanged
        'Get Dois Valores Das Datas e Minutos Mostrar!
        SubUpdateScalaTempoX()
    End Sub
    Private Sub chkShowScale_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowScale.CheckedChanged

        ' Scale changes are applied only while cmdIniciar is enabled.
        If cmdIniciar.Enabled Then
            ShowScale(chkShowScale.Checked)
            chartControl.Refresh()
        End If
    End Sub
    Private Sub chkScroll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If cmdIniciar.Enabled Then
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView.Enabled = True
            m_Chart.Axis(StandardAxis.PrimaryY).PagingView.Enabled = True
            chartControl.Refresh()
        End If
    End Sub
    Private Sub chartControl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        vertAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks


        horzAxisCursor.AxisValueSnapMode = AxisValueSnapMode.MinorTicks
    End Sub
    ''' <summary>
    ''' Installs the interactivity tool for the selected index. Tools are cleared before the
    ''' chosen one is added, so only that tool (plus the Data Zoom axis scroll tool) is active afterwards.
    ''' </summary>
    Private Sub InteractivityToolComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles InteractivityToolComboBox.SelectedIndexChanged
        Try
            Dim tool As NTool = Nothing

            ' Tools are cleared before any tool is added, so only the chosen tool (plus the axis
            ' scroll tool for Data Zoom) remains afterwards.
            chartControl.Controller.Tools.Clear()

            Select Case InteractivityToolComboBox.SelectedIndex
                ' "None" still installs an axis scroll tool, and it removes the cursors from the
                ' axes.
                Case 0
                    tool = New NAxisScrollTool

                    'Reset Cursors
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                Case 1
                    Dim axisScrollTool As NAxisScrollTool

                    axisScrollTool = New NAxisScrollTool
                    chartControl.Controller.Tools.Add(axisScrollTool)

                    Dim chart2 As NChart = chartControl.Charts(0)

                    tool = m_DataZoomTool

                    'Reset Cursors
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                Case 2
                    ' Data Cursor is the only tool that puts the cursors back on the current pen's
                    ' axes.
                    tool = m_DataCursorTool

                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                    primaryXAxis.Cursors.Add(m_HorizontalAxisCursor) ' Cursors come from design, add them to the visible axis directly
                    primaryYAxis.Cursors.Add(m_VerticalAxisCursor)
                Case 3

                    ' When bit value 4 of gintOnLineStatus is set, a warning is shown, but the
                    ' scroll bar is still set up.
                    If (gintOnLineStatus And 4) = 4 Then
                        MsgBox(GetStrings(604 + gintLanguage), MsgBoxStyle.Exclamation)
                    End If

                    tool = New NAxisScrollTool

                    'Reset Cursors
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()

                    ' The scroll bar and paging are shown only while cmdIniciar is enabled.
                    If cmdIniciar.Enabled Then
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
                    tool = New NZoomTool
                    'Reset Cursors
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
                Case 5
                    tool = New NOffsetTool
                    'Reset Cursors
                    primaryXAxis.Cursors.Clear()
                    primaryYAxis.Cursors.Clear()
            End Select

            ' Only the Scroll Bar tool keeps the X scroll bar. Every other tool hides it and its
            ' reset button.
            If Not InteractivityToolComboBox.SelectedIndex = 3 Then
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = False
                m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = False
            End If

            chartControl.Controller.Tools.Add(tool)

            chartControl.Refresh()
            Return

        Catch ex As Exception
            MsgBox("Error Internal!", MsgBoxStyle.Critical)
        End Try
    End Sub
    Private Sub CursorAxesComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CursorPen.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub
    Private Sub HorizontalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles HorizontalAxisSnapModeComboBox.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub
    Private Sub VerticalAxisSnapModeComboBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles VerticalAxisSnapModeComboBox.SelectedIndexChanged
        UpdateCursorFromControls()
    End Sub
    Private Sub MouseDownCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MouseDownCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub
    Private Sub MouseUpCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MouseUpCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub
    Private Sub MouseMoveCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MouseMoveCheckBox.CheckedChanged
        UpdateCursorFromControls()
    End Sub

    ''' <summary>
    ''' Rebuilds the chart through SubHistoricoWBT306Chart rather than only resetting the axis
    ''' ranges.
    ''' </summary>
    Private Sub ResetAxesButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ResetAxesButton.Click

        System.Windows.Forms.Application.UseWaitCursor = True

        SubHistoricoWBT306Chart()

        System.Windows.Forms.Application.UseWaitCursor = False
    End Sub
    Private Sub chartControl_PaddingChanged(sender As Object, e As EventArgs)
    End Sub
    Private Sub cmdSaveChart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSaveChart.Click

        Using saveFile As New SaveFileDialog
            Try


                ' Select Path
                saveFile.InitialDirectory = gstrAppPath & "Working"
                ' The filter allows only .jpg, and the export below always writes JPEG.
                saveFile.Filter = "(*.jpg)|*.jpg"
                saveFile.Title = GetStrings(605 + gintLanguage)

                If saveFile.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    Dim strPathSaveFile As String = saveFile.FileName

                    ' The image is always 500 by 400 at screen resolution, independent of the
                    ' window size. The same chart is also copied to the clipboard as JPEG.
                    chartControl.ImageExporter.SaveToFile(strPathSaveFile, New NSize(500, 400), NResolution.ScreenResolution, New NJpegImageFormat())

                    'Export Image to Clipboard
                    chartControl.ImageExporter.CopyToClipboard(New NJpegImageFormat)

                End If

                Return
            Catch ex As Exception
                ' Any export or clipboard failure shows this message instead of throwing.
                MsgBox(GetStrings(606 + gintLanguage), MsgBoxStyle.Exclamation)
            End Try
        End Using

    End Sub
    Private Sub nUDDias_ValueChanged(sender As Object, e As EventArgs) Handles nUDDias.ValueChanged
        SubUpdateScalaTempoX()
    End Sub
    Private Sub optHoras_CheckedChanged(sender As Object, e As EventArgs) Handles optHoras.CheckedChanged
        optMinutos_CheckedChanged(sender, e)
    End Sub
    Private Sub optDias_CheckedChanged(sender As Object, e As EventArgs) Handles optDias.CheckedChanged
        optMinutos_CheckedChanged(sender, e)
    End Sub

    Private Sub dtpDataFinal_CausesValidationChanged(sender As Object, e As EventArgs) Handles dtpDataFinal.CausesValidationChanged

    End Sub

#End Region

#Region "Chart Print Code"

    'Print Code
    'To print our chart, we will restrict the size of the chart to a specific place on the page
    Private Sub OnPrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        '-- Get the safe area to draw
        Dim safeArea As RectangleF = New RectangleF(ev.MarginBounds.Left, ev.MarginBounds.Top, ev.MarginBounds.Width, _
                                                    ev.MarginBounds.Height)

        '-- Create header information
        Dim header As String = "Custom Header"
        ' The header and footer text are fixed. Their heights, measured in Arial 15, are taken out
        ' of the margin area before the chart is placed.
        Dim footer As String = "Custom Footer"

        '-- Draw the header
        Dim titleFont As System.Drawing.Font = New System.Drawing.Font("Arial", 15)
        Dim titleBrush As Brush = New SolidBrush(System.Drawing.Color.Black)
        Dim headerSize As SizeF = ev.Graphics.MeasureString(header, titleFont)
        Dim footerSize As SizeF = ev.Graphics.MeasureString(footer, titleFont)

        Dim headerRectangle As RectangleF = New RectangleF(CSng(safeArea.Left), CSng(safeArea.Top), CSng(safeArea.Width), _
                                                           headerSize.Height)
        ev.Graphics.DrawString(header, titleFont, titleBrush, headerRectangle)

        '-- Using a NChartPrintView we can conveniently print the chart
        '-- The NChartPrintView provides printing using GDI+
        '-- The NChartPrintView mimics the behavior of the NPrintView, so it is very natural to use if you already
        '-- have work with print views in your application

        Dim chartRectangle As NRectangleF = New NRectangleF(CSng(safeArea.Left), headerRectangle.Bottom, _
                                                                    CSng(safeArea.Width), safeArea.Height - headerSize.Height _
                                                                    - footerSize.Height)

        '-- So first create the chart print view

        Dim printView1 As NChartPrintView = New NChartPrintView(chartControl.Document, ev.Graphics)

        '-- Then simply print the chart on the specific area
        printView1.Print(chartRectangle)


        '-- You should always dispose the print views !!!
        printView1.Dispose()

        '-- Draw the footer
        Dim footerRectangle As System.Drawing.RectangleF = New System.Drawing.RectangleF(CSng(safeArea.Left), CSng(safeArea.Bottom - footerSize.Height), _
                                                         CSng(safeArea.Width), footerSize.Height)
        ' The footer is anchored to the bottom margin, so it lines up with the end of the chart
        ' rectangle.
        ev.Graphics.DrawString(footer, titleFont, titleBrush, footerRectangle)

        '-- Cleanup
        titleFont.Dispose()
        titleBrush.Dispose()

    End Sub
    ''' <summary>
    ''' Page setup comes first, and cancelling it stops before the preview. Printing itself is
    ''' started from the preview dialog.
    ''' </summary>
    Private Sub NButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimir.Click

        Try

            Using dlgPageSetup As New PageSetupDialog

            dlgPageSetup.PrinterSettings = m_PrintDocument.PrinterSettings
            dlgPageSetup.PageSettings = m_PrintDocument.DefaultPageSettings

            ' The page setup dialog gives you the chance to select printer, paper and page settings
            If dlgPageSetup.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Return
            End If

            ' You should pass the printer and page settings provided by the dialog to the print document before printing
            m_PrintDocument.PrinterSettings = dlgPageSetup.PrinterSettings

            ' The chosen settings are copied back so that the preview and the print use them.
            m_PrintDocument.DefaultPageSettings = dlgPageSetup.PageSettings

            ' You can display a print preview of the charts, just like you can do with print views
            Using dlgPrintPreview As New PrintPreviewDialog

            ' Assign the print document to the print preview dialog (just like you assign the PrintView property
            ' to the print preview dialog
            dlgPrintPreview.Document = m_PrintDocument

            dlgPrintPreview.ShowDialog()
            End Using
            End Using
        Catch ex As Exception
            ' Any failure, including an unset m_PrintDocument, is shown as the exception message.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

#End Region

End Class
