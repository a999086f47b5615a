' Records and plots a trend of two readings, Entrada and Saida, on a Nevron chart inside an MDI
' child form. FunblnUpdateChartWMB101 appends one row to the WMB101_grafico table of the trend
' file through DAO. SubUpdateWMB101Chart then reloads the whole table through OLE DB into the two
' line series, restyles the Y axes, and hands the table to UpdateAxis, which sets a date-time
' paging view on the X axis. Both paths read the trend file path from
' gstructDadosTrend.strPathFileHistoricoTrend, and closing the form clears it. Initialize must run
' after InitializeComponent and before any refresh, because it creates the two series that both
' paths fill.
Imports System
Imports System.Drawing
Imports Nevron
Imports Nevron.Chart
Imports Nevron.Dom
Imports Nevron.GraphicsCore
Imports Nevron.Chart.WinForm
Imports System.Data
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports Nevron.UI.WinForm.Controls

Partial Public Class frmWMB101Chart_teste
    Private m_Chart As NChart
    ''' <summary>
    ''' Primary Y axis; SubUpdateWMB101Chart shows the Entrada series against it.
    ''' </summary>
    Private m_RedAxis As NAxis
    ''' <summary>
    ''' Secondary Y axis, made visible in Initialize; the Saida series is shown against it only.
    ''' </summary>
    Private m_GreenAxis As NAxis
    Private m_BlueAxis As NAxis
    ''' <summary>
    ''' UpdateDateTimeScale returns at once while this is Nothing.
    ''' </summary>
    Private m_DateTimeScale As NDateTimeScaleConfigurator
    Friend m_ChartControl As NChartControl = Nothing
    Private dataBindingManager As Nevron.Chart.NDataBindingManager
    '/--------------------------------------------------------------- 
    Private fblnInitialize As Boolean = False
    ''' <summary>
    ''' Series for the Entrada column, plotted against Date_Time; created in Initialize and refilled
    ''' on every chart update.
    ''' </summary>
    Private NlineEntrada As Nevron.Chart.NLineSeries
    ''' <summary>
    ''' Series for the Saida column, filled the same way as NlineEntrada but drawn on the secondary
    ''' Y axis.
    ''' </summary>
    Private NlineSaida As Nevron.Chart.NLineSeries
    ''' <summary>
    ''' Set to the current time when cmdIniciar starts a trend run.
    ''' </summary>
    Private fInitDateTime As System.DateTime
    '/-----------------------------------------------------------------
    Public Function FunblnUpdateChartWMB101(ByVal pblnErrorLeitura As Boolean) As Boolean

        ' Any runtime error jumps to RotErro, which prints the message, closes the database and returns. The chart
        ' refresh and the pending form-show flags below are then skipped until the next call, and
        ' the function returns False. It returns True once the reading is stored.
        On Error GoTo RotErro
        Dim lstrSQLSelectTable As String = ""
        Dim dblRegisterTotal As Double = 0
        Dim lintValorLeitura As Integer
        Dim lintIndexTotal As Integer = 0

        '/-----------------------------------------------------------------
        '/Abre a base de dados do TREND
        '/-----------------------------------------------------------------
        Dim ldbEvent As DAO.Database
        ' The database is opened on the path chosen for the trend file, so this call fails into
        ' RotErro when no file has been selected.
        ldbEvent = DAODBEngine_definst.OpenDatabase(gstructDadosTrend.strPathFileHistoricoTrend)
        '/-----------------------------------------------------------------    
        '/Selects the table where all temperatures are stored.
        '/-----------------------------------------------------------------  
        lstrSQLSelectTable = "SELECT * " & _
                            " FROM WMB101_grafico" & _
                            " ORDER BY IndexTotal ASC;"

        Dim rs As DAO.Recordset
        ' A dynaset recordset is needed because AddNew and Update below write through it. The
        ' ascending order puts the highest IndexTotal on the last row.
        rs = ldbEvent.OpenRecordset(lstrSQLSelectTable, DAO.RecordsetTypeEnum.dbOpenDynaset)


        '/-----------------------------------------------------------------
        'Verifica se existe registro na tabela e pega o último índice.
        '/-----------------------------------------------------------------
        If Not rs.EOF Then
            ' Because of the ORDER BY, MoveLast lands on the highest IndexTotal. The new row takes
            ' that value plus one, so a table ending at 41 gets 42.
            rs.MoveLast()
            lintIndexTotal = rs.Fields("IndexTotal").Value
            lintIndexTotal = lintIndexTotal + 1
        Else
            ' On an empty table the numbering starts at 1.
            lintIndexTotal = 1
        End If


        rs.AddNew()
        ' Sequencia, Varredura and Tipo_Grafico are always 1, and Index mirrors IndexTotal.
        rs.Fields("Sequencia").Value = 1
        rs.Fields("Index").Value = lintIndexTotal
        rs.Fields("Varredura").Value = 1
        rs.Fields("Tipo_Grafico").Value = 1
        rs.Fields("IndexTotal").Value = lintIndexTotal
        ' After a failed reading, zeros are stored instead of querying the Modbus table, so the
        ' time axis still gets a point.
        If pblnErrorLeitura Then
            rs.Fields("Entrada").Value = 0
            rs.Fields("Saida").Value = 0
        Else
            '/ Pesquisa Entrada
            lstrSQLSelectTable = "SELECT * " & _
                                                        " FROM [WMB101_Modbus]" & _
                                                        " WHERE [WMB101_Modbus].Mnemonico = 'EAI'" & _
                                                        " ;"
            ' The EAI row of WMB101_Modbus in Trab.mdb supplies the input value. The result lands
            ' in an Integer before it is stored.
            lintValorLeitura = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQLSelectTable, "Mnemonico")
            rs.Fields("Entrada").Value = lintValorLeitura
            '/ Pesquisa Saida
            lstrSQLSelectTable = "SELECT * " & _
                                                        " FROM [WMB101_Modbus]" & _
                                                        " WHERE [WMB101_Modbus].Mnemonico = 'OUT'" & _
                                                        " ;"
            ' The OUT row supplies the output value in the same way.
            lintValorLeitura = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrSQLSelectTable, "Mnemonico")
            rs.Fields("Saida").Value = lintValorLeitura

        End If

        ' Date_Time is the X value that SubUpdateWMB101Chart plots both series against.
        rs.Fields("Date_Time").Value = Date.Now()
        '/Gets the ID and the Name of the equipment
        Dim NID As Integer = 0
        Dim NomeEqui As String = ""
        ' Only the ID is stored, as Tipo_Equip; the name is not used here.
        Sub_GetIDandNomeEqui(NID, NomeEqui)
        rs.Fields("Tipo_Equip").Value = NID

        ' The row is committed before both objects are closed, so the reload below sees it.
        rs.Update(1)
        rs.Close()
        ldbEvent.Close()

        '/------------------------------------------------------------
        '/Chama a rotina que atualiza o grafico.
        '/------------------------------------------------------------
        SubUpdateWMB101Chart()
        '/------------------------------------------------------------
        If gblnShowFormGrafico = True Then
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
        FunblnUpdateChartWMB101 = True
        Exit Function
