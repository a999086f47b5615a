Option Explicit On
Option Strict On

Imports VB = Microsoft.VisualBasic
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports Nevron.Dom
Imports System
Imports System.Data
Imports System.Resources
Imports System.Convert
Imports System.Windows.Forms.Control


Imports GarraVel.General_Module
Imports GarraVel.Mod_Comm
Imports GarraVel.Mod_WMT305

Partial Public Class frmWMT305_Config
    Inherits System.Windows.Forms.Form


    Private Sub frmWMT305_Config_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

    End Sub

    Private Sub frmWBT306_Config_Load_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Replaces the array with a single element before initialisation and discards its previous
        ' contents.
        ReDim gDwlStdModbus(0)
        Sub_InicializaWMT305()
        FunBlnUpdateControlsWMT305()
        Dim pintIdEquip As Integer = 0
        Dim pstrNomeEquip As String = ""
        Call Sub_GetIDandNomeEqui(pintIdEquip, pstrNomeEquip)
        ' Equipment IDs 37, 39 and 42 have no Profibus tab.
        If pintIdEquip = 37 Or pintIdEquip = 39 Or pintIdEquip = 42 Then
            tabWMT305.TabPages.Remove(tabProfibus)
        End If
        ' IDs 36 and 37 lose the data logger tab. ID 37 also matched the Profibus rule above. IDs
        ' that match none of these rules keep the designer visibility.
        If pintIdEquip = 36 Or pintIdEquip = 37 Then
            tabWMT305.TabPages.Remove(tabDataLogger)
            gbTipoRetransmissao2.Visible = False
            gbAntenaAr.Visible = True
            gbCompTempAutMan.Visible = False
        End If
        ' IDs 38, 39, 41 and 42 show the temperature compensation and the second retransmission
        ' group.
        If pintIdEquip = 38 Or pintIdEquip = 39 Or pintIdEquip = 41 Or pintIdEquip = 42 Then
            gbCompTempAutMan.Visible = True
            gbTipoRetransmissao2.Visible = True
            gbAntenaAr.Visible = True
        End If

        Dim pintMajorVersion As Integer = 0
        Dim pintMinorVersion As Integer = 0
        Dim pintSubMinorVersion As Integer = 0
        Call FunGetFirmwareVersion(pintMajorVersion, pintMinorVersion, pintSubMinorVersion)
        ' Requires bit 0 of gintOnLineStatus, and the firmware version is compared as major, then
        ' minor, then sub-minor.
        If (gintOnLineStatus And 1) = CByte(1) And (pintMajorVersion > 1 Or (pintMajorVersion = 1 And pintMinorVersion >= 1)) Then
            gbAutoLimpante.Enabled = True
        Else
            gbAutoLimpante.Enabled = False
        End If

        If (gintOnLineStatus And 1) = CByte(1) And (pintMajorVersion > 2 Or (pintMajorVersion = 2 And pintMinorVersion >= 3)) Then
            gbCoefTemp.Visible = True
            gbTempRef.Visible = True
        Else
            gbCoefTemp.Visible = False
            gbTempRef.Visible = False

        End If
        ' Both threshold groups need at least 2.3.16.
        If (gintOnLineStatus And 1) = CByte(1) And (pintMajorVersion > 2 Or (pintMajorVersion = 2 And (pintMinorVersion > 3 Or (pintMinorVersion = 3 And pintSubMinorVersion >= 16)))) Then
            Me.gbdThresholdFiltro.Visible = True
            Me.gbdNumPtsBrix.Visible = True
        Else
            Me.gbdThresholdFiltro.Visible = False
            Me.gbdNumPtsBrix.Visible = False
        End If

        ' Simulated retransmission output needs at least 2.3.17.
        If (gintOnLineStatus And 1) = CByte(1) And (pintMajorVersion > 2 Or (pintMajorVersion = 2 And (pintMinorVersion > 3 Or (pintMinorVersion = 3 And pintSubMinorVersion >= 17)))) Then
            Me.gbSimSaidaRetrans1.Visible = True
        Else
            Me.gbSimSaidaRetrans1.Visible = False
        End If

        ' 65536 is bit 16. It is set whenever any status bit is on and cleared otherwise. The
        ' version checks above only test bit 0, so they see the status as it was before this
        ' change.
        If gintOnLineStatus > 0 Then
            gintOnLineStatus = gintOnLineStatus Or 65536
        Else
            gintOnLineStatus = (gintOnLineStatus And (Not 65536))
        End If

    End Sub

