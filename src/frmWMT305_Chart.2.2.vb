' Builds and drives a trend chart window that opens as an MDI child of frmMain. The constructor
' runs Initialize, which sets up a header, one visible value axis, a hidden X axis, four hidden
' custom vertical axes and six colour-coded line series, then translates the captions. Moving the
' depth axis scroll bar calls ScrollBar_ValueChanged. That handler redraws the series and the
' preview and updates the cursor text boxes. When the interactivity combo is at index 3, it also
' reads the stored row for the scrolled timestamp from a DAO history database. Resetting the
' scroll bar reloads the historical data with the wait cursor shown. The shared flag
' fblnCameFromScroll is True only while the scroll handler runs.
Imports System.Threading.Thread
Imports Nevron.Chart.WinForm
Imports Nevron.Chart

Partial Public Class frmWMT305_Chart
    Inherits System.Windows.Forms.Form

#Region "Objects & Variables"

    Private horzAxisCursor As NAxisCursor = New NAxisCursor
    Private vertAxisCursor As NAxisCursor = New NAxisCursor

#End Region

#Region "Form Load/Initialize"

    ''' <summary>
    ''' The order matters here: controls exist only after InitializeComponent, and the chart must be
    ''' built by Initialize before the language captions are applied.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.MdiParent = frmMain

        ' Assigning MdiParent first makes this form a child of frmMain, and frmMain is then
        ' displayed so the child has a visible container.
        frmMain.Show()

        ' Initialize sets m_Chart, the axes, the series, the scroll bar handlers and
        ' m_PrintDocument, so any code in the constructor that uses them must come after this
        ' call.
        Initialize()

        ' The "HH" format is the 24-hour clock, so 14:05:00 shows as 14:05:00.
        lblTimeInicial.Text = Format(Date.Now, "HH:mm:ss")
        lblTimeFinal.Text = Format(Date.Now, "HH:mm:ss")
        m_DataCursorTool = New NDataCursorTool
        m_DataZoomTool = New NDataZoomTool


        '/**************************************************************************************************************************************
        '-->Update Language
        sub_UpdateLanguage_frmWMT305_Chart()
    End Sub

    ''' <summary>
    ''' Each caption is looked up as GetStrings(base index + gintLanguage), so gintLanguage shifts
    ''' every lookup by the same amount. For example, with gintLanguage = 0, optMinutos reads entry
    ''' 572. An exception from any lookup ends the Try, so the captions after the failing one keep
    ''' their designer text.
    ''' </summary>
    Sub sub_UpdateLanguage_frmWMT305_Chart()
        'Update Language

        Try
            Me.optMinutos.Text = GetStrings(572 + gintLanguage) 'Minutos
            Me.optHoras.Text = GetStrings(573 + gintLanguage) 'Horas
            Me.optDias.Text = GetStrings(574 + gintLanguage) 'Dias
            Me.lblEixoX.Text = GetStrings(575 + gintLanguage) 'Eixo X:
            Me.lblEixoY.Text = GetStrings(576 + gintLanguage) 'Eixo Y:
            Me.cmdSaveChart.Text = GetStrings(577 + gintLanguage) 'Save
            Me.cmdImprimir.Text = GetStrings(578 + gintLanguage) 'Print
            Me.lblDuracao.Text = GetStrings(579 + gintLanguage) 'Verificar
            Me.cmdIniciar.Text = GetStrings(580 + gintLanguage) 'Iniciar
            Me.cmdParar.Text = GetStrings(581 + gintLanguage) 'Stop
            Me.cmdHistorico.Text = GetStrings(582 + gintLanguage) 'Historical Data
            Me.gbPenas.Text = GetStrings(583 + gintLanguage) 'Curves View

            ' The indices jump from 583 to 592, so this method does not read entries 584 to 591.
            Me.lblEixoXPen.Text = GetStrings(592 + gintLanguage) 'X Axis
            Me.gbTools.Text = GetStrings(593 + gintLanguage) 'Ferramentes
            Me.chkShowScale.Text = GetStrings(594 + gintLanguage) 'Show Scale
            Me.ResetAxesButton.Text = GetStrings(595 + gintLanguage) 'Reset Axes
            Me.lblInteratividade.Text = GetStrings(596 + gintLanguage) 'Interatividade:
            Me.lblSelecPen.Text = GetStrings(597 + gintLanguage) 'Selec. Curve
            Me.lblModoEixoHoriz.Text = GetStrings(598 + gintLanguage) 'Modo Eixo Horiz.
            Me.lblModoEixoVert.Text = GetStrings(599 + gintLanguage) 'Modo Eixo Vert.
            Me.gbSyncMouseEvent.Text = GetStrings(600 + gintLanguage) 'Sinc. Mouse Event

        Catch ex As Exception

        End Try

        '/**************************************************************************************************************************************

    End Sub

    Sub Initialize()

        ' Drawing uses the GDI render device rather than a hardware-accelerated one.
        Me.chartControl.Settings.RenderDevice = Nevron.GraphicsCore.RenderDevice.GDI
        ' Both gradient stops are the same colour, so the background is a flat fill that matches
        ' lblDuracao's back colour.
        Me.chartControl.BackgroundStyle.FillStyle = New Nevron.GraphicsCore.NGradientFillStyle(lblDuracao.BackColor, lblDuracao.BackColor)

        Dim header As NLabel = Me.chartControl.Labels.AddHeader("Trend")
        ' With the XML text format, the header text can contain formatting markup instead of being
        ' drawn literally.
        header.TextStyle.TextFormat = Nevron.GraphicsCore.TextFormat.XML
        header.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Palatino Linotype", 18, FontStyle.Italic)
        header.TextStyle.FillStyle = New Nevron.GraphicsCore.NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
        header.TextStyle.StringFormatStyle.HorzAlign = Nevron.HorzAlign.Center
        header.TextStyle.ShadowStyle.Type = Nevron.GraphicsCore.ShadowType.Solid
        header.TextStyle.ShadowStyle.Color = Color.White
        header.ContentAlignment = System.Drawing.ContentAlignment.BottomRight
        ' The header is positioned 2% of the control's width and height from its origin, with its
        ' content aligned bottom-right against that point.
        header.Location = New Nevron.GraphicsCore.NPointL(New Nevron.GraphicsCore.NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage), New Nevron.GraphicsCore.NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage))

        ' The plot area is taken from the control's first chart and stretched. It is offset 5%
        ' horizontally and 15% vertically, which leaves room above it for the header.
        m_Chart = Me.chartControl.Charts(0)
        m_Chart.BoundsMode = Nevron.GraphicsCore.BoundsMode.Stretch
        m_Chart.Location = New Nevron.GraphicsCore.NPointL(New Nevron.GraphicsCore.NLength(5, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage), New Nevron.GraphicsCore.NLength(15, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage))

        ' get X and Y axis
        m_RedAxis = m_Chart.Axis(StandardAxis.PrimaryY)

        ' The primary X axis is kept as m_GreenAxis and styled below, but it stays hidden, so no X
        ' scale is drawn.
        m_GreenAxis = m_Chart.Axis(StandardAxis.PrimaryX)
        m_GreenAxis.Visible = False

        ' Add additional value axes
        m_BlueAxis = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
        ' Four custom vertical axes share the FrontLeft dock zone. Each one starts hidden and is
        ' later given one series and a scale in the same colour as that series.
        m_BlueAxis.Visible = False
        m_VioletAxis = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
        m_VioletAxis.Visible = False
        m_TurquoiseAxis = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
        m_TurquoiseAxis.Visible = False
        m_OrangeAxis = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
        m_OrangeAxis.Visible = False


        ' BRIX and DEFASAGEM are taken off both primary axes, and unlike the four series below,
        ' they are not attached to a custom axis in this method.
        NlineBRIX = CreateLineSeries(Color.DarkRed, Color.DarkRed)
        NlineBRIX.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineBRIX.DisplayOnAxis(StandardAxis.PrimaryX, False)
        NlineBRIX.Name = "BRIX"
        ' With "#0.##", a value keeps at least one integer digit and at most two optional
        ' decimals. For example, 12.345 shows as "12.35", 0.5 as "0.5" and 3 as "3".
        NlineBRIX.Labels.ValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        NlineDefasagem = CreateLineSeries(Color.Green, Color.Green)
        NlineDefasagem.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineDefasagem.DisplayOnAxis(StandardAxis.PrimaryX, False)
        NlineDefasagem.Name = "DEFASAGEM"
        NlineDefasagem.Labels.ValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        NlineAtenuacao = CreateLineSeries(Color.Orange, Color.Orange)
        NlineAtenuacao.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineAtenuacao.DisplayOnAxis(StandardAxis.PrimaryX, False)
        ' Each of the last four series is bound to the custom axis of its own colour: orange for
        ' ATENUAÇÃO, blue for Temp Amostra, violet for Temp Interna and turquoise for S Analogica.
        NlineAtenuacao.DisplayOnAxis(m_OrangeAxis.AxisId, True)
        NlineAtenuacao.Name = "ATENUAÇÃO"

        NlineTempAmostra = CreateLineSeries(Color.Blue, Color.Blue)
        NlineTempAmostra.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineTempAmostra.DisplayOnAxis(StandardAxis.PrimaryX, False)
        NlineTempAmostra.DisplayOnAxis(m_BlueAxis.AxisId, True)
        NlineTempAmostra.Name = "Temp Amostra"

        NlineTempInterna = CreateLineSeries(Color.Violet, Color.Violet)
        NlineTempInterna.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineTempInterna.DisplayOnAxis(StandardAxis.PrimaryX, False)
        NlineTempInterna.DisplayOnAxis(m_VioletAxis.AxisId, True)
        NlineTempInterna.Name = "Temp Interna"

        NlineSaidaAnalog = CreateLineSeries(Color.Turquoise, Color.Turquoise)
        NlineSaidaAnalog.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineSaidaAnalog.DisplayOnAxis(StandardAxis.PrimaryX, False)
        NlineSaidaAnalog.DisplayOnAxis(m_TurquoiseAxis.AxisId, True)
        NlineSaidaAnalog.Name = "S Analogica"

        ' A new configurator is created for each axis before it is styled, so every axis gets its
        ' own ruler, tick and label colours instead of sharing one set.
        Dim linearScaleConfigurator As NLinearScaleConfigurator

        linearScaleConfigurator = New NLinearScaleConfigurator
        m_RedAxis.ScaleConfigurator = linearScaleConfigurator
        linearScaleConfigurator.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(System.Drawing.Color.DarkRed)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkRed
        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkRed
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkRed
        ' Major grid lines are drawn only on the back and left chart walls.
        linearScaleConfigurator.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Left}
        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(System.Drawing.Color.DarkRed)
        linearScaleConfigurator.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")
        linearScaleConfigurator.MajorGridStyle.LineStyle.Pattern = Nevron.GraphicsCore.LinePattern.Dot

        ' Only the red axis also gets a dotted minor grid; the other axes set a pattern for the
        ' major grid alone.
        linearScaleConfigurator.MinorGridStyle.LineStyle.Pattern = Nevron.GraphicsCore.LinePattern.Dot

        ' The hidden green X axis is still given a full green style and "#0.##" labels.
        linearScaleConfigurator = New NLinearScaleConfigurator
        m_GreenAxis.ScaleConfigurator = linearScaleConfigurator
        linearScaleConfigurator.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(System.Drawing.Color.Green)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Green
        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Green
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Green
        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(System.Drawing.Color.Green)
        linearScaleConfigurator.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Left}
        linearScaleConfigurator.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")
        linearScaleConfigurator.MajorGridStyle.LineStyle.Pattern = Nevron.GraphicsCore.LinePattern.Dot

        linearScaleConfigurator = New NLinearScaleConfigurator
        ' attach the configurator to m_BlueAxis
        m_BlueAxis.ScaleConfigurator = linearScaleConfigurator
        ' The colours set here repeat the pattern of the red axis, so each custom axis matches the
        ' series bound to it above.
        linearScaleConfigurator.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(System.Drawing.Color.Blue)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Blue
        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(System.Drawing.Color.Blue)
        linearScaleConfigurator.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Left}
        linearScaleConfigurator.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")
        linearScaleConfigurator.MajorGridStyle.LineStyle.Pattern = Nevron.GraphicsCore.LinePattern.Dot

        linearScaleConfigurator = New NLinearScaleConfigurator
        ' attach the configurator to m_VioletAxis
        m_VioletAxis.ScaleConfigurator = linearScaleConfigurator
        linearScaleConfigurator.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(System.Drawing.Color.Violet)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Violet
        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Violet
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Violet
        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(System.Drawing.Color.Violet)
        linearScaleConfigurator.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Left}
        linearScaleConfigurator.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")
        linearScaleConfigurator.MajorGridStyle.LineStyle.Pattern = Nevron.GraphicsCore.LinePattern.Dot

        linearScaleConfigurator = New NLinearScaleConfigurator
        ' attach the configurator to m_TurquoiseAxis
        m_TurquoiseAxis.ScaleConfigurator = linearScaleConfigurator
        linearScaleConfigurator.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(System.Drawing.Color.Turquoise)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Turquoise
        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Turquoise
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Turquoise
        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(System.Drawing.Color.Turquoise)
        linearScaleConfigurator.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Left}
        linearScaleConfigurator.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")
        linearScaleConfigurator.MajorGridStyle.LineStyle.Pattern = Nevron.GraphicsCore.LinePattern.Dot

        linearScaleConfigurator = New NLinearScaleConfigurator
        ' attach the configurator to m_OrangeAxis
        m_OrangeAxis.ScaleConfigurator = linearScaleConfigurator
        linearScaleConfigurator.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(System.Drawing.Color.Orange)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Orange
        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Orange
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Orange
        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(System.Drawing.Color.Orange)
        linearScaleConfigurator.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Left}
        linearScaleConfigurator.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")
        linearScaleConfigurator.MajorGridStyle.LineStyle.Pattern = Nevron.GraphicsCore.LinePattern.Dot


        ' This is called only after all six axes have their scale configurators.
        UpdateAxisAnchors()

        Me.chartControl.Refresh()

        ' The depth axis scroll bar is the input that drives both handlers below.
        axis = m_Chart.Axis(StandardAxis.Depth)

        AddHandler axis.ScrollBar.ValueChanged, AddressOf ScrollBar_ValueChanged

        AddHandler Me.axis.ScrollBar.Reset, AddressOf ScrollBar_Reset

        ' m_PrintDocument is created once here, and each printed page is drawn by OnPrintPage.
        m_PrintDocument = New System.Drawing.Printing.PrintDocument
        AddHandler m_PrintDocument.PrintPage, AddressOf OnPrintPage
    End Sub

#End Region

#Region "Scroll"

    ''' <summary>
    ''' Resetting the depth scroll bar reloads the historical data. Application.UseWaitCursor shows
    ''' the wait cursor across the whole application while the reload runs.
    ''' </summary>
    Private Sub ScrollBar_Reset(ByVal sender As Object, ByVal e As EventArgs)

        Application.UseWaitCursor = True

        SubHistoricoWMT305Chart()

        Application.UseWaitCursor = False

    End Sub


    Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)

        Try

            Dim intIDEquip As Integer = 0
            Dim strNomeEquip As String = ""
            ' Both variables are filled by the call. The equipment name chooses the table that is
            ' queried below.
            Call Sub_GetIDandNomeEqui(intIDEquip, strNomeEquip)

            ' The flag is True while ShowSeriesChart and UpdatePreviewChart run. The outer Finally
            ' sets it back to False even when something throws.
            fblnCameFromScroll = True

            ShowSeriesChart()

            UpdatePreviewChart()

            ' The history database is read only when the combo box item at index 3 is selected.
            ' For every other selection, only the cursor boxes at the end are updated.
            If InteractivityToolComboBox.SelectedIndex = 3 Then

                ' The scroll value is read as an OLE Automation date: the whole part counts days
                ' and the fraction is the time of day. For example, a fraction of .25 gives
                ' 06:00:00.
                Dim dateTime2 As DateTime = Date.FromOADate(Me.axis.ScrollBar.Value)

                Dim rs As DAO.Recordset = Nothing
                Dim DB As DAO.Database
                Dim strSql

                ' The database is opened again on every scroll event, and the inner Finally closes
                ' it.
                DB = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
                Try

                ' The name is put inside square brackets with any "]" removed, so it cannot close
                ' the bracket early. For example, equipment "WMT 1" queries [WMT 1_grafico]. The
                ' row must match the sequence and the timestamp down to the whole second, because
                ' .Second drops any fraction.
                strSql = "SELECT * FROM [" & strNomeEquip.Replace("]", "") & "_grafico] WHERE " & "Sequencia = " & gstructDadosTrend.sintHistoricoSequencia & " AND Ano = " & dateTime2.Year & " AND MES = " & dateTime2.Month & " AND DIA = " & dateTime2.Day & " AND HORA = " & dateTime2.Hour & " And Minuto = " & dateTime2.Minute & " And Segundo = " & dateTime2.Second & ";"
                rs = DB.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

                ' When no row matches, the channel text boxes keep whatever values they showed
                ' before.
                If Not rs.EOF Then

                    ' Each channel box is filled only when its checkbox is ticked and is emptied
                    ' otherwise. The boxes read the fields DEFA, ATEN, BRIX, TAMO, TINT and VOUT.
                    If chkCanalDEFA.Checked = True Then
                        txtCanalDEFA.Text = rs.Fields.Item("DEFA").Value
                    Else
                        txtCanalDEFA.Text = String.Empty
                    End If

                    If chkCanalATEN.Checked = True Then
                        txtCanalATEN.Text = rs.Fields.Item("ATEN").Value
                    Else
                        txtCanalATEN.Text = String.Empty
                    End If

                    If chkCanalBRIX.Checked = True Then
                        txtBRIX.Text = rs.Fields.Item("BRIX").Value
                    Else
                        txtBRIX.Text = String.Empty
                    End If

                    If chkTempAmostra.Checked = True Then
                        txtTempAmostra.Text = rs.Fields.Item("TAMO").Value
                    Else
                        txtTempAmostra.Text = String.Empty
                    End If

                    If chkMTempInterna.Checked = True Then
                        txtTempInterna.Text = rs.Fields.Item("TINT").Value
                    Else
                        txtTempInterna.Text = String.Empty
                    End If

                    If chkSaidaAnalog.Checked = True Then
                        txtSaidaAnalog.Text = rs.Fields.Item("VOUT").Value
                    Else
                        txtSaidaAnalog.Text = String.Empty
                    End If

                    txtAxisX.Text = dateTime2.ToString

                End If

                Finally
                ' rs is still Nothing if OpenRecordset threw, so it is closed only when it was
                ' opened.
                If rs IsNot Nothing Then rs.Close()
                DB.Close()
                End Try

            End If

            ' This runs on every scroll. The X cursor value is shown as a date, and the Y value is
            ' rounded to three decimals, so 12.34567 shows as "12.346".
            XAxisTextBox.Text = Date.FromOADate(m_HorizontalAxisCursor.Value)

            YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString

        Catch ex As Exception
        Finally
            ' Resetting the flag here keeps it False outside this handler, whatever happened
            ' above.
            fblnCameFromScroll = False
        End Try

    End Sub

#End Region

End Class
