' Builds a Nevron trend chart that shows six line series, four of them on their own colour-matched
' vertical axis, and keeps the form's date, time and span controls in step with the horizontal
' axis's paging view. The constructor makes the form an MDI child, builds the chart in Initialize,
' creates the cursor and zoom tools, and sets localized captions. Scrolling the X axis redraws the
' series with fblnCameFromScroll raised and refreshes the span controls. When the date
' interactivity mode is selected, scrolling also reads the matching history row from a DAO
' database into the per-channel text boxes. Resetting the scrollbar reloads the history under a
' wait cursor.
Imports System.Runtime.InteropServices.Marshal
Imports System.Windows.Forms.LinkLabel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.XtraLayout

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports System.Data.OleDb
Imports System.Drawing.Printing

Imports Nevron.Chart
Imports Nevron.Dom
Imports Nevron.GraphicsCore
Imports Nevron.Chart.WinForm
Imports System.Drawing.Imaging

Imports math = System.Math
Imports Nevron.Pdf

Partial Public Class frmWMT305_Chart
    Inherits System.Windows.Forms.Form

    Dim horzAxisCursor As New NAxisCursor()
    Dim vertAxisCursor As New NAxisCursor()

    ''' <summary>
    ''' Set to the primary X axis in Initialize, whose scrollbar events are attached there with
    ''' AddHandler; ScrollBar_ValueChanged reads its scrollbar value as a date.
    ''' </summary>
    Dim WithEvents axis As NCustomAxis

    ''' <summary>
    ''' Both tools are created in the constructor, after Initialize has built the chart.
    ''' </summary>
    Friend WithEvents m_DataCursorTool As NDataCursorTool
    Friend WithEvents m_DataZoomTool As NDataZoomTool

    ''' <summary>
    ''' First chart of chartControl, taken in Initialize; every axis and series below belongs to it.
    ''' </summary>
    Friend WithEvents m_Chart As NChart
    ''' <summary>
    ''' Red is the standard primary Y axis and green the standard secondary Y axis. Blue, violet,
    ''' turquoise and orange are custom vertical axes docked left, and all but red start hidden.
    ''' </summary>
    Friend WithEvents m_RedAxis As NCustomAxis
    Friend WithEvents m_GreenAxis As NCustomAxis
    Friend WithEvents m_BlueAxis As NCustomAxis
    Friend WithEvents m_VioletAxis As NCustomAxis
    Friend WithEvents m_TurquoiseAxis As NCustomAxis
    Friend WithEvents m_OrangeAxis As NCustomAxis


    Private fdbdMaxValueXS As Double = 0
    Private fdbdMinValueXS As Double = 0

    Private fblnIsStartingTrendWMT305 As Boolean = False
    Private fblnIsFinishingTrendWMT305 As Boolean = False

    Private fblnIsPauseTrendWMT305 As Boolean = False

    ''' <summary>
    ''' InitializeComponent must run before Initialize, because Initialize reads chartControl and
    ''' lblDuracao.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()

        ' frmMain must be an MDI container for this assignment to succeed; it is shown so the
        ' child appears inside it.
        MdiParent = My.Forms.frmMain
        My.Forms.frmMain.Show()

        Initialize()

        ' Both labels start at the same moment until the first page update. "HH" is a 24-hour
        ' hour.
        lblTimeInicial.Text = Format(DateTime.Now, "HH:mm:ss")
        lblTimeFinal.Text = Format(DateTime.Now, "HH:mm:ss")

        ' Created after the chart is built, so these fields are still Nothing while Initialize
        ' runs.
        m_DataCursorTool = New NDataCursorTool()
        m_DataZoomTool = New NDataZoomTool()

        ' Captions are applied last, overwriting any designer text.
        sub_UpdateLanguage_frmWMT305_Chart()

    End Sub

    ''' <summary>
    ''' Each caption comes from GetStrings with a fixed base index plus the gintLanguage offset. If
    ''' any lookup throws, the empty Catch leaves that caption and every later one unchanged.
    ''' </summary>
    Sub sub_UpdateLanguage_frmWMT305_Chart()
        Try
            optMinutos.Text = GetStrings(572 + gintLanguage)
            optHoras.Text = GetStrings(573 + gintLanguage)
            optDias.Text = GetStrings(574 + gintLanguage)

            lblEixoX.Text = GetStrings(575 + gintLanguage)
            lblEixoY.Text = GetStrings(576 + gintLanguage)

            cmdSaveChart.Text = GetStrings(577 + gintLanguage)
            cmdImprimir.Text = GetStrings(578 + gintLanguage)

            lblDuracao.Text = GetStrings(579 + gintLanguage)
            cmdIniciar.Text = GetStrings(580 + gintLanguage)
            cmdParar.Text = GetStrings(581 + gintLanguage)
            cmdHistorico.Text = GetStrings(582 + gintLanguage)
            gbPenas.Text = GetStrings(583 + gintLanguage)

            lblEixoXPen.Text = GetStrings(592 + gintLanguage)

            gbTools.Text = GetStrings(593 + gintLanguage)
            chkShowScale.Text = GetStrings(594 + gintLanguage)
            ResetAxesButton.Text = GetStrings(595 + gintLanguage)

            lblInteratividade.Text = GetStrings(596 + gintLanguage)
            lblSelecPen.Text = GetStrings(597 + gintLanguage)
            lblModoEixoHoriz.Text = GetStrings(598 + gintLanguage)
            lblModoEixoVert.Text = GetStrings(599 + gintLanguage)
            gbSyncMouseEvent.Text = GetStrings(600 + gintLanguage)

        Catch ex As Exception


        End Try


    End Sub

    ''' <summary>
    ''' Builds the whole chart once: header, plot placement, six axes, six series bound to their
    ''' axes, per-axis scale styling, X scrollbar handlers and the print document.
    ''' </summary>
    Sub Initialize()


        ' set render device to software
        chartControl.Settings.RenderDevice = RenderDevice.GDI

        ' Using the same colour at both ends gives a flat background matching lblDuracao.
        chartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(Me.lblDuracao.BackColor, Me.lblDuracao.BackColor)

        ' add a header
        Dim lLabel As NLabel = chartControl.Labels.AddHeader("Trend")
        ' XML text format lets the header carry markup rather than plain text only.
        lLabel.TextStyle.TextFormat = TextFormat.XML
        lLabel.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 18, FontStyle.Italic)
        lLabel.TextStyle.FillStyle = New NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
        lLabel.TextStyle.StringFormatStyle.HorzAlign = Nevron.HorzAlign.Center
        lLabel.TextStyle.ShadowStyle.Type = ShadowType.Solid
        lLabel.TextStyle.ShadowStyle.Color = Color.White
        lLabel.ContentAlignment = ContentAlignment.BottomRight
        ' Anchored 2% in from the parent's edges and aligned by its bottom-right corner.
        lLabel.Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))

        ' get the chart in the control
        m_Chart = chartControl.Charts(0)
        m_Chart.BoundsMode = BoundsMode.Stretch
        ' Stretch bounds with a 15% top offset leave room above the plot for the header.
        m_Chart.Location = New NPointL(New NLength(5, NRelativeUnit.ParentPercentage), New NLength(15, NRelativeUnit.ParentPercentage))

        ' initialize the axes
        m_RedAxis = m_Chart.Axis(StandardAxis.PrimaryY)
        m_GreenAxis = m_Chart.Axis(StandardAxis.SecondaryY)
        m_GreenAxis.Visible = False

        ' add a custom axis for the Blue series
        m_BlueAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.Left)
        m_BlueAxis.Visible = False


        ' create custom axis for the other series
        m_VioletAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.Left)
        m_VioletAxis.Visible = False
        m_TurquoiseAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.Left)
        m_TurquoiseAxis.Visible = False
        m_OrangeAxis = m_Chart.Axes.AddCustomAxis(AxisOrientation.Vertical, AxisDockZone.Left)
        m_OrangeAxis.Visible = False

        ' create the BRIX series
        NlineBRIX = CreateLineSeries(Color.DarkRed, Color.DarkRed)
        ' Detaching from both standard Y axes keeps this series out of the red and green axis
        ' ranges.
        NlineBRIX.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineBRIX.DisplayOnAxis(StandardAxis.SecondaryY, False)

        NlineBRIX.Name = "BRIX"
        ' "#0.##" keeps up to two decimals and drops trailing zeros, so 3.14159 shows as 3.14, 0.5
        ' as 0.5 and 2 as 2.
        NlineBRIX.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

        ' create the DEFASAGEM series
        NlineDefasagem = CreateLineSeries(Color.Green, Color.Green)
        NlineDefasagem.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineDefasagem.DisplayOnAxis(StandardAxis.SecondaryY, False)

        NlineDefasagem.Name = "DEFASAGEM"
        NlineDefasagem.Labels.ValueFormatter = New NNumericValueFormatter("#0.##")

        ' create the ATENUAÇÃO series
        NlineAtenuacao = CreateLineSeries(Color.Orange, Color.Orange)
        NlineAtenuacao.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineAtenuacao.DisplayOnAxis(StandardAxis.SecondaryY, False)

        ' Binds ATENUAÇÃO to the orange axis so it scales independently of the other series.
        NlineAtenuacao.DisplayOnAxis(m_OrangeAxis.AxisId, True)

        NlineAtenuacao.Name = "ATENUAÇÃO"


        ' create the TEMP AMOSTRA series
        NlineTempAmostra = CreateLineSeries(Color.Blue, Color.Blue)
        NlineTempAmostra.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineTempAmostra.DisplayOnAxis(StandardAxis.SecondaryY, False)
        ' Temp Amostra is drawn against the blue axis, Temp Interna against violet and S Analogica
        ' against turquoise, matching each line's colour.
        NlineTempAmostra.DisplayOnAxis(m_BlueAxis.AxisId, True)

        NlineTempAmostra.Name = "Temp Amostra"

        ' create the TEMP INTERNA series
        NlineTempInterna = CreateLineSeries(Color.Violet, Color.Violet)
        NlineTempInterna.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineTempInterna.DisplayOnAxis(StandardAxis.SecondaryY, False)

        NlineTempInterna.DisplayOnAxis(m_VioletAxis.AxisId, True)

        NlineTempInterna.Name = "Temp Interna"

        ' create the SAIDA ANALOGICA  series
        NlineSaidaAnalog = CreateLineSeries(Color.Turquoise, Color.Turquoise)
        NlineSaidaAnalog.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineSaidaAnalog.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineSaidaAnalog.DisplayOnAxis(m_TurquoiseAxis.AxisId, True)

        NlineSaidaAnalog.Name = "S Analogica"

        ' cast the axis scale configurator, so that we can set some properties
        Dim linearScaleConfigurator As New NLinearScaleConfigurator

        ' assign the linear scale configurator
        m_RedAxis.ScaleConfigurator = linearScaleConfigurator

        linearScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkRed

        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkRed
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkRed

        ' Major grid lines are drawn on the left and back chart walls only.
        linearScaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}

        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        linearScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        linearScaleConfigurator.MajorGridStyle.LineStyle.Pattern = LinePattern.Dash


        linearScaleConfigurator.MinorGridStyle.LineStyle.Pattern = LinePattern.Dash

        ' cast the axis scale configurator, so that we can set some properties
        linearScaleConfigurator = New NLinearScaleConfigurator

        ' assign the linear scale configurator
        m_GreenAxis.ScaleConfigurator = linearScaleConfigurator

        linearScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.Green)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Green

        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Green
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Green


        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Green)

        linearScaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}


        linearScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        linearScaleConfigurator.MajorGridStyle.LineStyle.Pattern = LinePattern.Dash

        ' cast the axis scale configurator, so that we can set some properties
        linearScaleConfigurator = New NLinearScaleConfigurator

        ' assign the linear scale configurator
        m_BlueAxis.ScaleConfigurator = linearScaleConfigurator

        linearScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.Blue)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Blue

        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Blue


        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Blue)

        linearScaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}


        linearScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        linearScaleConfigurator.MajorGridStyle.LineStyle.Pattern = LinePattern.Dash


        ' cast the axis scale configurator, so that we can set some properties
        linearScaleConfigurator = New NLinearScaleConfigurator

        ' assign the linear scale configurator
        m_VioletAxis.ScaleConfigurator = linearScaleConfigurator

        linearScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.Violet)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Violet

        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Violet
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Violet

        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Violet)


        linearScaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}


        linearScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        linearScaleConfigurator.MajorGridStyle.LineStyle.Pattern = LinePattern.Dash

        ' cast the axis scale configurator, so that we can set some properties
        linearScaleConfigurator = New NLinearScaleConfigurator

        ' assign the linear scale configurator
        m_TurquoiseAxis.ScaleConfigurator = linearScaleConfigurator

        linearScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.Turquoise)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Turquoise

        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Turquoise
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Turquoise

        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Turquoise)

        linearScaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}


        linearScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        linearScaleConfigurator.MajorGridStyle.LineStyle.Pattern = LinePattern.Dash

        ' cast the axis scale configurator, so that we can set some properties
        linearScaleConfigurator = New NLinearScaleConfigurator

        ' assign the linear scale configurator
        m_OrangeAxis.ScaleConfigurator = linearScaleConfigurator

        linearScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.Orange)
        linearScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Orange

        linearScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Orange
        linearScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Orange

        linearScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Orange)

        linearScaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}


        linearScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        linearScaleConfigurator.MajorGridStyle.LineStyle.Pattern = LinePattern.Dash

        ' Runs only after all six axes exist and have their configurators.
        UpdateAxisAnchors()

        chartControl.Refresh()


        'seta o evento
        axis = m_Chart.Axis(StandardAxis.PrimaryX)

        AddHandler axis.ScrollBar.ValueChanged, AddressOf ScrollBar_ValueChanged
        AddHandler axis.ScrollBar.Reset, AddressOf ScrollBar_Reset

        ' Printing goes through OnPrintPage, attached once here.
        m_PrintDocument = New PrintDocument()
        AddHandler m_PrintDocument.PrintPage, AddressOf OnPrintPage


    End Sub

    ''' <summary>
    ''' The wait cursor is set application-wide while SubHistoricoWMT305Chart reloads the history
    ''' after a scrollbar reset.
    ''' </summary>
    Private Sub ScrollBar_Reset(ByVal sender As Object, ByVal e As System.EventArgs)


        Application.UseWaitCursor = True

        SubHistoricoWMT305Chart()

        Application.UseWaitCursor = False


    End Sub

    ''' <summary>
    ''' Each scroll redraws the series, resyncs the paging controls and refreshes the cursor text
    ''' boxes. In interactivity mode 3 it also looks up the database row whose timestamp equals the
    ''' scroll position.
    ''' </summary>
    Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            Dim iCont As Integer = 0
            Dim strNomeEqui As String = ""
            Dim dtAux As Date


            'verifica o valor do equipamento selecionado
            Call Sub_GetIDandNomeEqui(iCont, strNomeEqui)


            ' ShowSeriesChart runs with this flag raised; the Finally clears it even when a later
            ' step throws.
            fblnCameFromScroll = True
            Call ShowSeriesChart()

            UpdatePreviewChart()


            'eixo horizontal é data
            If InteractivityToolComboBox.SelectedIndex = 3 Then
                ' The scrollbar value is an OLE Automation date whose whole part is the day and
                ' fractional part the time, so a fraction of .5 is noon.
                dtAux = Date.FromOADate(axis.ScrollBar.Value)

                Dim RecordSetAux As DAO.Recordset = Nothing
                Dim DBEsaidasdecarga As DAO.Database = Nothing

                Dim QueryString As Object

                Try
                DBEsaidasdecarga = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
                ' The row is matched by Sequencia plus each date part down to the second. A
                ' position with no row stored at that exact second returns nothing, and the text
                ' boxes keep their previous values.
                QueryString = ("SELECT * FROM" & " [" + strNomeEqui + "_grafico]" + " WHERE Sequencia = " & gstructDadosTrend.sintHistoricoSequencia) + " AND Ano = " + CStr(dtAux.Year) + " AND MES = " + CStr(dtAux.Month) + " AND DIA = " + CStr(dtAux.Day) + " AND HORA = " + CStr(dtAux.Hour) + " And Minuto = " + CStr(dtAux.Minute) + " And Segundo = " + CStr(dtAux.Second) + ";"

                RecordSetAux = DBEsaidasdecarga.OpenRecordset(CStr(QueryString), DAO.RecordsetTypeEnum.dbOpenDynaset)

                ' Only the first matching row is read.
                If (RecordSetAux.EOF = False) Then

                    ' Each channel follows the same rule: a checked box shows its field (DEFA,
                    ' ATEN, BRIX, TAMO, TINT, VOUT), an unchecked box clears the text.
                    If chkCanalDEFA.Checked = True Then
                        txtCanalDEFA.Text = RecordSetAux.Fields("DEFA").Value
                    Else
                        txtCanalDEFA.Text = String.Empty
                    End If

                    'atenuacao
                    If chkCanalATEN.Checked = True Then
                        txtCanalATEN.Text = RecordSetAux.Fields("ATEN").Value
                    Else
                        txtCanalATEN.Text = String.Empty
                    End If

                    'brix
                    If chkCanalBRIX.Checked = True Then
                        txtBRIX.Text = RecordSetAux.Fields("BRIX").Value
                    Else
                        txtBRIX.Text = String.Empty
                    End If

                    'temp am
                    If chkTempAmostra.Checked = True Then
                        txtTempAmostra.Text = RecordSetAux.Fields("TAMO").Value
                    Else
                        txtTempAmostra.Text = String.Empty
                    End If

                    'temp interna
                    If chkMTempInterna.Checked = True Then
                        txtTempInterna.Text = RecordSetAux.Fields("TINT").Value
                    Else
                        txtTempInterna.Text = String.Empty
                    End If

                    'Saida analogica
                    If chkSaidaAnalog.Checked = True Then
                        txtSaidaAnalog.Text = RecordSetAux.Fields("VOUT").Value
                    Else
                        txtSaidaAnalog.Text = String.Empty
                    End If

                    txtAxisX.Text = dtAux.ToString
                End If
                Finally
                ' The recordset is closed before its database. The Nothing checks cover a failure
                ' that happens before either object was assigned.
                If RecordSetAux IsNot Nothing Then RecordSetAux.Close()
                If DBEsaidasdecarga IsNot Nothing Then DBEsaidasdecarga.Close()
                End Try
            End If

            'atulaliza X
            XAxisTextBox.Text = CStr(DateTime.FromOADate(m_HorizontalAxisCursor.Value))


            'atulaliza Y
            YAxisTextBox.Text = Math.Round(m_VerticalAxisCursor.Value, 3).ToString()


        Catch objectException As Exception
            ' Any failure in the steps above is swallowed, leaving the remaining text boxes as
            ' they were.
            Dim objectName As String = CStr(0)

        Finally
            fblnCameFromScroll = False
        End Try

    End Sub

    ''' <summary>
    ''' Copies the X axis paging window into the date pickers, the span text, the time labels and
    ''' the unit selector. Its local axis hides the form's axis field.
    ''' </summary>
    Private Sub UpdatePreviewChart()
        Try
            ' When the paging view is not a date-time view this yields Nothing. Reading Begin then
            ' throws, and the empty Catch leaves every control unchanged.
            Dim axis As NDateTimeAxisPagingView = CType(IIf(TypeOf chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView Is NDateTimeAxisPagingView, chartControl.Charts(0).Axis(StandardAxis.PrimaryX).PagingView, Nothing), NDateTimeAxisPagingView)

            Dim tempspan As TimeSpan

            ' initialize paging data controls

            Dim dtBegin As DateTime = axis.Begin
            Me.dtpDataInicial.Value = axis.Begin
            Me.dtpTimeInicial.Value = axis.Begin

            ' Length is turned into a TimeSpan by its ticks, so the end pickers get Begin plus
            ' exactly one page.
            tempspan = New TimeSpan(axis.Length.Ticks)


            Me.dtpDataFinal.Value = axis.Begin + tempspan
            Me.dtpTimeFinal.Value = axis.Begin + tempspan

            ' Whole days count as hours, so a 90-minute page shows as 01:30:00 and a 2-day page
            ' as 48:00:00.
            Me.MaskedTextBox1.Text = Format(Fix((Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value).TotalHours), "00") & ":" & Format((Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value).Minutes, "00") & ":" & Format((Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value).Seconds, "00")

            ' "HH" is the 24-hour hour, so 14:05:09 shows as 14:05:09.
            lblTimeInicial.Text = Format(Me.dtpTimeInicial.Value, "HH:mm:ss")
            lblTimeFinal.Text = Format(Me.dtpTimeFinal.Value, "HH:mm:ss")


            ' The days, hours, minutes and seconds of the difference are kept. A span of 1 day
            ' 2 h 30 min therefore gives 1.02:30:00 here.
            Dim tempTspan As New TimeSpan((Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value).Days, (Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value).Hours, (Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value).Minutes, (Me.dtpTimeFinal.Value - Me.dtpTimeInicial.Value).Seconds)

            ' Only the largest nonzero unit is chosen, and lower parts are dropped. A span of
            ' 1.02:30:00 selects days with 1, while 02:30:00 selects hours with 2. A span under
            ' one minute changes no option; Math.Abs lets a negative span select the same unit.
            If Math.Abs(tempTspan.Days) > 0 Then
                optDias.Checked = True
                nUDDias.Value = tempTspan.Days

            ElseIf Math.Abs(tempTspan.Hours) > 0 Then
                optHoras.Checked = True
                nUDHoras.Value = tempTspan.Hours

            ElseIf Math.Abs(tempTspan.Minutes) > 0 Then
                optMinutos.Checked = True
                nUDMinutos.Value = tempTspan.Minutes

            End If
        Catch objectException As Exception

        End Try
    End Sub

End Class