#Region "REGRESSÃO DE POLINÔMIOS"
    'Interface para Reescrever na teoria o método Polinômio
    Public Function AvaliarPolinomio(ByVal coef() As Double, ByVal x As Double) As Double
        Dim r As Double = 0.0F
        ' coef(i) multiplies x^i, so coefficients run from the constant term upward. For {1, 2, 3}
        ' at x = 2 the result is 1 + 4 + 12 = 17. An empty array gives 0.
        For i As Integer = 0 To coef.Length - 1
            r += coef(i) * (x ^ i)
        Next
        AvaliarPolinomio = r
        Exit Function
    End Function
    Public Function AvaliarDerivada(ByVal coef() As Double, ByVal x As Double) As Double
        Dim r As Double = 0.0F
        ' Term i of the derivative is i*coef(i)*x^(i-1). For {1, 2, 3} at x = 2 the result is 2 +
        ' 12 = 14. Fewer than two coefficients give 0.
        For i As Integer = 1 To coef.Length - 1
            r += i * coef(i) * (x ^ (i - 1))
        Next
        AvaliarDerivada = r
    End Function
    Public Function EhBiunivoca(ByVal coef() As Double, ByVal a As Double, ByVal b As Double) As Boolean
        ' Samples the derivative's sign at steps of a hundredth of the interval from a towards b.
        ' Any change returns False, including reaching zero, since a sign of 0 differs from 1 or
        ' -1. A change that happens between two samples is not seen.
        Dim step_ As Double = (b - a) / 100

        ' The sign at a is the reference. If the derivative is zero at a, any later nonzero slope
        ' returns False.
        Dim sinal As Integer = Math.Sign(AvaliarDerivada(coef, a))
        ' With b below a the step is negative and the loop runs downwards. Summing the step in
        ' floating point may stop just short of b.
        For x As Double = a To b Step step_
            Dim sinal_ As Integer = Math.Sign(AvaliarDerivada(coef, x))

            If sinal_ <> sinal Then
                Return False
            End If
        Next

        Return True
    End Function
#End Region

