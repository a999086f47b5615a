Imports System.Math
Imports System.Drawing.Printing
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports Nevron.Dom
Imports Nevron.Data
Imports Nevron.UI.WinForm.Controls
Imports Nevron.Chart.Serializer
Imports DevExpress.Utils
Imports DAO
Imports System.Data.SqlClient
Partial Class frmWBT306_Chart_Log
    Inherits System.Windows.Forms.Form

    Private horzAxisCursor As New Nevron.Chart.NAxisCursor()
    Private vertAxisCursor As New Nevron.Chart.NAxisCursor()

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        '' Add any initialization after the InitializeComponent() 
        Me.MdiParent = frmMain
        frmMain.Show()


        '' Inicialização do ChartControl de configuração
        Initialize()

        ' "HH" is the 24-hour clock, so 13:05:00 shows as 13:05:00.
        Me.lblTimeInicial.Text = Format(Date.Now, "HH:mm:ss")
        Me.lblTimeFinal.Text = Format(Date.Now, "HH:mm:ss")

        m_DataCursorTool = New NDataCursorTool()
        m_DataZoomTool = New NDataZoomTool()

        ' Captions are set last, after the chart exists, because the series names also come from
        ' the same string table.
        Call sub_UpdateLanguage_frmWBT306_Chart_Log()

    End Sub

    ''' <summary>
    ''' Each caption is GetStrings(base + gintLanguage), so gintLanguage acts as an offset into the
    ''' string table. If any lookup throws, the Catch swallows it and the captions after that one
    ''' keep their designer text.
    ''' </summary>
    Public Sub sub_UpdateLanguage_frmWBT306_Chart_Log()
        Try
            Me.optMinutos.Text = GetStrings(572 + gintLanguage)
            Me.optHoras.Text = GetStrings(573 + gintLanguage)
            Me.optDias.Text = GetStrings(574 + gintLanguage)
            lblEixoX.Text = GetStrings(575 + gintLanguage)
            lblEixoY.Text = GetStrings(576 + gintLanguage)
            Me.cmdSaveChart.Text = GetStrings(577 + gintLanguage)
            Me.cmdImprimir.Text = GetStrings(578 + gintLanguage)
            Me.lblDuracao.Text = GetStrings(579 + gintLanguage)
            Me.cmdIniciar.Text = GetStrings(580 + gintLanguage)
            Me.cmdParar.Text = GetStrings(581 + gintLanguage)
            Me.cmdHistorico.Text = GetStrings(582 + gintLanguage)
            Me.gbPenas.Text = GetStrings(583 + gintLanguage)
            Me.chkCanalXS.Text = GetStrings(584 + gintLanguage)
            Me.chkCanalRS.Text = GetStrings(585 + gintLanguage)
            Me.chkTAMB.Text = GetStrings(591 + gintLanguage)
            Me.lblEixoXPen.Text = GetStrings(592 + gintLanguage)
            Me.gbTools.Text = GetStrings(593 + gintLanguage)
            Me.chkShowScale.Text = GetStrings(594 + gintLanguage)
            Me.ResetAxesButton.Text = GetStrings(595 + gintLanguage)
            Me.lblInteratividade.Text = GetStrings(596 + gintLanguage)
            Me.lblSelecPen.Text = GetStrings(597 + gintLanguage)
            Me.lblModoEixoHoriz.Text = GetStrings(598 + gintLanguage)
            Me.lblModoEixoVert.Text = GetStrings(599 + gintLanguage)
            Me.gbSyncMouseEvent.Text = GetStrings(600 + gintLanguage)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The order matters: the chart and axes come first, then the series that bind to axis ids,
    ''' then the scale configurators, then the anchors, and finally the scroll and print handlers.
    ''' </summary>
    Sub Initialize()

        '' Set the rendering device and background
        chartControl.Settings.RenderDevice = RenderDevice.GDIPlus
        chartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(Nevron.GraphicsCore.GradientStyle.Horizontal, Nevron.GraphicsCore.GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

        '' Add the chart header
        Dim header As NLabel = chartControl.Labels.AddHeader("Trend")
        header.TextStyle.TextFormat = Nevron.GraphicsCore.TextFormat.XML
        header.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 18.0F, FontStyle.Italic)
        header.TextStyle.FillStyle = New NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
        header.TextStyle.StringFormatStyle.HorzAlign = Nevron.HorzAlign.Center
        header.TextStyle.ShadowStyle.Type = Nevron.GraphicsCore.ShadowType.Solid
        header.TextStyle.ShadowStyle.Color = Color.White
        header.ContentAlignment = ContentAlignment.BottomRight
        ' Both coordinates are 2% of the parent, and the header is aligned to that point by its
        ' bottom-right corner.
        header.Location = New NPointL(New NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage), New NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage))

        '' =====================================================================
        '' Axis
        '' =====================================================================
        m_Chart = chartControl.Charts(0)
        m_Chart.BoundsMode = BoundsMode.Stretch
        ' The plot area starts 5% in from the left and 15% down from the top of the control, below
        ' the header placed at 2%.
        m_Chart.Location = New NPointL(New NLength(5, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage), New NLength(15, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage))

        '' The RedAxis axis is a predefined standard axis
        m_RedAxis = m_Chart.Axis(StandardAxis.PrimaryY)

        '' The GreenAxis axis is a predefined standard axis
        m_GreenAxis = m_Chart.Axis(StandardAxis.SecondaryY)
        ' Only the red primary axis starts visible. The other axes are hidden until something
        ' turns them on.
        m_GreenAxis.Visible = False

        '' The BlueAxis axis is a custom axis. Custom axes are normally used to show 
        '' the values of an additional data series
        m_BlueAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_BlueAxis.Visible = False

        '' The VioletAxis axis is a custom axis. Custom axes are normally used to show 
        '' the values of an additional data series
        m_VioletAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_VioletAxis.Visible = False

        '' The BrownAxis axis is a custom axis. Custom axes are normally used to show 
        '' the values of an additional data series
        m_BrownAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_BrownAxis.Visible = False

        m_OrangeAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_OrangeAxis.Visible = False

        m_TurquoiseAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.FrontLeft)
        m_TurquoiseAxis.Visible = False


        '' =====================================================================
        '' Series
        '' =====================================================================

        '' Red line series
        NlineCanalXS = CreateLineSeries(Color.Red, Color.DarkRed)
        '' make sure that the data series uses the correct axes, in order 
        '' various data series to share an axes, it is necessary to set their common 
        '' DisplayOnAxis property to false. This way the chart automatically finds an
        '' axes that matches the series ortogonal orientation and has the same DisplayOnAxis setting.
        NlineCanalXS.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineCanalXS.DisplayOnAxis(StandardAxis.SecondaryY, False)


        '' Red line series
        NlineCanalXS.Name = GetStrings(584 + gintLanguage)

        ' "#0.##" keeps at least one integer digit and at most two decimals: 3.14159 shows as
        ' 3.14, 0.5 as 0.5, and 2 as 2.
        NlineCanalXS.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

        '' Green line series
        NlineCanalXSLin = CreateLineSeries(Color.Green, Color.DarkGreen)
        '' make sure that the data series uses the correct axes, in order 
        '' various data series to share an axes, it is necessary to set their common 
        '' DisplayOnAxis property to false. This way the chart automatically finds an
        '' axes that matches the series ortogonal orientation and has the same DisplayOnAxis setting.
        NlineCanalXSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineCanalXSLin.DisplayOnAxis(StandardAxis.SecondaryY, False)

        '' Green line series
        NlineCanalXSLin.Name = "Brix Mel"


        '' Blue line series
        NlineRSLin = CreateLineSeries(Color.Blue, Color.DarkBlue)
        '' make sure that the data series uses the correct axes, in order 
        '' various data series to share an axes, it is necessary to set their common 
        '' DisplayOnAxis property to false. This way the chart automatically finds an
        '' axes that matches the series ortogonal orientation and has the same DisplayOnAxis setting.
        NlineRSLin.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineRSLin.DisplayOnAxis(StandardAxis.SecondaryY, False)
        ' An AxisId exists only after AddCustomAxis, so the custom axes must be created above
        ' before any series refers to them.
        NlineRSLin.DisplayOnAxis(m_BlueAxis.AxisId, True)

        '' Blue line series
        NlineRSLin.Name = "Brix Massa"

        '' Violet line series
        NlineMETA = CreateLineSeries(Color.Violet, Color.DarkViolet)
        '' make sure that the data series uses the correct axes, in order 
        '' various data series to share an axes, it is necessary to set their common 
        '' DisplayOnAxis property to false. This way the chart automatically finds an
        '' axes that matches the series ortogonal orientation and has the same DisplayOnAxis setting.
        NlineMETA.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineMETA.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineMETA.DisplayOnAxis(m_VioletAxis.AxisId, True)

        '' Violet line series
        NlineMETA.Name = "Pol"

        '' Brown line series
        NlineCanalCorrente = CreateLineSeries(Color.Brown, Color.Brown)
        '' make sure that the data series uses the correct axes, in order 
        '' various data series to share an axes, it is necessary to set their common 
        '' DisplayOnAxis property to false. This way the chart automatically finds an
        '' axes that matches the series ortogonal orientation and has the same DisplayOnAxis setting.
        NlineCanalCorrente.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineCanalCorrente.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineCanalCorrente.DisplayOnAxis(m_BrownAxis.AxisId, True)

        '' Brown line series
        NlineCanalCorrente.Name = "Pureza"

        '' Orange line series
        NlineCanalRS = CreateLineSeries(Color.Orange, Color.DarkOrange)
        '' make sure that the data series uses the correct axes, in order 
        '' various data series to share an axes, it is necessary to set their common 
        '' DisplayOnAxis property to false. This way the chart automatically finds an
        '' axes that matches the series ortogonal orientation and has the same DisplayOnAxis setting.
        NlineCanalRS.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineCanalRS.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineCanalRS.DisplayOnAxis(m_OrangeAxis.AxisId, True)

        '' Orange line series
        NlineCanalRS.Name = GetStrings(456 + gintLanguage)

        '' Turquoise line series - Temperatura ambiente
        NlineTAMB = CreateLineSeries(Color.Turquoise, Color.DarkTurquoise)
        '' make sure that the data series uses the correct axes, in order 
        '' various data series to share an axes, it is necessary to set their common 
        '' DisplayOnAxis property to false. This way the chart automatically finds an
        '' axes that matches the series ortogonal orientation and has the same DisplayOnAxis setting.
        NlineTAMB.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineTAMB.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineTAMB.DisplayOnAxis(m_TurquoiseAxis.AxisId, True)

        '' Turquoise line series - Temperatura ambiente
        NlineTAMB.Name = "Temp Amb"

        '' =====================================================================
        '' Update the individual axes
        '' =====================================================================

        '' Configure the RedAxis axis
        Dim linScaleConfig As New NLinearScaleConfigurator
        m_RedAxis.ScaleConfigurator = linScaleConfig
        linScaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        linScaleConfig.RulerStyle.BorderStyle.Color = Color.Red
        linScaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.Red
        linScaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.Red
        linScaleConfig.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Floor}
        linScaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        ' The same "#0.##" format is used on every axis, so axis labels and series labels round
        ' alike.
        linScaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        '' Configure the GreenAxis axis
        linScaleConfig = New NLinearScaleConfigurator
        m_GreenAxis.ScaleConfigurator = linScaleConfig
        linScaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        linScaleConfig.RulerStyle.BorderStyle.Color = Color.Green
        linScaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.Green
        linScaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.Green
        linScaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        linScaleConfig.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Floor}
        linScaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        '' Configure the BlueAxis axis
        linScaleConfig = New NLinearScaleConfigurator
        m_BlueAxis.ScaleConfigurator = linScaleConfig
        linScaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        linScaleConfig.RulerStyle.BorderStyle.Color = Color.Blue
        linScaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        linScaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        linScaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        linScaleConfig.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Floor}
        linScaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        '' Configure the VioletAxis axis
        linScaleConfig = New NLinearScaleConfigurator
        m_VioletAxis.ScaleConfigurator = linScaleConfig
        linScaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkViolet)
        linScaleConfig.RulerStyle.BorderStyle.Color = Color.Violet
        linScaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.Violet
        linScaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.Violet
        linScaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkViolet)
        linScaleConfig.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Floor}
        linScaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        '' Canal Corrente
        linScaleConfig = New NLinearScaleConfigurator
        m_BrownAxis.ScaleConfigurator = linScaleConfig
        linScaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.Brown)
        linScaleConfig.RulerStyle.BorderStyle.Color = Color.Brown
        linScaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.Brown
        linScaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.Brown
        linScaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Brown)
        linScaleConfig.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Floor}
        linScaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        '' Canal RS
        linScaleConfig = New NLinearScaleConfigurator
        m_OrangeAxis.ScaleConfigurator = linScaleConfig
        linScaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkOrange)
        linScaleConfig.RulerStyle.BorderStyle.Color = Color.Orange
        linScaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.Orange
        linScaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.Orange
        linScaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkOrange)
        linScaleConfig.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Floor}
        linScaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        '' Temperatura
        linScaleConfig = New NLinearScaleConfigurator
        m_TurquoiseAxis.ScaleConfigurator = linScaleConfig
        linScaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
        linScaleConfig.RulerStyle.BorderStyle.Color = Color.Turquoise
        linScaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.Turquoise
        linScaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.Turquoise
        linScaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
        ' Unlike the other axes, no ShowAtWalls grid setting is made for the temperature axis.
        linScaleConfig.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        '' =====================================================================
        '' Update the individual axes anchors
        '' =====================================================================
        UpdateAxisAnchors()


        '' Refresh the chart
        chartControl.Refresh()

        ' Initialize runs once, from the constructor, so these handlers are attached once. Running
        ' it again would attach a second copy of each and fire every handler twice.
        axis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX)


        ' The history lookup follows the primary X axis scrollbar, so the time read there must be
        ' that axis's value.
        AddHandler axis.ScrollBar.ValueChanged, AddressOf ScrollBar_ValueChanged
        AddHandler axis.ScrollBar.Reset, AddressOf ScrollBar_Reset

        '' Initialize the PrintDocument and assign a PrintPage event handler
        '' to it so that the pages are printed out automatically when 
        '' the Print method is called
        m_PrintDocument = New PrintDocument()
        ' Each page the print job asks for is drawn by OnPrintPage.
        AddHandler m_PrintDocument.PrintPage, AddressOf OnPrintPage


    End Sub

    Private Sub ScrollBar_Reset(ByVal sender As Object, ByVal e As System.EventArgs)
        System.Windows.Forms.Application.UseWaitCursor = True

        ' A scrollbar reset reloads the whole history chart. The wait cursor is on only for the
        ' length of this call.
        Call SubHistoricoWBT306Chart()


        System.Windows.Forms.Application.UseWaitCursor = False
    End Sub

    Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Db As DAO.Database = Nothing '' Declaração das variáveis
        Dim RsPen As DAO.Recordset = Nothing '' tabela temporária
        Try
            Dim intID As Integer = 0
            Dim strNomeEqui As String = ""

            ' strNomeEqui supplies the prefix of the log table queried below.
            Call Sub_GetIDandNomeEqui(intID, strNomeEqui)

            ' The flag is True only while ShowSeriesChart and UpdatePreviewChart run. This lets
            ' code that reads it tell a scroll-driven redraw from other calls.
            fblnCameFromScroll = True

            Call ShowSeriesChart()

            UpdatePreviewChart()

            ' The scrollbar position is an OLE Automation date: whole days plus a fraction for the
            ' time of day, so a fractional part of 0.25 becomes 06:00:00.
            Dim days As Date = DateTime.FromOADate(axis.ScrollBar.Value)


            ' The history file is opened and closed once per scroll change, so each step of the
            ' scrollbar costs one database open.
            Db = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend) '' abre a base de dados temporário 
            Dim strSQl As String

            ' The match is exact text equality on date_Time_Text, so a row is found only when the
            ' stored text equals days.ToString in the current culture's default date format, to
            ' the second. The table name is strNomeEqui followed by "_Log", and Sequencia is
            ' compared unquoted with gstrFilePathLOG.
            strSQl = "SELECT * FROM " & strNomeEqui & "_Log WHERE Sequencia = " & gstrFilePathLOG & " AND date_Time_Text = '" & days.ToString & "';"

            RsPen = Db.OpenRecordset(strSQl, RecordsetTypeEnum.dbOpenDynaset) '' Define a query que pretendo 

            ' The text boxes are filled only when the fourth interactivity tool (index 3) is
            ' selected. With any other tool they keep whatever they last showed.
            If InteractivityToolComboBox.SelectedIndex = 3 Then
                ' EOF means no log row has exactly this timestamp. In that case every box,
                ' including txtAxisX, keeps its previous value.
                If RsPen.EOF = False Then
                    If chkCanalXS.Checked = True Then
                        ' A Null field makes this String assignment throw. Control then jumps to
                        ' the Catch, so none of the lines after it in the Try run.
                        txtCanalXS.Text = RsPen.Fields("XS").Value
                    Else
                        ' An unchecked pen clears its box so an older reading is not left beside a
                        ' hidden line.
                        txtCanalXS.Text = String.Empty
                    End If

                    If chkCanalRS.Checked = True Then
                        txtCanalRS.Text = RsPen.Fields("RS").Value
                    Else
                        txtCanalRS.Text = String.Empty
                    End If

                    If chkBrixMel.Checked = True Then
                        txtBrixMel.Text = RsPen.Fields("BrixMel").Value
                    Else
                        txtBrixMel.Text = String.Empty
                    End If

                    If chkBrixMassa.Checked = True Then
                        txtBrixMassa.Text = RsPen.Fields("BrixMassa").Value
                    Else
                        txtBrixMassa.Text = String.Empty
                    End If

                    If chkPol.Checked = True Then
                        txtPol.Text = RsPen.Fields("Pol").Value
                    Else
                        txtPol.Text = String.Empty
                    End If

                    If chkPureza.Checked = True Then
                        txtPureza.Text = RsPen.Fields("Pureza").Value
                    Else
                        txtPureza.Text = String.Empty
                    End If

                    If chkTAMB.Checked = True Then
                        txtTAMB.Text = RsPen.Fields("TempInterna").Value
                    Else
                        txtTAMB.Text = String.Empty
                    End If

                    txtAxisX.Text = days.ToString
                End If
            End If

            ' The recordset is closed before the database it came from.
            RsPen.Close() '' fecha a tabela de pens 
            RsPen = Nothing
            Db.Close() ' fecha a base de dados 
            Db = Nothing

            ' The horizontal cursor also holds an OLE Automation date and is shown as a date and
            ' time.
            XAxisTextBox.Text = DateTime.FromOADate(m_HorizontalAxisCursor.Value)
            ' Rounded to three decimals, so 12.34567 is shown as 12.346.
            YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString

            fblnCameFromScroll = False
        Catch ex As Exception
        Finally
            fblnCameFromScroll = False
            If RsPen IsNot Nothing Then RsPen.Close()
            If Db IsNot Nothing Then Db.Close()
        End Try

    End Sub

End Class
