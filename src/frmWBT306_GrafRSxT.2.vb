Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.Dom
Imports Nevron.GraphicsCore
Imports System.Drawing
Imports System.Data.OleDb

Public Class frmWBT306_GrafRSxT
    Private m_Chart As NChart
    Private m_OrangeAxis As NAxis
    Private NlineCanalRS As NLineSeries

    '################################################################################
    '### Name : frmWBT306_GrafRSxT_Load 
    '### Called by : Windows
    '### Purpose : Rotina chamada ao carregar o form WBT306 - Grafico do Sinal de RS x tempo
    '### Psuedo Code :
    '###        Configura as cores, titulos e requisitos padrao do grafico
    '### Inputs : Receive the INDEX from the menu. See frmWBT306.vb to get the index
    '### Outputs : A graph shown with RS x Date_Time
    '### Date : 01-19-2011
    '################################################################################
    Private Sub frmWBT306_GrafRSxT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SubUpdateWBT306_GrafRSxT()
    End Sub
    '################################################################################
    '### Name : SubUpdateWBT306_GrafRSxT
    '### Called by : 
    '### Purpose : Define e desenha o grafico do Sinal
    '### Psuedo Code :
    '###        Retorna para a t_principal a INDEXaotr que possui os Minimos e maximos, e quando guardar
    '###        Codigo SQL para retornar o valor de todos os dados em ordem de INDEXaotr
    '###        Preenche no GRAFICO o eixos X e Y
    '###        Atualiza o valor do grafico
    '### Inputs :  Receive the INDEXumber from 'FUNCTION sub_sensorRS'
    '### Outputs : The graph with the information in DB
    '### Date : 01-19-2011
    '################################################################################
    Public Sub SubUpdateWBT306_GrafRSxT(Optional ByVal pintSequence As Integer = 0)
        Try
            Dim intIndexEquip As Integer = 0
            Dim strDeviceName As String = ""
            'Get the device name
            Call Sub_GetIDandNomeEqui(intIndexEquip, strDeviceName)
            Dim conConnectionToMDB As New OleDb.OleDbConnection
            Dim cmdCommand As New OleDb.OleDbCommand
            Dim daAdapter As New OleDb.OleDbDataAdapter
            ' The Jet 4.0 OLE DB provider exists only as 32-bit, so this query needs the process
            ' to run as 32-bit.
            conConnectionToMDB.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrFilePathLOG ' Abre a t_principal
            cmdCommand.Connection = conConnectionToMDB
            ' Brackets let the device name contain spaces; removing any "]" keeps the whole name
            ' inside them. The table read is "<device>_Log", ordered by Index so the line joins
            ' readings in logged order.
            cmdCommand.CommandText = "SELECT * FROM [" & Replace(strDeviceName, "]", "") & "_Log] ORDER BY [Index] ASC  ; " & ""
            daAdapter.SelectCommand = cmdCommand
            Dim TableSelect1 As New Data.DataTable
            daAdapter.Fill(TableSelect1) 'Armazena em DS
            'Fill X and Y Axis
            NlineCanalRS.Values.Clear()
            NlineCanalRS.Values.FillFromDataTable(TableSelect1, "RS")
            NlineCanalRS.XValues.Clear()
            NlineCanalRS.XValues.FillFromDataTable(TableSelect1, "Date_Time")
            NlineCanalRS.Labels.Clear()
            NlineCanalRS.Labels.FillFromDataTable(TableSelect1, "TAG")

            Dim datetimeConfigurator As New NDateTimeScaleConfigurator()
            ' Turned off so the fixed formatter below is used for every label, whatever time span
            ' the axis covers.
            datetimeConfigurator.EnableUnitSensitiveFormatting = False
            ' trocar 20/20/10 12:00:000 para este formato: 20/10/10   12:00
            datetimeConfigurator.LabelValueFormatter = New Nevron.Dom.NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
            With datetimeConfigurator
                .LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
                .LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, FontStyle.Bold)
                ' Without tick rounding, the X axis starts and ends at the first and last reading
                ' rather than at the nearest tick.
                .RoundToTickMax = False
                .RoundToTickMin = False
            End With
            ' A new configurator is built on every update and replaces the one from the previous
            ' call.
            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = datetimeConfigurator
            'Show the series on the chart
            Call ShowSeriesChart()
            'Refresh and close connection
            m_Chart.Refresh()
            conConnectionToMDB.Dispose()
            cmdCommand.Dispose()
            daAdapter.Dispose()
            TableSelect1.Dispose()
        Catch ex As Exception
            ' Any failure here, such as a missing table, column or log file, ends with only this
            ' message. The chart keeps whatever it showed before.
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub
    '################################################################################
    '### Name : ShowSeriesChart() 
    '### Called by : SubUpdateWBT306_GrafRSxT
    '### Purpose : Mostra s eixo Y
    '### Psuedo Code :
    '###        Formata o eixo Y
    '###        Mostra o eixo Y
    '### Inputs : Começa a pagina no idioma definido no menu de configuração anteriormente
    '### Outputs : The correct text on the screen
    '### Date : 01-19-2011
    '################################################################################
    Private Sub ShowSeriesChart()
        Try
            ' Legend 0 comes from the chart state loaded by the designer. Clearing it first keeps
            ' repeated updates from adding the RS entry twice. Manual mode makes the one item
            ' added below the only entry.
            Dim legend As NLegend = ChartControl.Legends(0)
            legend.Visible = True
            legend.Data.Items.Clear()
            legend.Mode = LegendMode.Manual
            Dim legendCell As New NLegendItemCellData()
            ' The language number is added to the base string index to pick the translated legend
            ' text.
            legendCell.Text = GetStrings(585 + gintLanguage) 'Set data to 'RS in %'
            legendCell.MarkShape = LegendMarkShape.Rectangle
            legendCell.MarkLineStyle.Width = New NLength(3, NGraphicsUnit.Pixel)
            legendCell.MarkLineStyle.Color = Color.Orange
            legend.Data.Items.Add(legendCell)
            NlineCanalRS.Visible = True
            'Refresh chart value
            m_Chart.Refresh()
        Catch ex As Exception
            MsgBox("Error internal!", MsgBoxStyle.Critical)
        End Try
    End Sub
    '################################################################################
    '### Name : AjusteScalaEixos() 
    '### Called by :  
    '### Purpose : Corrige o eixo Y que possui RS em percentual e que é cortado 
    '###                porque não inicia no 0
    '### Psuedo Code :
    '###        Ajusta tamanho, cor etc
    '###        Configura o eixo Y 
    '### Inputs : Começa a pagina no idioma definido no menu de configuração anteriormente
    '### Outputs : Altera o valor minimo e maximo
    '### Date : 01-19-2011
    '################################################################################
    Private Sub AjusteScalaEixos()
        Dim config As New NLinearScaleConfigurator()
        m_OrangeAxis.ScaleConfigurator = config

        ' Ruler
        config.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkOrange)
        config.RulerStyle.BorderStyle.Color = Color.Orange

        ' Ticks
        config.InnerMajorTickStyle.LineStyle.Color = Color.Orange
        config.OuterMajorTickStyle.LineStyle.Color = Color.Orange

        ' Labels
        config.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkOrange)
        config.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")
    End Sub
    '################################################################################
    '### Name : CreateLineSeries() 
    '### Called by :  
    '### Purpose : Cria o valor dos eixos 
    '### Psuedo Code :
    '###        Cria o SERIE
    '###        Seta os valores
    '### Inputs : Marcadores e valores
    '### Outputs : The SERIE created
    '### Date : 01-19-2011
    '################################################################################
    Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As NLineSeries
        ' Each call adds one more series to chart 0. It is only called once, from
        ' Sub_InitializeControle.
        Dim lineSeries As NLineSeries = DirectCast(m_Chart.Series.Add(SeriesType.Line), NLineSeries)

        'Set no 'date_time' como eixo X
        lineSeries.UseXValues = True
        ' Set the border color
        lineSeries.BorderStyle.Color = darkColor ' Set the data label style
        ' Each point shows its RS value followed by its TAG.
        lineSeries.DataLabelStyle.Format = "<value> <label>"
        ' Set the data label arrow style width to 0
        lineSeries.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
        ' A zero-width arrow hides the connector, while the 2.5% arrow length still moves the
        ' label off its point.
        lineSeries.DataLabelStyle.ArrowStrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
        lineSeries.DataLabelStyle.ArrowLength = New NLength(2.5F, NRelativeUnit.ParentPercentage)
        lineSeries.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8)
        lineSeries.DataLabelStyle.Visible = True
        ' Set inflate margins
        lineSeries.InflateMargins = True

        ' Set marker style
        lineSeries.MarkerStyle.Visible = True
        lineSeries.MarkerStyle.BorderStyle.Color = darkColor
        lineSeries.MarkerStyle.FillStyle = New NColorFillStyle(darkColor)
        lineSeries.MarkerStyle.PointShape = PointShape.Cylinder
        ' Marker size is 2% of the chart area, so markers scale when the window is resized.
        lineSeries.MarkerStyle.Width = New NLength(2, NRelativeUnit.ParentPercentage)
        lineSeries.MarkerStyle.Height = New NLength(2, NRelativeUnit.ParentPercentage)
        Return lineSeries
    End Function
    '################################################################################
    '### Name : MostrarMarcador_Valor()
    '### Called by :
    '### Purpose : Rotina que mostra o marcador e seu valor numerico
    '### Psuedo Code :
    '### Inputs :
    '### Outputs :
    '### Date : 01-19-2011
    '################################################################################
    Private Function MostrarMarcador_Valor(ByVal line As NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)
        line.MarkerStyle.Visible = pblnMarcador
        line.DataLabelStyle.Visible = pblnValor
    End Function
    '################################################################################
    '### Name : frmWBT306_GrafRSxT.vb
    '### Called by : Windows
    '### Purpose : Start componentes on Form
    '### Psuedo Code :
    '### Inputs :
    '### Outputs :
    '### Date : 01-19-2011
    '################################################################################
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain 'Appear the form inside the main ..
        frmMain.Show()
        ' The chart and series are built in the constructor, before Load runs, because the update
        ' fills NlineCanalRS and would fail if it were still Nothing.
        Call Sub_InitializeControle()

    End Sub
    '################################################################################
    '### Name : Sub_InitializeControle() .frmWBT306_GrafRSxT.vb
    '### Called by : FUNCTION New()
    '### Purpose : Inicializa as configurações dos gráficos
    '### Psuedo Code :
    '###                 Carrega as configurações de estilo do Web Import Database
    '###                 Coloca titulo para o grafico
    '###                 Cria os eixos X e Y
    '###                 Configura as cores do grafico
    '### Inputs : Web Import Database
    '### Outputs : The title, color and model of the graf.
    '### Date : 01-19-2011
    '################################################################################
    Public Sub Sub_InitializeControle()
        m_Chart = Me.ChartControl.Charts(0)
        '' Stlye Web Import Database
        Me.ChartControl.Settings.RenderDevice = Nevron.GraphicsCore.RenderDevice.GDI
        ' Set background style
        Me.ChartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))
        ' Add a Header to the chart
        With ChartControl.Labels.AddHeader("Trend")
            ' Set text style
            .TextStyle.TextFormat = TextFormat.XML
            ' The header uses TextFormat.XML, so its text is read as XML markup. Plain text such
            ' as "Trend" is still shown as written.
            .TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 18.0F, FontStyle.Italic)
            .TextStyle.FillStyle = New NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
            .TextStyle.StringFormatStyle.HorzAlign = Nevron.HorzAlign.Center
            ' Set shadow style
            .TextStyle.ShadowStyle.Type = ShadowType.Solid
            .TextStyle.ShadowStyle.Color = Color.White
            .ContentAlignment = ContentAlignment.BottomRight
            .Location = New NPointL(New NLength(2, NRelativeUnit.ParentPercentage), New NLength(2, NRelativeUnit.ParentPercentage))
        End With
        'Inicia os graficos
        m_Chart = Me.ChartControl.Charts(0)
        m_Chart.BoundsMode = BoundsMode.Fit

        'Set location na pagina
        m_Chart.Location = New NPointL(New NLength(5, NRelativeUnit.ParentPercentage), New NLength(15, NRelativeUnit.ParentPercentage))
        'Cria os eixos e define o model
        NlineCanalRS = Me.CreateLineSeries(Color.Orange, Color.DarkOrange)
        ' RS values are drawn against the primary Y axis.
        NlineCanalRS.DisplayOnAxis(StandardAxis.PrimaryY, True)
        NlineCanalRS.Name = GetStrings(456 + gintLanguage) ' Set the name for the serie as 'RS'
        Dim chart As NChart = ChartControl.Charts(0)
        ' Leaves only this chart in the controller's selection, so the control's interactive tools
        ' act on it.
        ChartControl.Controller.Selection.Clear()
        ChartControl.Controller.Selection.Add(chart)
    End Sub
    '################################################################################
    '### Name : cmdFechar_Click() .frmWBT306_GrafRSxT.vb
    '### Called by : Windows
    '### Purpose : Close the form
    '### Psuedo Code : Close the form
    '### Inputs : Close the form
    '### Outputs : Close the form
    '### Date : 01-19-2011
    '################################################################################
    Private Sub cmdFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFechar.Click
        Me.Close()
    End Sub
End Class