#Region "Automatico"
    ''' <summary>
    ''' Returns False when the read fails or throws. The indicators then keep their previous state.
    ''' </summary>
    Function func_UpdateStatusSimRet() As Boolean
        Dim pintVlrSimRet As Integer = 0
        Try
            If funbln_GetStatusSimRet_WMT305(pintVlrSimRet) = True Then
                Call AtualizaLedsSimRet(pintVlrSimRet)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    Function funblnUpdateDataLogger() As Boolean
        Dim pintVlrCLOG As Integer = 0
        Try
            If funbln_GetStatusDataLogger_WMT305(pintVlrCLOG) = True Then
                Call AtualizaLedsDataLogger(pintVlrCLOG)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

    Private Sub AtualizaLedsSimRet(ByVal pintVlrSimRet As Integer)
        Dim pintIdEquip As Integer = 0
        Dim pstrNomeEquip As String = ""
        Call Sub_GetIDandNomeEqui(pintIdEquip, pstrNomeEquip)

        'D11 SLSIMRET
        If (pintVlrSimRet And CLng(2 ^ 10)) = CLng(2 ^ 10) Then
            picStatusSimRet.BackColor = Color.Lime
            lblSimRetrans.Text = "Habilitado"
        Else
            picStatusSimRet.BackColor = SystemColors.Control
            lblSimRetrans.Text = "Desabilitado"
        End If
        ' Repaints at once so the indicator shows before the caller continues.
        Me.Refresh()
    End Sub


    Private Sub AtualizaLedsDataLogger(ByVal pintVlrCLOG As Integer)
        Dim pintIdEquip As Integer = 0
        Dim pstrNomeEquip As String = ""
        Call Sub_GetIDandNomeEqui(pintIdEquip, pstrNomeEquip)

        'D10 Leitura Ligada
        If (pintVlrCLOG And CLng(2 ^ 0)) = CByte(CLng(2 ^ 0)) Then
            picSLigaDatalogger.BackColor = Color.Lime
            lblStatusDataLogger.Text = "Status: Ligado"
        Else
            picSLigaDatalogger.BackColor = SystemColors.Control
            lblStatusDataLogger.Text = "Status:desligado"
        End If

        'D11 Fifo habilitado 
        If (pintVlrCLOG And CLng(2 ^ 1)) = CByte(CLng(2 ^ 1)) Then
            picSatusFifo.BackColor = Color.Lime
            lblStatusFifo.Text = "Status: Fifo habilitado"
        Else
            picSatusFifo.BackColor = SystemColors.Control
            lblStatusFifo.Text = "Status: Fifo desabilitado"
        End If
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Reads four status words, but only SGERA drives an indicator below.
    ''' </summary>
    Function funblnUpdateStatusALarm() As Boolean
        Dim pintVlrSRF As Integer = 0
        Dim pintVlrSALAR As Integer = 0
        Dim pintVlrSSINT As Integer = 0
        Dim pintVlrSGERA As Integer = 0

        Try
            If funbln_GetStatusAlarm_WMT305(pintVlrSRF, pintVlrSALAR, pintVlrSSINT, pintVlrSGERA) = True Then
                Call AtualizaLeds(pintVlrSRF, pintVlrSALAR, pintVlrSSINT, pintVlrSGERA)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub AtualizaLeds(ByVal pintVlrSRF As Integer, ByVal pintVlrSALAR As Integer, ByVal pintVlrSSINT As Integer, ByVal pintVlrSGERA As Integer)
        Dim pintIdEquip As Integer = 0
        Dim pstrNomeEquip As String = ""
        Call Sub_GetIDandNomeEqui(pintIdEquip, pstrNomeEquip)

        'SGERA - 1= AUTOLIMPZA LIGADO
        If (pintVlrSGERA And CLng(2 ^ 3)) = CByte(CLng(2 ^ 3)) Then
            picStatusAutoLimpante.BackColor = Color.Lime
            lblAutoLimpante.Text = "Sistema Ligado"
            ' Builds a new Font from the current one so only the style changes, and only when the
            ' style changes, so that repeated polls do not make a font each time.
            If lblAutoLimpante.Font.Style <> FontStyle.Bold Then lblAutoLimpante.Font = New Drawing.Font(lblAutoLimpante.Font, FontStyle.Bold)
        Else
            picStatusAutoLimpante.BackColor = SystemColors.Control
            lblAutoLimpante.Text = "Sistema Desligado"
            If lblAutoLimpante.Font.Style <> FontStyle.Regular Then lblAutoLimpante.Font = New Drawing.Font(lblAutoLimpante.Font, FontStyle.Regular)
        End If

        Me.Refresh()

    End Sub
#End Region


#Region "Calibração"

