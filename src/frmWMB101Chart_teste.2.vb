' Records WMB101 trend readings in an Access history file and plots them on a Nevron chart as two
' time-based line series: Entrada on the red primary Y axis and Saida on the green secondary Y
' axis. FunblnUpdateChartWMB101 appends one row through DAO and then calls SubUpdateWMB101Chart.
' That method rereads the whole WMB101_Grafico table through OleDb, refills both series and passes
' the table to UpdateAxis, which rebuilds the scrolling page on the date axis. Both paths use the
' file named in gstructDadosTrend.strPathFileHistoricoTrend, which the Start button requires and
' closing the form clears. Initialize must run after InitializeComponent because it sets m_Chart,
' the axis fields and the series that every later update uses.
Imports DAO
Imports System.Data.OleDb
Imports Nevron.Chart.WinForm
Imports Nevron.Chart
Imports Nevron

Partial Public Class frmWMB101Chart_teste

#Region ""

    ''' <summary>
    ''' Appends one reading to WMB101_grafico in the chosen history file, then redraws the chart.
    ''' Returns True once the reading is stored, and False after an error.
    ''' </summary>
    Public Function FunblnUpdateChartWMB101(ByVal pblnErrorLeitura As Boolean) As Boolean

        Dim strQuery As String = ""
        Dim strNameColumnPathFileHistoricoTrend As String = String.Empty
        Dim intValue As Integer = 0
        ' Any runtime error jumps to the handler at the end and leaves the return value at its
        ' default, False. On success the code falls through into the same label with Err.Number at
        ' zero, so the cleanup there does not run.
        On Error GoTo Fun_UpdateChartWMB101_Err

        ' Coloca dados pag arquivo para criação dos gráficos
        Dim dbAccess As Database
        Dim rs As Recordset
        Dim intIndex As Integer = 0

        ' Abre o arquivo de configuração
        dbAccess = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        ' Sorting by IndexTotal puts the highest index last, so MoveLast reads the current
        ' maximum. For example, a last row of 41 gives the new row 42, and an empty table starts
        ' at 1.
        strQuery = "SELECT * FROM WMB101_grafico ORDER BY IndexTotal ASC;"
        rs = dbAccess.OpenRecordset(strQuery, RecordsetTypeEnum.dbOpenDynaset)
        If rs.EOF = False Then
            rs.MoveLast()
            ' Pega o INDEX maior
            intIndex = rs.Fields("IndexTotal").Value
            ' Soma mais um no INDEX maior
            intIndex = intIndex + 1
        Else
            ' Inicialização do INDEX
            intIndex = 1
        End If
        ' Coloca novo registro
        rs.AddNew()
        ' Sequencia, Varredura and Tipo_Grafico are always 1 here, while Index and IndexTotal both
        ' receive the same new number.
        rs.Fields("Sequencia").Value = 1
        rs.Fields("Index").Value = intIndex
        rs.Fields("Varredura").Value = 1
        rs.Fields("Tipo_Grafico").Value = 1
        rs.Fields("IndexTotal").Value = intIndex
        ' A failed read still stores a row, with both values at 0, so the chart keeps a point for
        ' this moment.
        If pblnErrorLeitura Then
            rs.Fields("Entrada").Value = 0
            rs.Fields("Saida").Value = 0
        Else
            strQuery = "SELECT * FROM [WMB101_Modbus] WHERE Mnemonico = 'EAI' ;"
            ' Both values are read from the Modbus table in Trab.mdb under gstrAppPathDB. CInt
            ' rounds a fraction to the nearest integer and sends halves to the even one, so 12.5
            ' is stored as 12 and 13.5 as 14.
            intValue = CInt(Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico"))
            rs.Fields("Entrada").Value = intValue

            strQuery = "SELECT * FROM [WMB101_Modbus] WHERE Mnemonico = 'OUT' ;"
            intValue = CInt(Mod_DataBase.MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico"))
            rs.Fields("Saida").Value = intValue
        End If
        ' Date_Time later becomes the X position of this point in both series.
        rs.Fields("Date_Time").Value = DateTime.Now

        ' Identifica qual é o equipamento selecionado: nome e ID (tipo)
        Dim lintTipoEqui As Integer = 0
        Dim lstrNome As String = ""
        ' Only the equipment ID is stored in the row; the name returned in lstrNome is not used.
        Call Sub_GetIDandNomeEqui(lintTipoEqui, lstrNome)
        rs.Fields("Tipo_Equip").Value = lintTipoEqui

        ' The row is written before the chart rereads the file, so the redraw includes the new
        ' point.
        rs.Update(UpdateTypeEnum.dbUpdateRegular)

        ' Fecha Recordset
        rs.Close()
        ' Fecha conexão com o arquivo que contém tabela dos registros
        dbAccess.Close()

        ' Chama Subrotina para mostrar o gráfico
        Call SubUpdateWMB101Chart()

        ' The flags are tested in this order. Only the first one found set is cleared and turned
        ' into its own Interval value on frmMain.tmrFormShow, from 1 for the chart flag up to 17.
        ' Any other flag that is still set stays set for a later call.
        If gblnShowFormGrafico = True Then
            ' Redispara a abertura/montagem da tela de gráfico
            ' porque a mudança de informações no Menu obriga
            ' a remontar a tela
            gblnShowFormGrafico = False
            frmMain.tmrFormShow.Interval = 1
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowFormMonitoracao = True Then
            gblnShowFormMonitoracao = False
            frmMain.tmrFormShow.Interval = 2
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWUI211 = True Then
            gblnShowfrmConfigWUI211 = False
            frmMain.tmrFormShow.Interval = 3
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmTestComm = True Then
            gblnShowfrmTestComm = False
            frmMain.tmrFormShow.Interval = 4
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarme = True Then
            gblnShowfrmMonitoraAlarme = False
            frmMain.tmrFormShow.Interval = 5
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWMP511 = True Then
            gblnShowfrmWMP511 = False
            frmMain.tmrFormShow.Interval = 6
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWUC711 = True Then
            gblnShowfrmConfigWUC711 = False
            frmMain.tmrFormShow.Interval = 7
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWUC711_Dwl_Up = True Then
            gblnShowfrmWUC711_Dwl_Up = False
            frmMain.tmrFormShow.Interval = 8
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarmeWMB101 = True Then
            gblnShowfrmMonitoraAlarmeWMB101 = False
            frmMain.tmrFormShow.Interval = 10
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWMB101 = True Then
            gblnShowfrmConfigWMB101 = False
            frmMain.tmrFormShow.Interval = 11
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWUC401 = True Then
            gblnShowfrmConfigWUC401 = False
            frmMain.tmrFormShow.Interval = 12
            frmMain.tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigI200 = True Then
            gblnShowfrmConfigI200 = False
            frmMain.tmrFormShow.Interval = 17
            frmMain.tmrFormShow.Enabled = True
        End If
        ' Reached only when no error occurred, because an error jumps past this line to the
        ' handler.
        FunblnUpdateChartWMB101 = True

Fun_UpdateChartWMB101_Err:
        ' On Error GoTo -1 clears the active error so that Resume Next can take effect. Both Close
        ' calls then run even if the recordset or database was already closed or never opened, and
        ' the function returns False.
        If Err.Number <> 0 Then
            On Error GoTo -1
            On Error Resume Next
            rs.Close()
            dbAccess.Close()
        End If

    End Function
    ' Fim FunblnUpdateChartWMB101

    Public Function FunBln_GetDataFromModbusTable_WMB101() As Boolean


    End Function

#End Region


    ''' <summary>
    ''' Clearing the path makes cmdIniciar_Click refuse to start until a history file is chosen
    ''' again.
    ''' </summary>
    Private Sub frmWMB101Chart_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Volta ao normal os menus e botões
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, frmMain._tbToolBar_Grafico, Nothing, True, False)

        ' Apaga o nome do arquivo de histórico
        ' para que seja necessário solicitar o arquivo
        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty
        ' Fecha tela de histórico, caso esteja 
        ' aberta
        If MGE_CheckIsFormOpened("frmHistorico") Then frmHistorico.Close()

    End Sub

    ''' <summary>
    ''' Builds a paging view for the date axis from the table that SubUpdateWMB101Chart passes in.
    ''' The view is anchored at the Date_Time of the middle row, and its page unit is chosen from
    ''' the time span between the second row and the last row.
    ''' </summary>
    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)

        If Not m_Chart Is Nothing Then
            Try
                ' Rows(1) is the second row. With fewer than two rows this lookup throws
                ' IndexOutOfRangeException, which the catch swallows, leaving the axis as it was.
                Dim fDateTimeInit As DateTime = pDT_Inicial.Rows(1).Item("Date_Time")
                Dim fDateTimeFinal As DateTime = pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1).Item("Date_Time")
                Dim delta As TimeSpan = fDateTimeFinal - fDateTimeInit

                Dim pagingView As Nevron.Chart.NDateTimeAxisPagingView
                ' delta.TotalMinutes is the whole span in minutes. When it
                ' is below 1 and there are under 60 rows, the page size counts seconds; otherwise
                ' it counts minutes.
                If delta.TotalMinutes < 1 And pDT_Inicial.Rows.Count < 60 Then
                    ' (Count - 1) / 2 is a Double that is converted to an Integer row index with
                    ' banker's rounding. For example, 10 rows give 4.5, which selects row 4, and
                    ' 12 rows give 5.5, which selects row 6.
                    pagingView = New NDateTimeAxisPagingView( _
                        pDT_Inicial.Rows((pDT_Inicial.Rows.Count - 1) / 2).Item("Date_Time"), _
                        New NDateTimeSpan(Convert.ToInt32(Fix(BottomAxisPageSizeNumericUpDown.Value)), Nevron.NDateTimeUnit.Second))
                Else
                    ' Fix drops the decimal part of the page-size box. With its initial value of
                    ' 2, 30 rows spanning 40 seconds give a 2-second page, while 30 rows spanning
                    ' 3 minutes, or 100 rows over any span, give a 2-minute page.
                    pagingView = New NDateTimeAxisPagingView( _
                        pDT_Inicial.Rows((pDT_Inicial.Rows.Count - 1) / 2).Item("Date_Time"), _
                        New NDateTimeSpan(Convert.ToInt32(Fix(BottomAxisPageSizeNumericUpDown.Value)), Nevron.NDateTimeUnit.Minute))
                End If

                pagingView.Enabled = True
                pagingView.AutoSmallChange = AutoSmallChangeCheckBox.Checked
                ' SmallChange is always counted in seconds, whatever unit the page size uses.
                pagingView.SmallChange = New NDateTimeSpan(Convert.ToInt64(Fix(SmallChangeNumericUpDown.Value)), Nevron.NDateTimeUnit.Second)
                m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).PagingView = pagingView

                m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.Visible = ShowScrollbarCheckBox.Checked
                m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

                ' Coloca esta ferramenta para evitar o uso da ferramenta de zoom
                If Not chartControl.Controller.Tools.OfType(Of Nevron.Chart.WinForm.NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New Nevron.Chart.WinForm.NAxisScrollTool())

                ' The OfType check above adds the NAxisScrollTool only when none is present, so
                ' repeated redraws keep a single instance.
                chartControl.Refresh()

            Catch ex As IndexOutOfRangeException

            End Try
        End If

    End Sub
    ' End Sub Private Sub UpdateAxis

#Region "NEW"

    ''' <summary>
    ''' Makes the form an MDI child of frmMain and shows frmMain before Initialize, which needs the
    ''' chart and input controls created by InitializeComponent.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.MdiParent = frmMain
        frmMain.Show()

        ' Add any initialization after the InitializeComponent() call.
        Initialize()

    End Sub
    ' Fim Sub New

    Private Sub frmWMB101Chart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    ' Fim Sub frmWMB101Chart_Load

#End Region

#Region "INITIALIZE"
    ''' <summary>
    ''' Sets up rendering, the header, the plot area, both Y axes and both series. m_Chart must be
    ''' taken from Charts(0) before CreateLineSeries is called, because that function adds its
    ''' series to m_Chart.
    ''' </summary>
    Public Sub Initialize()
        chartControl.Settings.RenderDevice = Nevron.GraphicsCore.RenderDevice.GdiPlus

        Me.chartControl.BackgroundStyle.FillStyle = New Nevron.GraphicsCore.NGradientFillStyle( _
            Nevron.GraphicsCore.GradientStyle.Horizontal, _
            Nevron.GraphicsCore.GradientVariant.Variant2, _
            System.Drawing.Color.White, _
            System.Drawing.Color.FromArgb(CInt(234), CInt(234), CInt(244)))

        ' Define label do gráfico
        Dim header As Nevron.Chart.NLabel = Me.chartControl.Labels.AddHeader("Trend")
        header.TextStyle.TextFormat = Nevron.GraphicsCore.TextFormat.XML
        header.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Palatino Linotype", 18, System.Drawing.FontStyle.Italic)
        header.TextStyle.FillStyle = New Nevron.GraphicsCore.NGradientFillStyle(System.Drawing.Color.SlateGray, System.Drawing.Color.DarkSlateBlue)
        header.TextStyle.StringFormatStyle.HorzAlign = Nevron.HorzAlign.Center
        header.TextStyle.ShadowStyle.Type = Nevron.GraphicsCore.ShadowType.LinearBlur
        header.TextStyle.ShadowStyle.Color = System.Drawing.Color.White
        header.ContentAlignment = System.Drawing.ContentAlignment.BottomRight
        ' The header sits 2% from the left and top of the control, measured as a fraction of the
        ' parent.
        header.Location = New Nevron.GraphicsCore.NPointL( _
            New Nevron.GraphicsCore.NLength(CSng(2), Nevron.GraphicsCore.NRelativeUnit.ParentPercentage), _
            New Nevron.GraphicsCore.NLength(CSng(2), Nevron.GraphicsCore.NRelativeUnit.ParentPercentage))

        ' Inicializa o gráfico para a área de desenho
        m_Chart = Me.chartControl.Charts(0)
        m_Chart.BoundsMode = Nevron.GraphicsCore.BoundsMode.Stretch
        ' The plot area starts 5% from the left and 15% from the top, leaving room for the header,
        ' and Stretch lets it fill the rest.
        m_Chart.Location = New Nevron.GraphicsCore.NPointL( _
            New Nevron.GraphicsCore.NLength(CSng(5), Nevron.GraphicsCore.NRelativeUnit.ParentPercentage), _
            New Nevron.GraphicsCore.NLength(CSng(15), Nevron.GraphicsCore.NRelativeUnit.ParentPercentage))

        m_RedAxis = m_Chart.Axis(StandardAxis.PrimaryY)
        m_GreenAxis = m_Chart.Axis(StandardAxis.SecondaryY)
        m_GreenAxis.Visible = True

        ' Add the two series
        NlineEntrada = CreateLineSeries(System.Drawing.Color.Red, System.Drawing.Color.DarkRed)
        ' Both series start detached from the Y axes. SubUpdateWMB101Chart later shows Entrada on
        ' PrimaryY only and Saida on SecondaryY only.
        NlineEntrada.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
        NlineEntrada.Name = "Entrada"

        NlineSaida = CreateLineSeries(System.Drawing.Color.Green, System.Drawing.Color.DarkGreen)
        NlineSaida.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, False)
        NlineSaida.DisplayOnAxis(StandardAxis.SecondaryY, False)
        NlineSaida.Name = "Saida"

        ' Set axes ranges
        Dim redScale As New Nevron.Chart.NLinearScaleConfigurator
        ' AjusteScalaEixos replaces these configurators on every chart update with copies that
        ' also carry a number format. A style set only here is therefore lost after the first
        ' update.
        m_RedAxis.ScaleConfigurator = redScale
        redScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(System.Drawing.Color.DarkRed)
        redScale.RulerStyle.BorderStyle.Color = System.Drawing.Color.Red

        redScale.InnerMajorTickStyle.LineStyle.Color = System.Drawing.Color.Red
        redScale.OuterMajorTickStyle.LineStyle.Color = System.Drawing.Color.Red

        redScale.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        redScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(System.Drawing.Color.DarkRed)

        Dim greenScale As New Nevron.Chart.NLinearScaleConfigurator
        m_GreenAxis.ScaleConfigurator = greenScale
        greenScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(System.Drawing.Color.DarkGreen)
        greenScale.RulerStyle.BorderStyle.Color = System.Drawing.Color.Green

        greenScale.InnerMajorTickStyle.LineStyle.Color = System.Drawing.Color.Green
        greenScale.OuterMajorTickStyle.LineStyle.Color = System.Drawing.Color.Green
        greenScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(System.Drawing.Color.DarkGreen)

        ' Update axes anchors
        UpdateAxisAnchors()

        ' Every scroll of the X axis therefore rereads the history file and rebuilds the chart
        ' through ScrollBar_ValueChanged.
        AddHandler m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.ValueChanged, AddressOf ScrollBar_ValueChanged

        ' Seta valores iniciais
        Try
            ' DateTimePicker throws for a value outside its MinDate and MaxDate, and that
            ' exception is ignored here.
            StartDateTimePicker.Value = DateTime.Now
        Catch ex As Exception

        End Try
        ' UpdateAxis reads this page size of 2 as seconds or minutes, depending on the data span.
        BottomAxisPageSizeNumericUpDown.Value = 2
        ShowScrollbarCheckBox.Checked = True
        AutoSmallChangeCheckBox.Checked = True

    End Sub
    ' Fim Sub Initialize

#End Region

#Region "SCROLLING"


    ''' <summary>
    ''' Rereads and redraws the whole chart, reapplies the axis number format, and moves
    ''' StartDateTimePicker to the scroll position. The scrollbar value is an OLE Automation date,
    ''' hence the FromOADate conversion.
    ''' </summary>
    Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)


        SubUpdateWMB101Chart()
        AjusteScalaEixos()
        ' SubUpdateWMB101Chart has already applied both checkboxes to both series; this call
        ' repeats that for Entrada only.
        MostrarMarcador_Valor(NlineEntrada, Me.chkMarcador.Checked, Me.chkValor.Checked)
        StartDateTimePicker.Value = DateTime.FromOADate(m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.Value)

    End Sub
    ' Fim Sub ScrollBar_ValueChanged

    Private Sub ScrollbarValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        StartDateTimePicker.Value = DateTime.FromOADate(m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.Value)

    End Sub
    ' Fim Sub ScrollbarValueChanged

    Private Sub ShowScrollbarCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UpdateAxis()
    End Sub
    ' Fim Sub ShowScrollbarCheckBox_CheckedChanged

    Private Sub AutoSmallChangeCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The manual step box is enabled only while automatic small change is unchecked.
        UpdateAxis()

        ' Habilita o uso do SmallChange
        SmallChangeNumericUpDown.Enabled = Not AutoSmallChangeCheckBox.Checked
    End Sub
    ' Fim Sub AutoSmallChangeCheckBox_CheckedChanged

    Private Sub SmallChangeNumericUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UpdateAxis()
    End Sub
    ' Fim Sub SmallChangeNumericUpDown_ValueChanged

    Private Sub BottomAxisPageSizeNumericUpDown_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UpdateAxis()
    End Sub
    ' Fim Sub BottomAxisPageSizeNumericUpDown_ValueChanged

    Private Sub StartDateTimePicker_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UpdateAxis()

    End Sub
    ' Fim Sub StartDateTimePicker_ValueChanged