RotErro:
        ' Errors are only printed to the debug output. Resume leaves the error state before the
        ' cleanup runs.
        Debug.Print(Err.Description)
        Resume RotFechar
RotFechar:
        ' Either object may be Nothing or already closed here, so errors during cleanup are
        ' ignored.
        On Error Resume Next
        rs.Close()
        ldbEvent.Close()
        Exit Function
    End Function
    Public Function FunBln_GetDataFromModbusTable_WMB101() As Boolean

    End Function
    Private Sub frmWMB101Chart_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '/------------------------------------------------------------
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuGrafico, Nothing, True, False, frmMain._tbToolBar_Grafico, Nothing, True, False)
        ' Clearing the path makes cmdIniciar refuse to start until a trend file is chosen again.
        gstructDadosTrend.strPathFileHistoricoTrend = String.Empty
        ' The history form works on the same trend path, so it is closed along with this one.
        If MGE_CheckIsFormOpened("frmHistorico") Then frmHistorico.Close()
        Exit Sub

    End Sub
    ''' <summary>
    ''' Sets a paging view on the X axis from the rows of pDT_Inicial and adds a scroll tool once.
    ''' With no table, as when the checkbox and numeric handlers call it, the first row read raises
    ''' NullReferenceException. That is caught below, and the axis is left as it was.
    ''' </summary>
    Private Sub UpdateAxis(Optional ByRef pDT_Inicial As DataTable = Nothing)
        Dim ldteValor As Date


        If m_Chart Is Nothing Then
            Return
        End If
        Try

            ' This reads row 1, so a table with fewer than two rows raises
            ' IndexOutOfRangeException and the view is not changed.
            ldteValor = pDT_Inicial.Rows(1).Item("Date_Time")
            '/--------------------------------------------------------------------
            '/Pega a diferença de tempo entre o primeiro registro e o último.
            '/--------------------------------------------------------------------
            Dim DeltaTime As TimeSpan = CDate(pDT_Inicial.Rows(pDT_Inicial.Rows.Count - 1).Item("Date_Time")) - CDate(pDT_Inicial.Rows(0).Item("Date_Time"))
            Dim DeltaMin As Double = DeltaTime.TotalMinutes

            Dim viewBottomAxis As NDateTimeAxisPagingView
            ' A span under one minute with fewer than 60 rows uses a page measured in seconds;
            ' otherwise the page is in minutes. With the default page size of 2, that is a
            ' 2-second or a 2-minute page.
            If ((DeltaMin < 1) And (pDT_Inicial.Rows.Count < 60)) Then
                ' The view is centred on the middle row. With 10 rows, (10-1)/2 = 4.5, and CInt
                ' rounds to even, giving row 4.
                viewBottomAxis = New NDateTimeAxisPagingView(CDate(pDT_Inicial.Rows(CInt((pDT_Inicial.Rows.Count - 1) / 2))("Date_Time")), _
                New Nevron.NDateTimeSpan(Convert.ToInt32(Fix(BottomAxisPageSizeNumericUpDown.Value)), Nevron.NDateTimeUnit.Second))
            Else
                viewBottomAxis = New NDateTimeAxisPagingView(CDate(pDT_Inicial.Rows(CInt((pDT_Inicial.Rows.Count - 1) / 2))("Date_Time")), _
                    New Nevron.NDateTimeSpan(Convert.ToInt32(Fix(BottomAxisPageSizeNumericUpDown.Value)), Nevron.NDateTimeUnit.Minute))
            End If

            viewBottomAxis.Enabled = True
            viewBottomAxis.AutoSmallChange = AutoSmallChangeCheckBox.Checked
            ' SmallChange is always in seconds, whatever unit the page uses. The axis applies it
            ' only when AutoSmallChange is off.
            viewBottomAxis.SmallChange = New Nevron.NDateTimeSpan(Convert.ToInt64(Fix(SmallChangeNumericUpDown.Value)), Nevron.NDateTimeUnit.Second)
            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = viewBottomAxis

            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = ShowScrollbarCheckBox.Checked
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True

            ' add a scroll bar tool to the chart
            Dim lblnScrollTool As Boolean = False
            ' The tool list is scanned so that repeated updates do not stack extra NAxisScrollTool
            ' instances.
            For Each ltool As Object In chartControl.Controller.Tools
                If TypeOf ltool Is NAxisScrollTool Then lblnScrollTool = True
            Next
            If Not lblnScrollTool Then chartControl.Controller.Tools.Add(New NAxisScrollTool())

            chartControl.Refresh()
        Catch ex As IndexOutOfRangeException
            Debug.Print(ex.Message)
        Catch ex As NullReferenceException
            Debug.Print(ex.Message)
        End Try
    End Sub
    Private Sub frmWMB101Chart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub


    ''' <summary>
    ''' InitializeComponent must run first because Initialize uses chartControl and the other
    ''' designer controls. frmMain is shown before this form attaches to it as MDI child.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()


        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()
        Initialize()
    End Sub
    ''' <summary>
    ''' The statements run in a set order. m_Chart must be taken from the control before
    ''' CreateLineSeries adds series to it, and the axes must be fetched before their configurators
    ''' and anchors are set.
    ''' </summary>
    Public Sub Initialize()
        chartControl.Settings.RenderDevice = RenderDevice.GDI

        ' Horizontal gradient from white to a pale blue-grey behind the whole control.
        chartControl.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

        Dim header As NLabel = chartControl.Labels.AddHeader("Trend")
        header.TextStyle.TextFormat = TextFormat.XML
        header.TextStyle.FontStyle = New NFontStyle("Palatino Linotype", 18.0F, FontStyle.Italic)
        header.TextStyle.FillStyle = New NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
        header.TextStyle.StringFormatStyle.HorzAlign = HorzAlign.Center
        header.TextStyle.ShadowStyle.Type = ShadowType.Solid
        header.TextStyle.ShadowStyle.Color = Color.White
        header.ContentAlignment = ContentAlignment.BottomRight
        ' The header is placed at 2% of the parent's width and height and aligned to its
        ' bottom-right corner.
        header.Location = New NPointL(New NLength(2.0F, NRelativeUnit.ParentPercentage), New NLength(2.0F, NRelativeUnit.ParentPercentage))


        m_Chart = chartControl.Charts(0)

        m_Chart.BoundsMode = BoundsMode.Stretch
        ' The plot starts 15% down so that it sits below the header.
        m_Chart.Location = New NPointL(New NLength(5.0F, NRelativeUnit.ParentPercentage), New NLength(15.0F, NRelativeUnit.ParentPercentage))

        m_RedAxis = m_Chart.Axis(StandardAxis.PrimaryY)
        m_GreenAxis = m_Chart.Axis(StandardAxis.SecondaryY)
        m_GreenAxis.Visible = True

        Dim lineEntrada As NLineSeries = CreateLineSeries(Color.Red, Color.DarkRed)
        Me.NlineEntrada = lineEntrada
        ' The series start hidden from the Y axes; SubUpdateWMB101Chart assigns them to their axes
        ' on each refresh.
        Me.NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, False)
        Me.NlineEntrada.Name = "Entrada"

        Dim lineSaida As NLineSeries = CreateLineSeries(Color.Green, Color.DarkGreen)
        Me.NlineSaida = lineSaida
        Me.NlineSaida.DisplayOnAxis(StandardAxis.PrimaryY, False)
        Me.NlineSaida.DisplayOnAxis(StandardAxis.SecondaryY, False)
        Me.NlineSaida.Name = "Saida"

        Dim RedAxisScaleConfigurator As NLinearScaleConfigurator = New NLinearScaleConfigurator()
        m_RedAxis.ScaleConfigurator = RedAxisScaleConfigurator
        RedAxisScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        RedAxisScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Red
        RedAxisScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Red
        RedAxisScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Red
        RedAxisScaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Floor}
        RedAxisScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)

        Dim GreenAxisScaleConfigurator As NLinearScaleConfigurator = New NLinearScaleConfigurator()
        m_GreenAxis.ScaleConfigurator = GreenAxisScaleConfigurator
        GreenAxisScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        GreenAxisScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Green
        GreenAxisScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Green
        GreenAxisScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Green
        GreenAxisScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)

        ' update the axes anchors
        UpdateAxisAnchors()
        '/-------------------------------------------
        Dim bottomAxis As NAxis = m_Chart.Axis(StandardAxis.PrimaryX)
        ' add event handlers
        AddHandler bottomAxis.ScrollBar.ValueChanged, AddressOf Me.ScrollBar_ValueChanged
        '/-------------------------------------------
        Try
            ' Any exception from setting the picker is ignored.
            StartDateTimePicker.Value = Now()
        Catch ex As Exception
        End Try
        ' Default page of 2 units on the X axis (seconds or minutes, as chosen in UpdateAxis),
        ' with the scroll bar shown and automatic small change on.
        BottomAxisPageSizeNumericUpDown.Value = 2
        ShowScrollbarCheckBox.Checked = True
        AutoSmallChangeCheckBox.Checked = True

    End Sub
    Private Sub ScrollBar_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' The table is fully reloaded on every scroll. That resets the paging view through
        ' UpdateAxis, reapplies the Y axis styles and reapplies the marker and label toggles for
        ' Entrada.
        Me.SubUpdateWMB101Chart()
        AjusteScalaEixos()
        MostrarMarcador_Valor(Me.NlineEntrada, chkMarcador.Checked, chkValor.Checked)
        ' The scroll bar value of a date-time axis is an OLE Automation date, so FromOADate turns
        ' it back into the picker's DateTime.
        StartDateTimePicker.Value = DateTime.FromOADate(m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Value)
    End Sub
    Private Sub ScrollbarValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        StartDateTimePicker.Value = DateTime.FromOADate(m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Value)
    End Sub

    Private Sub ShowScrollbarCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        UpdateAxis()
    End Sub

    Private Sub AutoSmallChangeCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        UpdateAxis()
        ' A manual small change only matters when automatic small change is off, so the input is
        ' enabled only then.
        SmallChangeNumericUpDown.Enabled = Not AutoSmallChangeCheckBox.Checked
    End Sub

    Private Sub SmallChangeNumericUpDown_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        UpdateAxis()
    End Sub

    Private Sub BottomAxisPageSizeNumericUpDown_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        UpdateAxis()
    End Sub

    Private Sub StartDateTimePicker_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        UpdateAxis()
    End Sub

    ''' <summary>
    ''' Rebuilds both series from the trend file each time. Entrada goes to the primary Y axis,
    ''' Saida to the secondary only, and X carries Date_Time for both.
    ''' </summary>
    Public Sub SubUpdateWMB101Chart()
        '/---------------------------------------------
        'Determina a origem dos dados.
        '/---------------------------------------------
        Dim lconDados As New System.Data.OleDb.OleDbConnection
        Dim lcmdDados As New System.Data.OleDb.OleDbCommand
        Dim ldatadapterDados As New System.Data.OleDb.OleDbDataAdapter
        ' The Jet OLE DB provider opens the same file that FunblnUpdateChartWMB101 writes through
        ' DAO.
        lconDados.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend
        lcmdDados.Connection = lconDados
        lcmdDados.CommandText = "Select * From WMB101_Grafico ORDER BY IndexTotal ASC ;"
        '/---------------------------------------------
        'Preenche a tabela
        '/---------------------------------------------
        ldatadapterDados.SelectCommand = lcmdDados

        Dim ldtDados As DataTable = New DataTable
        ' Fill opens and closes the connection itself, so no explicit Open is needed.
        ldatadapterDados.Fill(ldtDados)

        ' Values are cleared before each fill, so the series mirrors the table instead of growing
        ' with every refresh.
        Me.NlineEntrada.Values.Clear()
        Me.NlineEntrada.Values.FillFromDataTable(ldtDados, "Entrada")

        ' The X values live on the scatter base type, hence the cast. Both series take the same
        ' Date_Time column, so the nth Entrada and nth Saida points share a time.
        CType(Me.NlineEntrada, Nevron.Chart.NXYScatterSeries).XValues.Clear()
        CType(Me.NlineEntrada, Nevron.Chart.NXYScatterSeries).XValues.FillFromDataTable(ldtDados, "Date_Time")

        Me.NlineSaida.Values.Clear()
        Me.NlineSaida.Values.FillFromDataTable(ldtDados, "Saida")
        CType(Me.NlineSaida, Nevron.Chart.NXYScatterSeries).XValues.Clear()
        CType(Me.NlineSaida, Nevron.Chart.NXYScatterSeries).XValues.FillFromDataTable(ldtDados, "Date_Time")

        AjusteScalaEixos()

        '/------------------------------------------------------
        'Configura a escala do eixo X para exibir a data/hora de forma apropriada.
        '/------------------------------------------------------
        Dim configDateTimeHouseScale As NDateTimeScaleConfigurator = New NDateTimeScaleConfigurator()
        ' Unit-sensitive formatting is turned off, so every label uses the fixed day/month/year
        ' hour:minute:second pattern below, rotated 270 degrees to stand vertical.
        configDateTimeHouseScale.EnableUnitSensitiveFormatting = False

        configDateTimeHouseScale.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")
        configDateTimeHouseScale.LabelStyle.Angle = New NScaleLabelAngle(Nevron.Chart.ScaleLabelAngleMode.View, 270.0F)
        ' A new configurator replaces the X axis scale on every refresh.
        Me.m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX).ScaleConfigurator = configDateTimeHouseScale
        '/------------------------------------------------------

        MostrarMarcador_Valor(Me.NlineEntrada, chkMarcador.Checked, chkValor.Checked)
        Me.NlineEntrada.DisplayOnAxis(StandardAxis.PrimaryY, True)

        MostrarMarcador_Valor(Me.NlineSaida, chkMarcador.Checked, chkValor.Checked)
        ' Saida is taken off the primary axis and put on the secondary one, so the two readings
        ' keep separate Y ranges.
        Me.NlineSaida.DisplayOnAxis(StandardAxis.PrimaryY, False)
        Me.NlineSaida.DisplayOnAxis(StandardAxis.SecondaryY, True)

        ' The freshly loaded table is passed so that the paging view can be centred on its middle
        ' row.
        UpdateAxis(ldtDados)
        '/------------------------------------------------------
        ' update the chart control
        chartControl.Refresh()
        '/------------------------------------------------------
        lconDados.Dispose()
        lcmdDados.Dispose()
        ldatadapterDados.Dispose()
        ldtDados.Dispose()
        '/------------------------------------------------------
    End Sub
    ''' <summary>
    ''' Replaces both Y axis configurators with fresh ones in red and green. Labels use the "#0.##"
    ''' format, so 3.456 shows as 3.46 and 0.5 as 0.5.
    ''' </summary>
    Private Sub AjusteScalaEixos()
        Dim RedAxisScaleConfigurator As NLinearScaleConfigurator = New NLinearScaleConfigurator()
        m_RedAxis.ScaleConfigurator = RedAxisScaleConfigurator
        RedAxisScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        RedAxisScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Red
        RedAxisScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Red
        RedAxisScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Red
        RedAxisScaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Floor}
        RedAxisScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        RedAxisScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        Dim GreenAxisScaleConfigurator As NLinearScaleConfigurator = New NLinearScaleConfigurator()
        m_GreenAxis.ScaleConfigurator = GreenAxisScaleConfigurator
        GreenAxisScaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        GreenAxisScaleConfigurator.RulerStyle.BorderStyle.Color = Color.Green
        GreenAxisScaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Green
        GreenAxisScaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Green
        GreenAxisScaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        GreenAxisScaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

    End Sub
    ''' <summary>
    ''' Builds the list of automatic date-time units from the Second, Minute, Hour and Day
    ''' checkboxes, in that order, and applies it to m_DateTimeScale.
    ''' </summary>
    Private Sub UpdateDateTimeScale()
        If m_DateTimeScale Is Nothing Then
            Return
        End If

        Dim unitsList As ArrayList = New ArrayList()

        If SecondCheckBox.Checked Then
            unitsList.Add(NDateTimeUnit.Second)
        End If

        If MinuteCheckBox.Checked Then
            unitsList.Add(NDateTimeUnit.Minute)
        End If

        If HourCheckBox.Checked Then
            unitsList.Add(NDateTimeUnit.Hour)
        End If

        If DayCheckBox.Checked Then
            unitsList.Add(NDateTimeUnit.Day)
        End If

        ' The array is sized to the number of checked boxes. With none checked, the upper bound is
        ' -1, which yields an empty array.
        Dim units As NDateTimeUnit() = New NDateTimeUnit(unitsList.Count - 1) {}

        For i As Integer = 0 To units.Length - 1
            Try
                units(i) = CType(unitsList(i), NDateTimeUnit)
            Catch ex As Exception
            End Try
        Next i

        m_DateTimeScale.EnableUnitSensitiveFormatting = True
        m_DateTimeScale.AutoDateTimeUnits = units
        m_Chart.Refresh()
    End Sub

    ''' <summary>
    ''' Adds a line series to m_Chart, so m_Chart must already be set. UseXValues makes points
    ''' follow the X values filled from Date_Time instead of their index.
    ''' </summary>
    Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As NLineSeries
        Dim line As NLineSeries = CType(m_Chart.Series.Add(SeriesType.Line), Nevron.Chart.NLineSeries)
        CType(line, Nevron.Chart.NXYScatterSeries).UseXValues = True
        line.BorderStyle.Color = darkColor
        ' Labels show the value followed by the label text, with no backplane and a zero-width
        ' arrow.
        line.DataLabelStyle.Format = "<value> <label>"
        line.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
        line.DataLabelStyle.ArrowStrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
        line.DataLabelStyle.ArrowLength = New NLength(2.5F, NRelativeUnit.ParentPercentage)
        line.DataLabelStyle.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 8.0F)
        line.DataLabelStyle.Visible = True
        line.InflateMargins = True
        line.MarkerStyle.Visible = True
        line.MarkerStyle.BorderStyle.Color = darkColor
        line.MarkerStyle.FillStyle = New NColorFillStyle(darkColor)
        line.MarkerStyle.PointShape = PointShape.Cylinder
        ' Cylinder markers in the dark colour, sized at 2% of the parent.
        line.MarkerStyle.Width = New NLength(2.0F, NRelativeUnit.ParentPercentage)
        line.MarkerStyle.Height = New NLength(2.0F, NRelativeUnit.ParentPercentage)

        Return line
    End Function
    ''' <summary>
    ''' Shows or hides the markers and data labels of one series from the two checkbox states; it
    ''' returns no value.
    ''' </summary>
    Private Function MostrarMarcador_Valor(ByVal line As NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)
        line.MarkerStyle.Visible = pblnMarcador
        line.DataLabelStyle.Visible = pblnValor
    End Function

    Private Sub UpdateAxisAnchors()
        ' Both axes are docked to the FrontLeft zone whatever the zone combos hold, so the combo
        ' handlers only reapply this layout.
        m_RedAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)
        m_GreenAxis.Anchor = New NDockAxisAnchor(AxisDockZone.FrontLeft, True)

        chartControl.Refresh()
    End Sub

    Private Sub RedAxisZoneCombo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        UpdateAxisAnchors()
    End Sub

    Private Sub GreenAxisZoneCombo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        UpdateAxisAnchors()
    End Sub

    Private Sub BlueAxisZoneCombo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        UpdateAxisAnchors()
    End Sub

    Private Sub label2_Click(ByVal sender As Object, ByVal e As EventArgs)


    End Sub
    Private Sub cmdIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click
        ' Bit 1 of gintOnLineStatus must be set before a trend run can start; otherwise a message
        ' from the string table for the current language is shown.
        If (gintOnLineStatus And 1) = 0 Then
            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        '/--------------------------------------------------------------------------
        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
            ' Chr(10) and Chr(13) break the message onto two lines.
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & Chr(10) & Chr(13) & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & Chr(10) & Chr(13) & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' During a run only Parar is enabled. Start and history stay disabled until Parar
        ' re-enables them.
        cmdIniciar.Enabled = False
        cmdHistorico.Enabled = False
        cmdParar.Enabled = True
        ' Bit 4 marks a running trend; the other bits are left as they were.
        gintOnLineStatus = gintOnLineStatus Or 4
        fblnInitialize = True
        fInitDateTime = Date.Now()

    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParar.Click
        cmdIniciar.Enabled = True
        cmdHistorico.Enabled = True
        cmdParar.Enabled = False
        ' Clears only bit 4, so a status of 5 becomes 1.
        gintOnLineStatus = gintOnLineStatus And (Not 4)
    End Sub
    Private Sub chartControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chartControl.Click
        Exit Sub
    End Sub

    Private Sub cmdHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click
        '/ Gets the ID and the Name of the equipment
        Dim NID As Integer = 0
        Dim NomeEqui As String = ""
        ' The ID and name are fetched, but only the history form is opened here.
        Sub_GetIDandNomeEqui(NID, NomeEqui)
        frmHistorico.Show()
    End Sub

    Private Sub MinuteCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        UpdateDateTimeScale()
    End Sub

    Private Sub SecondCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        UpdateDateTimeScale()
    End Sub

    Private Sub DayCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        UpdateDateTimeScale()
    End Sub

    Private Sub HourCheckBox_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        UpdateDateTimeScale()
    End Sub
End Class