#Region "RF1 REGRESSÃO DA ATENUAÇÃO"
    ''' <summary>
    ''' Each call adds two more series and another tooltip tool. Series(0) remains the first smooth
    ''' line.
    ''' </summary>
    Sub LoadChartAtenuacao()
        ' Assign the form as an MDI child form of the main form
        MdiParent = frmMain

        ' Set the chart property from the control
        Chart_Atenuacao = ChartControl_Atenuacao.Charts(0)

        ' Set the chart render Device
        ChartControl_Atenuacao.Settings.RenderDevice = RenderDevice.GDIPlus

        ChartControl_Atenuacao.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

        m_Legend_Atenuacao = ChartControl_Atenuacao.Legends(0)

        m_Legend_Atenuacao.Data.ExpandMode = LegendExpandMode.RowsOnly

        m_Legend_Atenuacao.SetPredefinedLegendStyle(PredefinedLegendStyle.Top)

        ''' Write BRIX
        Dim yscale As NStandardScaleConfigurator = TryCast(Chart_Atenuacao.Axis(StandardAxis.PrimaryY).ScaleConfigurator, NStandardScaleConfigurator)
        yscale.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270.0F)
        yscale.Title.Text = "BRIX"
        yscale.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ''Write Atenuação (mV)

        Dim xscale As NStandardScaleConfigurator = TryCast(Chart_Atenuacao.Axis(StandardAxis.PrimaryX).ScaleConfigurator, NStandardScaleConfigurator)
        xscale.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 0.0F)
        xscale.Title.Text = "Atenuação (mV)"

        Chart_Atenuacao.BoundsMode = BoundsMode.Stretch
        ' Requires the Y axis scale to be linear. TryCast returns Nothing otherwise, and the next
        ' line then throws.
        Dim scaleC As NLinearScaleConfigurator = TryCast(Chart_Atenuacao.Axis(StandardAxis.PrimaryY).ScaleConfigurator, NLinearScaleConfigurator)
        ' Set the dot style of the Grid
        scaleC.MajorGridStyle.LineStyle.Pattern = LinePattern.Dot

        ' Display the grid along the y axis only
        scaleC.MajorGridStyle.SetShowAtWall(ChartWallType.Front, True)

        ' //-----------------------------------------// '
        ' Add a NSmoothLineSeries and configure it
        line_Atenuacao = CType(Chart_Atenuacao.Series.Add(SeriesType.SmoothLine), NSmoothLineSeries)
        line_Atenuacao.Name = "Brix Estimado"
        line_Atenuacao.Legend.Mode = SeriesLegendMode.Series

        line_Atenuacao.BorderStyle.Color = Color.Indigo
        line_Atenuacao.BorderStyle.Width = New NLength(2, NGraphicsUnit.Pixel)
        ' Display points on the graph with the specified fill and use automatic depth
        line_Atenuacao.FillStyle = New NColorFillStyle(Color.Indigo)
        ' Series use only X values the Y values are generated automatically
        CType(line_Atenuacao, NXYScatterSeries).UseXValues = True
        ' Turns off Z values so the scatter series plots as flat X/Y.
        CType(line_Atenuacao, NXYZScatterSeries).UseZValues = False

        ' Don't display data labels
        line_Atenuacao.DataLabelStyle.Visible = False

        ' Display markers
        line_Atenuacao.MarkerStyle.Visible = True
        line_Atenuacao.MarkerStyle.PointShape = PointShape.Cylinder
        line_Atenuacao.MarkerStyle.BorderStyle.Color = Color.Indigo
        line_Atenuacao.MarkerStyle.AutoDepth = False
        line_Atenuacao.MarkerStyle.Width = New NLength(1.4F, NRelativeUnit.ParentPercentage)
        line_Atenuacao.MarkerStyle.Height = New NLength(1.4F, NRelativeUnit.ParentPercentage)
        line_Atenuacao.MarkerStyle.Depth = New NLength(1.4F, NRelativeUnit.ParentPercentage)

        ' //-----------------------------------------// '
        ' Add a NPointSeries and configure it
        Point_Atenuacao = CType(Chart_Atenuacao.Series.Add(SeriesType.Point), NPointSeries)
        Point_Atenuacao.Name = "Brix medido"
        Point_Atenuacao.Size = New NLength(2.0F, NRelativeUnit.ParentPercentage)
        Point_Atenuacao.PointShape = PointShape.Ellipse
        ' Display points on the graph with the specified fill, automatic border color and use automatic depth
        Point_Atenuacao.FillStyle = New NColorFillStyle(Color.Yellow)
        Point_Atenuacao.BorderStyle.Color = Color.DarkBlue
        ' Don't display data labels
        Point_Atenuacao.DataLabelStyle.Visible = False
        ' Series use only X values the Y values are generated automatically
        CType(Point_Atenuacao, NXYScatterSeries).UseXValues = True

        'Create the DataTable to store the data
        Dim dataTable As New DataTable("Table")
        dataTable.Columns.Add("ValueY", GetType(Double))
        dataTable.Columns.Add("ValueX", GetType(Double))


        ' The smooth line was added first, so index 0 refers to it.
        series = CType(Chart_Atenuacao.Series(0), NSeries)

        Dim ran As New Random()
        series.Values.Clear()

        ' Values follow the column order, ValueY then ValueX. This single origin point is a
        ' placeholder until a regression fills the line.
        dataTable.Rows.Add(0, 0)

        'Set this DataTable as the DataSource for the two series
        line_Atenuacao.Values.FillFromDataTable(dataTable, "ValueY")
        CType(line_Atenuacao, NXYScatterSeries).XValues.FillFromDataTable(dataTable, "ValueX")


        'Display the Line series on the primary axi
        line_Atenuacao.DisplayOnAxis(StandardAxis.PrimaryY, True)

        ' Without the RF1 attenuation option checked, the chart keeps only the placeholder point.
        If optSinalAtenuacao_RF1.Checked Then
            RegressaoAtenuacao()
        End If

        ChartControl_Atenuacao.Controller.Tools.Add(New NTooltipTool())

    End Sub
#End Region

#Region "RF2 REGRESSÃO DA ATENUAÇÃO"
    ''' <summary>
    ''' Same layout as the RF1 chart, but built on the RF2 control and its own series fields.
    ''' </summary>
    Sub LoadChartAtenuacao_RF2()
        ' Assign the form as an MDI child form of the main form
        MdiParent = frmMain

        ' Set the chart property from the control
        Chart_Atenuacao_RF2 = ChartControl_Atenuacao_RF2.Charts(0)

        ' Set the chart render Device
        ChartControl_Atenuacao_RF2.Settings.RenderDevice = RenderDevice.GDIPlus

        ChartControl_Atenuacao_RF2.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

        m_Legend_Atenuacao_RF2 = ChartControl_Atenuacao_RF2.Legends(0)

        m_Legend_Atenuacao_RF2.Data.ExpandMode = LegendExpandMode.RowsOnly

        m_Legend_Atenuacao_RF2.SetPredefinedLegendStyle(PredefinedLegendStyle.Top)

        ''' Write BRIX
        Dim yscale As NStandardScaleConfigurator = TryCast(Chart_Atenuacao_RF2.Axis(StandardAxis.PrimaryY).ScaleConfigurator, NStandardScaleConfigurator)
        yscale.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270.0F)
        yscale.Title.Text = "BRIX"
        yscale.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ''Write Atenuação (mV)

        Dim xscale As NStandardScaleConfigurator = TryCast(Chart_Atenuacao_RF2.Axis(StandardAxis.PrimaryX).ScaleConfigurator, NStandardScaleConfigurator)
        xscale.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 0.0F)
        xscale.Title.Text = "Atenuação (mV)"

        Chart_Atenuacao_RF2.BoundsMode = BoundsMode.Stretch
        Dim scaleC As NLinearScaleConfigurator = TryCast(Chart_Atenuacao_RF2.Axis(StandardAxis.PrimaryY).ScaleConfigurator, NLinearScaleConfigurator)
        ' Set the dot style of the Grid
        scaleC.MajorGridStyle.LineStyle.Pattern = LinePattern.Dot

        ' Display the grid along the y axis only
        scaleC.MajorGridStyle.SetShowAtWall(ChartWallType.Front, True)

        ' //-----------------------------------------// '
        ' Add a NSmoothLineSeries and configure it
        line_Atenuacao_RF2 = CType(Chart_Atenuacao_RF2.Series.Add(SeriesType.SmoothLine), NSmoothLineSeries)
        line_Atenuacao_RF2.Name = "Brix Estimado"
        line_Atenuacao_RF2.Legend.Mode = SeriesLegendMode.Series

        line_Atenuacao_RF2.BorderStyle.Color = Color.Indigo
        line_Atenuacao_RF2.BorderStyle.Width = New NLength(2, NGraphicsUnit.Pixel)
        ' Display points on the graph with the specified fill and use automatic depth
        line_Atenuacao_RF2.FillStyle = New NColorFillStyle(Color.Indigo)
        ' Series use only X values the Y values are generated automatically
        CType(line_Atenuacao_RF2, NXYScatterSeries).UseXValues = True
        CType(line_Atenuacao_RF2, NXYZScatterSeries).UseZValues = False

        ' Don't display data labels
        line_Atenuacao_RF2.DataLabelStyle.Visible = False

        ' Display markers
        line_Atenuacao_RF2.MarkerStyle.Visible = True
        line_Atenuacao_RF2.MarkerStyle.PointShape = PointShape.Cylinder
        line_Atenuacao_RF2.MarkerStyle.BorderStyle.Color = Color.Indigo
        line_Atenuacao_RF2.MarkerStyle.AutoDepth = False
        line_Atenuacao_RF2.MarkerStyle.Width = New NLength(1.4F, NRelativeUnit.ParentPercentage)
        line_Atenuacao_RF2.MarkerStyle.Height = New NLength(1.4F, NRelativeUnit.ParentPercentage)
        line_Atenuacao_RF2.MarkerStyle.Depth = New NLength(1.4F, NRelativeUnit.ParentPercentage)

        ' //-----------------------------------------// '
        ' Add a NPointSeries and configure it
        Point_Atenuacao_RF2 = CType(Chart_Atenuacao_RF2.Series.Add(SeriesType.Point), NPointSeries)
        Point_Atenuacao_RF2.Name = "Brix medido"
        Point_Atenuacao_RF2.Size = New NLength(2.0F, NRelativeUnit.ParentPercentage)
        Point_Atenuacao_RF2.PointShape = PointShape.Ellipse
        ' Display points on the graph with the specified fill, automatic border color and use automatic depth
        Point_Atenuacao_RF2.FillStyle = New NColorFillStyle(Color.Yellow)
        Point_Atenuacao_RF2.BorderStyle.Color = Color.DarkBlue
        ' Don't display data labels
        Point_Atenuacao_RF2.DataLabelStyle.Visible = False
        ' Series use only X values the Y values are generated automatically
        CType(Point_Atenuacao_RF2, NXYScatterSeries).UseXValues = True

        'Create the DataTable to store the data
        Dim dataTable As New DataTable("Table")
        dataTable.Columns.Add("ValueY", GetType(Double))
        dataTable.Columns.Add("ValueX", GetType(Double))


        ' Index 0 is the RF2 smooth line because it was added first.
        series_Aten_RF2 = CType(Chart_Atenuacao_RF2.Series(0), NSeries)

        Dim ran As New Random()
        series_Aten_RF2.Values.Clear()

        dataTable.Rows.Add(0, 0)

        'Set this DataTable as the DataSource for the two series
        line_Atenuacao_RF2.Values.FillFromDataTable(dataTable, "ValueY")
        CType(line_Atenuacao_RF2, NXYScatterSeries).XValues.FillFromDataTable(dataTable, "ValueX")


        'Display the Line series on the primary axi
        line_Atenuacao_RF2.DisplayOnAxis(StandardAxis.PrimaryY, True)

        ' The regression runs only when the RF2 attenuation option is checked.
        If optSinalAtenuacao_RF2.Checked Then
            RegressaoAtenuacao_RF2()
        End If


        ChartControl_Atenuacao_RF2.Controller.Tools.Add(New NTooltipTool())

    End Sub
#End Region

#Region "RF1 REGRESSÃO DAA DEFASAGEM"


    ''' <summary>
    ''' Unlike the attenuation charts, no placeholder row is loaded here. The line stays empty
    ''' unless the regression runs.
    ''' </summary>
    Sub LoadChartDefasagem()
        ' Assign the form as an MDI child form of the main form
        MdiParent = frmMain

        ' Set the chart property from the control
        Chart_Defasagem = ChartControl_Defasagem.Charts(0)

        ' Set the chart render Device
        ChartControl_Defasagem.Settings.RenderDevice = RenderDevice.GDIPlus

        ChartControl_Defasagem.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

        m_Legend_Defasagem = ChartControl_Defasagem.Legends(0)

        m_Legend_Defasagem.Data.ExpandMode = LegendExpandMode.RowsOnly

        m_Legend_Defasagem.SetPredefinedLegendStyle(PredefinedLegendStyle.Top)

        ''' Write BRIX
        Dim yscale As NStandardScaleConfigurator = TryCast(Chart_Defasagem.Axis(StandardAxis.PrimaryY).ScaleConfigurator, NStandardScaleConfigurator)
        yscale.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270.0F)
        yscale.Title.Text = "BRIX"
        yscale.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ''Write Defasagem (mV)

        Dim xscale As NStandardScaleConfigurator = TryCast(Chart_Defasagem.Axis(StandardAxis.PrimaryX).ScaleConfigurator, NStandardScaleConfigurator)
        xscale.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 0.0F)
        ' The phase value is on the X axis, and BRIX is on the Y axis as in the attenuation
        ' charts.
        xscale.Title.Text = "FASE (mV)"

        Chart_Defasagem.BoundsMode = BoundsMode.Stretch
        Dim scaleC As NLinearScaleConfigurator = TryCast(Chart_Defasagem.Axis(StandardAxis.PrimaryY).ScaleConfigurator, NLinearScaleConfigurator)
        ' Set the dot style of the Grid
        scaleC.MajorGridStyle.LineStyle.Pattern = LinePattern.Dot

        ' Display the grid along the y axis only
        scaleC.MajorGridStyle.SetShowAtWall(ChartWallType.Front, True)

        ' //-----------------------------------------// '
        ' Add a NSmoothLineSeries and configure it
        line_Defasagem = CType(Chart_Defasagem.Series.Add(SeriesType.SmoothLine), NSmoothLineSeries)
        line_Defasagem.Name = "Brix Estimado"
        line_Defasagem.Legend.Mode = SeriesLegendMode.Series

        line_Defasagem.BorderStyle.Color = Color.Indigo
        line_Defasagem.BorderStyle.Width = New NLength(2, NGraphicsUnit.Pixel)
        ' Display points on the graph with the specified fill and use automatic depth
        line_Defasagem.FillStyle = New NColorFillStyle(Color.Indigo)
        ' Series use only X values the Y values are generated automatically
        CType(line_Defasagem, NXYScatterSeries).UseXValues = True
        CType(line_Defasagem, NXYZScatterSeries).UseZValues = False

        ' Don't display data labels
        line_Defasagem.DataLabelStyle.Visible = False

        ' Display markers
        line_Defasagem.MarkerStyle.Visible = True
        line_Defasagem.MarkerStyle.PointShape = PointShape.Cylinder
        line_Defasagem.MarkerStyle.BorderStyle.Color = Color.Indigo
        line_Defasagem.MarkerStyle.AutoDepth = False
        line_Defasagem.MarkerStyle.Width = New NLength(1.4F, NRelativeUnit.ParentPercentage)
        line_Defasagem.MarkerStyle.Height = New NLength(1.4F, NRelativeUnit.ParentPercentage)
        line_Defasagem.MarkerStyle.Depth = New NLength(1.4F, NRelativeUnit.ParentPercentage)

        ' //-----------------------------------------// '
        ' Add a NPointSeries and configure it
        Point_Defasagem = CType(Chart_Defasagem.Series.Add(SeriesType.Point), NPointSeries)
        Point_Defasagem.Name = "Brix medido"
        Point_Defasagem.Size = New NLength(2.0F, NRelativeUnit.ParentPercentage)
        Point_Defasagem.PointShape = PointShape.Ellipse
        ' Display points on the graph with the specified fill, automatic border color and use automatic depth
        Point_Defasagem.FillStyle = New NColorFillStyle(Color.Yellow)
        Point_Defasagem.BorderStyle.Color = Color.DarkBlue
        ' Don't display data labels
        Point_Defasagem.DataLabelStyle.Visible = False
        ' Series use only X values the Y values are generated automatically
        CType(Point_Defasagem, NXYScatterSeries).UseXValues = True

        ' The phase regression runs only when the RF1 phase option is checked.
        If optSinalDefasagem_RF1.Checked Then
            RegressaoDefasagem()
        End If


        ChartControl_Defasagem.Controller.Tools.Add(New NTooltipTool())

    End Sub
#End Region

#End Region


End Class