#End Region

#Region "UPDATE CHARTWMB101"

    ''' <summary>
    ''' Reloads the entire WMB101_Grafico table on every call, so each series mirrors the file
    ''' instead of accumulating points. Ordering by IndexTotal keeps the rows in insertion order,
    ''' which is the order UpdateAxis relies on for its first and last times.
    ''' </summary>
    Public Sub SubUpdateWMB101Chart()

        Dim fC As New System.Data.OleDb.OleDbConnection
        Dim fCMD As New System.Data.OleDb.OleDbCommand
        Dim fDA As New System.Data.OleDb.OleDbDataAdapter

        ' The Jet 4.0 provider opens the same Access file that FunblnUpdateChartWMB101 writes
        ' through DAO.
        fC.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend

        fCMD.Connection = fC
        fCMD.CommandText = "Select * From WMB101_Grafico ORDER BY IndexTotal ASC ;"
        fDA.SelectCommand = fCMD
        Dim fD As New DataTable
        ' Fill opens the connection itself when it is closed and closes it again afterwards, so no
        ' explicit Open is needed.
        fDA.Fill(fD)

        ' As linhas foram ligadas a uma tag WMB101 porem, para se adicionar outras tags, basta repetir a linha de 
        ' ligação alterando a tag no inserir valores é o mais facil nesse caso.

        NlineEntrada.Values.Clear()
        ' Clearing before each fill keeps Values and XValues the same length. Date_Time supplies
        ' the X positions because CreateLineSeries turns on UseXValues.
        NlineEntrada.Values.FillFromDataTable(fD, "Entrada")
        NlineEntrada.XValues.Clear()
        NlineEntrada.XValues.FillFromDataTable(fD, "Date_Time")

        NlineSaida.Values.Clear()
        NlineSaida.Values.FillFromDataTable(fD, "Saida")
        NlineSaida.XValues.Clear()
        NlineSaida.XValues.FillFromDataTable(fD, "Date_Time")

        AjusteScalaEixos()
        Dim dateConfigurator As New NDateTimeScaleConfigurator
        ' With unit-sensitive formatting turned off, every label uses the fixed day/month/year
        ' hour:minute:second pattern, rotated 270 degrees.
        dateConfigurator.EnableUnitSensitiveFormatting = False
        dateConfigurator.LabelValueFormatter = New Nevron.Dom.NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
        dateConfigurator.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270)
        m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScaleConfigurator = dateConfigurator

        MostrarMarcador_Valor(NlineEntrada, Me.chkMarcador.Checked, Me.chkValor.Checked)
        ' Entrada is attached to the red primary axis. Saida is taken off the primary axis and
        ' shown only on the green secondary axis, so each line uses its own scale.
        NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, True)
        MostrarMarcador_Valor(NlineSaida, Me.chkMarcador.Checked, Me.chkValor.Checked)
        NlineSaida.DisplayOnAxis(StandardAxis.PrimaryY, False)
        NlineSaida.DisplayOnAxis(StandardAxis.SecondaryY, True)

        ' UpdateAxis needs at least two rows. With fewer, its caught exception leaves the previous
        ' paging view in place.
        UpdateAxis(fD)
        chartControl.Refresh()

        ' The table has already been copied into the series, so it can be disposed together with
        ' the connection objects.
        fC.Dispose()
        fCMD.Dispose()
        fDA.Dispose()
        fD.Dispose()

    End Sub
    ' Fim Sub SubUpdateWMB101Chart

    Private Sub AjusteScalaEixos()
        ' Creates fresh configurators on each call, replacing those set in Initialize. The "#0.##"
        ' format shows at most two decimals, so 12.345 appears as 12.35 and 7 stays as 7.
        Dim redScale As New Nevron.Chart.NLinearScaleConfigurator
        m_RedAxis.ScaleConfigurator = redScale
        redScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(System.Drawing.Color.DarkRed)
        redScale.RulerStyle.BorderStyle.Color = System.Drawing.Color.Red
        redScale.InnerMajorTickStyle.LineStyle.Color = System.Drawing.Color.Red
        redScale.OuterMajorTickStyle.LineStyle.Color = System.Drawing.Color.Red
        redScale.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        redScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(System.Drawing.Color.DarkRed)
        redScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        Dim greenScale As New Nevron.Chart.NLinearScaleConfigurator
        m_GreenAxis.ScaleConfigurator = greenScale
        greenScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(System.Drawing.Color.DarkGreen)
        greenScale.RulerStyle.BorderStyle.Color = System.Drawing.Color.Green
        greenScale.InnerMajorTickStyle.LineStyle.Color = System.Drawing.Color.Green
        greenScale.OuterMajorTickStyle.LineStyle.Color = System.Drawing.Color.Green
        greenScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(System.Drawing.Color.DarkGreen)
        greenScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

    End Sub

#End Region

    '  Apply settings to axis
#Region "DATETIME SCALE"
    ''' <summary>
    ''' Does nothing while m_DateTimeScale is Nothing. Otherwise it passes the checked units to the
    ''' scale as its automatic units, in second, minute, hour, day order.
    ''' </summary>
    Private Sub UpdateDateTimeScale()
        If Not m_DateTimeScale Is Nothing Then
            Dim unitList As New System.Collections.ArrayList

            If SecondCheckBox.Checked Then unitList.Add(Nevron.NDateTimeUnit.Second)
            If MinuteCheckBox.Checked Then unitList.Add(Nevron.NDateTimeUnit.Minute)
            If HourCheckBox.Checked Then unitList.Add(Nevron.NDateTimeUnit.Hour)
            If DayCheckBox.Checked Then unitList.Add(Nevron.NDateTimeUnit.Day)

            ' With no box checked, Count - 1 is -1 and VB creates an empty array, so
            ' AutoDateTimeUnits receives no units.
            Dim units(unitList.Count - 1) As Nevron.NDateTimeUnit
            Dim i As Integer
            For i = 0 To units.Length - 1
                Try
                    units(i) = CType(unitList(i), Nevron.NDateTimeUnit)
                Catch ex As Exception

                End Try
            Next
            m_DateTimeScale.EnableUnitSensitiveFormatting = True
            m_DateTimeScale.AutoDateTimeUnits = units
            m_Chart.Refresh()
        End If
    End Sub
    ' Fim Sub UpdateDateTimeScale

#End Region

    ' Utility method for creating settings line series
#Region "CREATELINESERIES"
    Private Function CreateLineSeries(ByVal lightColor As System.Drawing.Color, ByVal darkColor As System.Drawing.Color) As Nevron.Chart.NLineSeries
        ' UseXValues places each point at its Date_Time X value rather than at its row position.
        Dim lineSeries As Nevron.Chart.NLineSeries = m_Chart.Series.Add(SeriesType.Line)
        lineSeries.UseXValues = True

        lineSeries.BorderStyle.Color = darkColor
        ' Data labels show the value followed by the point label, with no backplane and a
        ' zero-width arrow line.
        lineSeries.DataLabelStyle.Format = "<value> <label>"
        lineSeries.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
        lineSeries.DataLabelStyle.ArrowStrokeStyle.Width = New Nevron.GraphicsCore.NLength(CSng(0), Nevron.GraphicsCore.NGraphicsUnit.Pixel)
        lineSeries.DataLabelStyle.ArrowLength = New Nevron.GraphicsCore.NLength(CSng(2.5), Nevron.GraphicsCore.NRelativeUnit.ParentPercentage)
        lineSeries.DataLabelStyle.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 8)
        lineSeries.DataLabelStyle.Visible = True
        lineSeries.InflateMargins = True

        ' Set marker style
        lineSeries.MarkerStyle.Visible = True
        lineSeries.MarkerStyle.BorderStyle.Color = darkColor
        lineSeries.MarkerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(darkColor)
        lineSeries.MarkerStyle.PointShape = Nevron.Chart.PointShape.Cylinder
        lineSeries.MarkerStyle.Width = New Nevron.GraphicsCore.NLength(CSng(2), Nevron.GraphicsCore.NRelativeUnit.ParentPercentage)
        lineSeries.MarkerStyle.Height = New Nevron.GraphicsCore.NLength(CSng(2), Nevron.GraphicsCore.NRelativeUnit.ParentPercentage)

        Return lineSeries
    End Function
    ' Fim Function CreateLineSeries
#End Region

    ' Static utility functions for marcador e valor
#Region "SetAllLinesToBarWidth"
    ''' <summary>
    ''' Sets the visibility of the markers and data labels of one series from the two checkbox
    ''' values; it returns no value.
    ''' </summary>
    Private Function MostrarMarcador_Valor(ByVal line As Nevron.Chart.NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)
        line.MarkerStyle.Visible = pblnMarcador
        line.DataLabelStyle.Visible = pblnValor
    End Function
    ' Fim Function MostrarMarcador_Valor
#End Region

    ' Update axis zones according to current combo selections
#Region "AXIS CONFIGURATION"
    ''' <summary>
    ''' Reads no combo selection, so both Y axes always dock in the FrontLeft zone, and the combo
    ''' handlers below only reapply this and repaint.
    ''' </summary>
    Private Sub UpdateAxisAnchors()
        m_RedAxis.Anchor = New Nevron.Chart.NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)
        m_GreenAxis.Anchor = New Nevron.Chart.NDockAxisAnchor(Nevron.Chart.AxisDockZone.FrontLeft, True)

        chartControl.Refresh()

    End Sub
    ' Fim Sub UpdateAxisAnchors
#End Region

    Private Sub RedAxisZoneCombo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        UpdateAxisAnchors()
    End Sub
    ' Fim Sub RedAxisZoneCombo_SelectedIndexChanged

    Private Sub GreenAxisZoneCombo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        UpdateAxisAnchors()
    End Sub
    ' Fim Sub GreenAxisZoneCombo_SelectedIndexChanged

    Private Sub BlueAxisZoneCombo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        UpdateAxisAnchors()
    End Sub
    ' Fim Sub BlueAxisZoneCombo_SelectedIndexChanged

#Region ""

    Private Sub label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ' Fim Sub label2_Click


    Private Sub cmdIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click

        ' "And 1" tests the lowest bit. A status of 0 or 4 shows the message selected by 359 plus
        ' gintLanguage and stops, while 1 or 5 continues. Starting then ORs in 4, so a status of 1
        ' becomes 5.
        If gintOnLineStatus And 1 Then
            ' Não fecha esta tela
        Else
            ' Envia mensagem de inicialização para o arquivo compatível
            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The Nothing case is tested first because reading Length on Nothing would throw. An empty
        ' path, as left by closing the form, is refused by the next check.
        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
            ' Informa a necessidade de ter um arquivo de dados
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & Chr(10) & Chr(13) & _
                "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
            ' Informa a necessidade de ter um arquivo de dados
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & Chr(10) & Chr(13) & _
                "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Começa a receber pooling do equipamento
        cmdIniciar.Enabled = False
        ' Desabilita o menu historico
        cmdHistorico.Enabled = False
        ' habilita parar pooling
        cmdParar.Enabled = True

        ' força a plotagem do gráfico
        gintOnLineStatus = gintOnLineStatus Or 4

        ' Limpa o grafico antes de iniciar
        fblnInitialize = True

        ' Coloca o primeira data inicial 
        fInitDateTime = DateTime.Now

    End Sub
    ' Fim Sub cmdIniciar_Click

    ' Toda vez que comunicação é interrompida
    ' deve-se limpar o gráfico, obrigando a uma nova leitura
    ' de todo o gráfico
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParar.Click
        ' Começa a receber pooling do equipamento
        ' desabilita o botão que dá tal informação ao usuário
        cmdIniciar.Enabled = True
        ' Habilita o menu historico
        cmdHistorico.Enabled = True
        ' desabilita parar pooling
        cmdParar.Enabled = False

        ' "And Not 4" clears only that bit, so 5 becomes 1 and the lowest bit tested by
        ' cmdIniciar_Click is kept.
        gintOnLineStatus = gintOnLineStatus And Not 4
    End Sub
    ' Fim Sub Button1_Click

#End Region

    Private Sub chartControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chartControl.Click

    End Sub

    Private Sub cmdHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click

        ' Certifica-se de colocar os dados do equipamento
        Dim lintTipoEqui As Integer = 0
        Dim lstrNome As String = ""
        ' Sub_GetIDandNomeEqui runs before the history form opens; the ID and name it returns are
        ' not used here.
        Call Sub_GetIDandNomeEqui(lintTipoEqui, lstrNome)

        ' Abre arquivo de gravação de dados de histórico
        frmHistorico.Show()

    End Sub
    ' Fim Sub cmdHistorico_Click

    Private Sub MinuteCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Each unit checkbox rebuilds the automatic unit list from all four boxes, so the order in
        ' which they are clicked does not matter.
        UpdateDateTimeScale()
    End Sub

    Private Sub SecondCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UpdateDateTimeScale()
    End Sub

    Private Sub DayCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UpdateDateTimeScale()
    End Sub

    Private Sub HourCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        UpdateDateTimeScale()
    End Sub

End Class
