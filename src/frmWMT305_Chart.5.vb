' Loads one recorded sequence of trend rows from an Access file into the form's Nevron chart, and
' handles the buttons that start and stop the live trend. SubHistoricoWMT305Chart reads the
' equipment's "_Grafico" table for the selected sequence. It plots six value columns against
' Date_Time, each on its own coloured Y axis styled by AjusteScalaEixos, and builds X-axis paging
' from the time span of the data. It then copies the first and last timestamps into the form's
' date and time controls. The flag fblnControlChart is held True while the chart is rebuilt, and
' bits of gintOnLineStatus plus the fbln...WMT305 flags carry start and stop requests into
' FunblnUpdateChartWMT305.
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports Nevron.Dom
Imports Nevron.System
Imports Nevron
Imports System.Data.OleDb
Imports System.Drawing
Imports System.ComponentModel
Imports VB = Microsoft.VisualBasic
Imports msxml2
Imports MathNet.Numerics
Imports GarraVel.funcoesVB
Imports GarraVel.frmTeclado
Imports System.Globalization.CultureInfo


Partial Public Class frmWMT305_Chart
    Inherits System.Windows.Forms.Form

#Region "Historico"

    Public Sub SubHistoricoWMT305Chart()
        Dim varMySQLcn As OleDb.OleDbConnection
        Dim varMySQLcm As OleDb.OleDbCommand
        Dim varAdapter As OleDb.OleDbDataAdapter

        Dim intID As Integer
        Dim strNomeEquipamento As String

        Try

            ' Raised for the duration of the rebuild; it is cleared after the refresh and in both
            ' Catch blocks.
            fblnControlChart = True

            varMySQLcn = New OleDb.OleDbConnection
            varMySQLcm = New OleDb.OleDbCommand
            varAdapter = New OleDb.OleDbDataAdapter

            intID = 0
            strNomeEquipamento = ""
            ' Fills intID and strNomeEquipamento by reference; the name chooses which table is
            ' read below.
            Sub_GetIDandNomeEqui(intID, strNomeEquipamento)

            ' The Jet 4.0 provider opens the Access database whose path is kept in
            ' gstructDadosTrend.
            varMySQLcn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstructDadosTrend.strPathFileHistoricoTrend

            varMySQLcm.Connection = varMySQLcn
            ' The equipment name is joined into the table name inside brackets, while the sequence
            ' number goes through the positional "?" placeholder.
            varMySQLcm.CommandText = "Select * FROM [" & strNomeEquipamento & "_Grafico]  Where Sequencia = ? ORDER BY IndexTotal ASC  ;"
            ' OleDb binds parameters by position, not by name, so this single value fills the
            ' single "?" and its name is not used for matching.
            varMySQLcm.Parameters.AddWithValue("@Sequencia", gstructDadosTrend.sintHistoricoSequencia)

            varAdapter.SelectCommand = varMySQLcm

            Dim Dt As New DataTable()

            varAdapter.Fill(Dt)

            ' For each of the six series, Clear runs before FillFromDataTable so that reloading
            ' replaces the points instead of appending to them; Y comes from the named column and
            ' X from Date_Time.
            Me.NlineDefasagem.Values.Clear()
            Me.NlineDefasagem.Values.FillFromDataTable(Dt, "DEFA")
            Me.NlineDefasagem.XValues.Clear()
            Me.NlineDefasagem.XValues.FillFromDataTable(Dt, "Date_Time")

            Me.NlineAtenuacao.Values.Clear()
            Me.NlineAtenuacao.Values.FillFromDataTable(Dt, "ATEN")
            Me.NlineAtenuacao.XValues.Clear()
            Me.NlineAtenuacao.XValues.FillFromDataTable(Dt, "Date_Time")

            Me.NlineBRIX.Values.Clear()
            Me.NlineBRIX.Values.FillFromDataTable(Dt, "BRIX")
            Me.NlineBRIX.XValues.Clear()
            Me.NlineBRIX.XValues.FillFromDataTable(Dt, "Date_Time")

            Me.NlineTempAmostra.Values.Clear()
            Me.NlineTempAmostra.Values.FillFromDataTable(Dt, "TAMO")
            Me.NlineTempAmostra.XValues.Clear()
            Me.NlineTempAmostra.XValues.FillFromDataTable(Dt, "Date_Time")

            Me.NlineTempInterna.Values.Clear()
            Me.NlineTempInterna.Values.FillFromDataTable(Dt, "TINT")
            Me.NlineTempInterna.XValues.Clear()
            Me.NlineTempInterna.XValues.FillFromDataTable(Dt, "Date_Time")

            Me.NlineSaidaAnalog.Values.Clear()
            Me.NlineSaidaAnalog.Values.FillFromDataTable(Dt, "VOUT")
            Me.NlineSaidaAnalog.XValues.Clear()
            Me.NlineSaidaAnalog.XValues.FillFromDataTable(Dt, "Date_Time")
            ' Gives each coloured axis a fresh linear scale before the series below are attached
            ' to those axes.
            AjusteScalaEixos()

            ' Unit-sensitive formatting is off, so every X label uses the one fixed day/month/year
            ' and time pattern, drawn at 45 degrees in bold 8-point Arial.
            Dim configurator As New NDateTimeScaleConfigurator
            configurator.EnableUnitSensitiveFormatting = False
            configurator.LabelValueFormatter = New NDateTimeValueFormatter("dd/MM/yy HH:mm:ss")

            configurator.LabelStyle.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 45)
            configurator.LabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8, FontStyle.Bold)

            m_Chart.Axis(StandardAxis.PrimaryX).ScaleConfigurator = configurator

            'Primary Y
            MostrarMarcador_Valor(NlineBRIX, False, False)
            NlineBRIX.DisplayOnAxis(StandardAxis.PrimaryY, True)
            ' Keeps BRIX off the secondary Y axis so it appears only on the primary and red axes.
            NlineBRIX.DisplayOnAxis(StandardAxis.SecondaryY, False)
            NlineBRIX.DisplayOnAxis(Me.m_RedAxis.AxisId, True)


            With NlineBRIX
                ' Setting Name gives the series its label text in the chart.
                .Name = "BRIX"
            End With

            MostrarMarcador_Valor(NlineDefasagem, False, False)
            NlineDefasagem.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineDefasagem.DisplayOnAxis(Me.m_GreenAxis.AxisId, True)

            With NlineDefasagem
                .Name = "Defasagem"
            End With

            MostrarMarcador_Valor(NlineAtenuacao, False, False)
            NlineAtenuacao.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineAtenuacao.DisplayOnAxis(Me.m_OrangeAxis.AxisId, True)

            With NlineAtenuacao
                .Name = "Atenuação"
            End With

            MostrarMarcador_Valor(NlineTempAmostra, False, False)
            NlineTempAmostra.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTempAmostra.DisplayOnAxis(Me.m_BlueAxis.AxisId, True)

            With NlineTempAmostra
                .Name = "Temp Amostra"
            End With

            MostrarMarcador_Valor(NlineTempInterna, False, False)
            NlineTempInterna.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineTempInterna.DisplayOnAxis(Me.m_VioletAxis.AxisId, True)

            With NlineTempInterna
                .Name = "Temp Interna"
            End With

            MostrarMarcador_Valor(NlineSaidaAnalog, False, False)
            NlineSaidaAnalog.DisplayOnAxis(StandardAxis.PrimaryY, False)
            NlineSaidaAnalog.DisplayOnAxis(Me.m_TurquoiseAxis.AxisId, True)

            With NlineSaidaAnalog
                .Name = "S Analog"
            End With

            If m_Chart Is Nothing Then
                Exit Sub
            End If

            ' The first and last rows in IndexTotal order supply the start and end times. With no
            ' rows, Rows(-1) throws IndexOutOfRangeException, which the first Catch only prints to
            ' debug output.
            Dim dtUltimoRegistro As DateTime = Dt.Rows(Dt.Rows.Count - 1)("Date_Time")
            Dim dtPrimeiroRegistro As DateTime = Dt.Rows(0)("Date_Time")
            Dim dtDifferenceDateTime As TimeSpan = dtUltimoRegistro - dtPrimeiroRegistro

            Dim axisPagingView As NDateTimeAxisPagingView
            Dim VisibleRange As TimeSpan
            'Valores de intervalos visiveis no eixo X se a diferença de tempo for:
            'fix = fechando no 20 intervalo seguindo até o tempo marcado em variável....
            Dim Interval_Marker As Integer = 20

            ' Days is tested first, so the Hours and Minutes branches see only spans shorter than
            ' a day, where those components equal the whole span. For 3 days 5 h the page is 3
            ' days and the small step is Fix(3*24/20) = 3 hours, so the 5-hour remainder falls
            ' outside the first page.
            If dtDifferenceDateTime.Days > 0 Then 'Se a diferença é de dias
                VisibleRange = New TimeSpan(0, dtDifferenceDateTime.Days, 0)
                axisPagingView = New NDateTimeAxisPagingView(dtPrimeiroRegistro, New NDateTimeSpan(Fix(dtDifferenceDateTime.Days), NDateTimeUnit.Day))
                axisPagingView.SmallChange = New NDateTimeSpan(Fix(dtDifferenceDateTime.Days * 24 / Interval_Marker), NDateTimeUnit.Hour)
                axisPagingView.Enabled = True
                axisPagingView.AutoSmallChange = True

            ElseIf dtDifferenceDateTime.Hours > 0 Then 'Se a diferença é de horas
                VisibleRange = New TimeSpan(0, dtDifferenceDateTime.Hours, 0)
                ' For 5 h 20 min the page is 5 hours and the small step is Fix(5*60/20) = 15
                ' minutes.
                axisPagingView = New NDateTimeAxisPagingView(dtPrimeiroRegistro, New NDateTimeSpan(Fix(dtDifferenceDateTime.Hours), NDateTimeUnit.Hour))
                axisPagingView.SmallChange = New NDateTimeSpan(Fix(dtDifferenceDateTime.Hours * 60 / Interval_Marker), NDateTimeUnit.Minute)
                axisPagingView.Enabled = True
                axisPagingView.AutoSmallChange = True

            ElseIf dtDifferenceDateTime.Minutes > 0 Then 'Se a diferença é de minutos
                VisibleRange = New TimeSpan(0, dtDifferenceDateTime.Minutes, 0)
                ' For 7 min 30 s the page is 7 minutes and the small step is Fix(7*60/20) = 21
                ' seconds.
                axisPagingView = New NDateTimeAxisPagingView(dtPrimeiroRegistro, New NDateTimeSpan(Fix(dtDifferenceDateTime.Minutes), NDateTimeUnit.Minute))
                axisPagingView.SmallChange = New NDateTimeSpan(Fix(dtDifferenceDateTime.Minutes * 60 / Interval_Marker), NDateTimeUnit.Second)
                axisPagingView.Enabled = True
                axisPagingView.AutoSmallChange = True
            Else
                ' A span under one minute gets a page of its whole seconds, and paging is left
                ' disabled.
                axisPagingView = New NDateTimeAxisPagingView(dtPrimeiroRegistro, New NDateTimeSpan(Fix(dtDifferenceDateTime.Seconds), NDateTimeUnit.Second))
                axisPagingView.Enabled = False
            End If

            m_Chart.Axis(StandardAxis.PrimaryX).PagingView = axisPagingView
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.Visible = True
            m_Chart.Axis(StandardAxis.PrimaryX).ScrollBar.ResetButton.Visible = True
            ' The scroll tool is added only when none is present, so repeated history loads do not
            ' stack duplicate tools on the controller.
            If Not chartControl.Controller.Tools.OfType(Of NAxisScrollTool)().Any() Then chartControl.Controller.Tools.Add(New NAxisScrollTool())

            lblTimeInicial.Text = dtPrimeiroRegistro.ToString("HH:mm:ss")
            dtpTimeInicial.Value = dtPrimeiroRegistro

            dtpDataInicial.Value = dtPrimeiroRegistro

            Dim dtPrimeiroRegistro_VisibleRange As DateTime
            ' Because dtDifferenceDateTime is last minus first, this works out to the first
            ' record's time again; for 10:00:00 to 12:30:15 it yields 10:00:00.
            dtPrimeiroRegistro_VisibleRange = dtUltimoRegistro - dtDifferenceDateTime


            'Setando o tempo final (hora)
            lblTimeFinal.Text = dtUltimoRegistro.ToString("HH:mm:ss")
            dtpTimeFinal.Value = dtUltimoRegistro
            dtpDataFinal.Value = dtUltimoRegistro
            ' Whole days count as hours. A span of 1 day 2:03:04 shows as 26:03:04.
            MaskedTextBox1.Text = Format(Fix((dtUltimoRegistro - dtPrimeiroRegistro_VisibleRange).TotalHours), "00") & ":" & Format((dtUltimoRegistro - dtPrimeiroRegistro_VisibleRange).Minutes, "00") & ":" & Format((dtUltimoRegistro - dtPrimeiroRegistro_VisibleRange).Seconds, "00")


            ' Runs after all six series are loaded, named and assigned to axes.
            ShowSeriesChart()

            chartControl.Refresh()

            ' These disposals run only on the success path.
            varMySQLcn.Dispose()
            varMySQLcm.Dispose()
            varAdapter.Dispose()
            Dt.Dispose()
            ' Cleared before the two field checks below, so those checks run with the rebuild flag
            ' down.
            fblnControlChart = False

            Call Sub_CheckFieldDate_Time_Text()
            Call Sub_CheckFields_Ano_Mes_Dia_Hora_Min_Seg()

        Catch ex As IndexOutOfRangeException
            ' Index errors are printed only to debug output, with no message box, so an empty
            ' sequence fails quietly.
            Debug.Print(ex.Message)
            fblnControlChart = False
        Catch ex As Exception
            Debug.Print(ex.Message)
            ' Any other failure is shown to the user before the flag is cleared.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            fblnControlChart = False
        End Try

    End Sub


    ''' <summary>
    ''' Builds one linear scale per extra Y axis. Each scale is assigned first and then styled
    ''' through the same reference, so the ruler, ticks and labels take the axis colour. Only the
    ''' red axis draws major grid lines, on the left and back walls.
    ''' </summary>
    Private Sub AjusteScalaEixos()

        Dim configurator As NLinearScaleConfigurator

        'Red axis
        configurator = New NLinearScaleConfigurator()
        m_RedAxis.ScaleConfigurator = configurator
        configurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        configurator.RulerStyle.BorderStyle.Color = Color.DarkRed
        configurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkRed
        configurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkRed
        configurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        configurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        ' "#0.##" shows at most two decimals and drops trailing zeros: 3 shows as "3" and 12.345
        ' as "12.35".
        configurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        'Green axis
        configurator = New NLinearScaleConfigurator()
        m_GreenAxis.ScaleConfigurator = configurator
        configurator.RulerStyle.FillStyle = New NColorFillStyle(Color.Green)
        configurator.RulerStyle.BorderStyle.Color = Color.Green
        configurator.InnerMajorTickStyle.LineStyle.Color = Color.Green
        configurator.OuterMajorTickStyle.LineStyle.Color = Color.Green
        configurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Green)
        configurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        'Blue axis
        configurator = New NLinearScaleConfigurator()
        m_BlueAxis.ScaleConfigurator = configurator
        configurator.RulerStyle.FillStyle = New NColorFillStyle(Color.Blue)
        configurator.RulerStyle.BorderStyle.Color = Color.Blue
        configurator.InnerMajorTickStyle.LineStyle.Color = Color.Blue
        configurator.OuterMajorTickStyle.LineStyle.Color = Color.Blue
        configurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Blue)
        configurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        'Vermelho Violeta
        configurator = New NLinearScaleConfigurator()
        m_VioletAxis.ScaleConfigurator = configurator
        configurator.RulerStyle.FillStyle = New NColorFillStyle(Color.Violet)
        configurator.RulerStyle.BorderStyle.Color = Color.Violet
        configurator.InnerMajorTickStyle.LineStyle.Color = Color.Violet
        configurator.OuterMajorTickStyle.LineStyle.Color = Color.Violet
        configurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Violet)
        configurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        'Laranja
        configurator = New NLinearScaleConfigurator()
        m_OrangeAxis.ScaleConfigurator = configurator
        configurator.RulerStyle.FillStyle = New NColorFillStyle(Color.Orange)
        configurator.RulerStyle.BorderStyle.Color = Color.Orange
        configurator.InnerMajorTickStyle.LineStyle.Color = Color.Orange
        configurator.OuterMajorTickStyle.LineStyle.Color = Color.Orange
        configurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Orange)
        configurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        'Turquesa
        configurator = New NLinearScaleConfigurator()
        m_TurquoiseAxis.ScaleConfigurator = configurator
        configurator.RulerStyle.FillStyle = New NColorFillStyle(Color.Turquoise)
        configurator.RulerStyle.BorderStyle.Color = Color.Turquoise
        configurator.InnerMajorTickStyle.LineStyle.Color = Color.Turquoise
        configurator.OuterMajorTickStyle.LineStyle.Color = Color.Turquoise
        configurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Turquoise)
        configurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

    End Sub

    ''' <summary>
    ''' Does nothing until m_DateTimeScale has been set; otherwise it lets the scale choose its own
    ''' unit, from seconds through days, and turns on unit-sensitive labels.
    ''' </summary>
    Private Sub UpdateDateTimeScale()

        If m_DateTimeScale Is Nothing Then
            Return
        End If

        ' The four units are copied from the ArrayList into a typed array because
        ' AutoDateTimeUnits takes an NDateTimeUnit array; a failed cast leaves that slot at its
        ' default value.
        Dim dateTimeUnitArray As New System.Collections.ArrayList(New NDateTimeUnit() {NDateTimeUnit.Second, NDateTimeUnit.Minute, NDateTimeUnit.Hour, NDateTimeUnit.Day})
        Dim units(dateTimeUnitArray.Count - 1) As NDateTimeUnit

        Dim i As Integer

        For i = 0 To units.Length - 1
            Try
                units(i) = CType(dateTimeUnitArray.Item(i), NDateTimeUnit)
            Catch ex As Exception

            End Try
        Next i

        m_DateTimeScale.EnableUnitSensitiveFormatting = True
        m_DateTimeScale.AutoDateTimeUnits = units


        m_Chart.Refresh()

    End Sub


    ''' <summary>
    ''' Adds a new line series to m_Chart and returns it styled in darkColor; lightColor is not
    ''' read. UseXValues makes points sit at their X values, such as the Date_Time values, rather
    ''' than at their index. Markers and value labels start visible, and MostrarMarcador_Valor
    ''' switches them off for the history view.
    ''' </summary>
    Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As NLineSeries

        Dim line As NLineSeries = DirectCast(m_Chart.Series.Add(SeriesType.Line), NLineSeries)
        line.UseXValues = True
        line.BorderStyle.Color = darkColor
        line.DataLabelStyle.Format = "<value> <label>"
        line.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
        line.DataLabelStyle.ArrowStrokeStyle.Width = New NLength(1, NGraphicsUnit.Pixel)
        line.DataLabelStyle.ArrowLength = New NLength(2.5F, NRelativeUnit.ParentPercentage)
        line.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8F)
        line.DataLabelStyle.Visible = True
        line.InflateMargins = True

        line.MarkerStyle.Visible = True
        line.MarkerStyle.BorderStyle.Color = darkColor
        line.MarkerStyle.FillStyle = New NColorFillStyle(darkColor)
        line.MarkerStyle.PointShape = PointShape.Cylinder
        ' Marker width and height are 2 percent of the parent, so markers scale with the chart
        ' size.
        line.MarkerStyle.Width = New NLength(2, NRelativeUnit.ParentPercentage)
        line.MarkerStyle.Height = New NLength(2, NRelativeUnit.ParentPercentage)
        line.BorderStyle.Width = New NLength(2.5, NGraphicsUnit.Pixel)

        Return line

    End Function


    ''' <summary>
    ''' Sets marker and value-label visibility on the given series. No return value is ever
    ''' assigned, and the callers in this file ignore the result.
    ''' </summary>
    Private Function MostrarMarcador_Valor(ByVal line As NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)

        line.MarkerStyle.Visible = pblnMarcador
        line.DataLabelStyle.Visible = pblnValor

    End Function

#End Region

#Region "Botoes"


    Private Sub cmdIniciar_Click(sender As System.Object, e As System.EventArgs) Handles cmdIniciar.Click

        ' Bit value 1 of gintOnLineStatus must be set before a trend can start; the message text
        ' comes from the string table, offset by gintLanguage.
        If (gintOnLineStatus And 1) = 0 Then
            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Rejects both a Nothing path and an empty path, since the trend has nowhere to be written
        ' without one.
        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
            MsgBox(GetStrings(602 + gintLanguage) & vbLf & vbCr & GetStrings(603 + gintLanguage), MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
                MsgBox(GetStrings(602 + gintLanguage) & vbLf & vbCr & GetStrings(603 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If
        ' Button states mirror a running trend: start and history are off and stop is on, which
        ' cmdParar_Click checks before it does anything.
        cmdIniciar.Enabled = False
        cmdHistorico.Enabled = False
        cmdParar.Enabled = True

        ' Sets bit value 4 and leaves the other bits of gintOnLineStatus as they are.
        gintOnLineStatus = gintOnLineStatus Or 4

        fblnIsStartingTrendWMT305 = True


        Dim bln As Boolean

        ' The start flag is raised before this call so the update routine sees the request; the
        ' returned Boolean is not examined.
        bln = FunblnUpdateChartWMT305(True)

    End Sub

    Private Sub cmdParar_Click(sender As System.Object, e As System.EventArgs) Handles cmdParar.Click

        ' If start is enabled, no trend was started from this form, so stopping is skipped.
        If cmdIniciar.Enabled = True Then
            Exit Sub
        End If

        cmdIniciar.Enabled = True
        cmdHistorico.Enabled = True
        cmdParar.Enabled = False

        ' Clears only bit value 4, undoing what cmdIniciar_Click set.
        gintOnLineStatus = gintOnLineStatus And (Not 4)

        ' The finishing flag is raised again before each of the three update calls.
        fblnIsFinishingTrendWMT305 = True

        Dim bln As Boolean

        bln = FunblnUpdateChartWMT305(True)

        fblnIsFinishingTrendWMT305 = True


        bln = FunblnUpdateChartWMT305(True)

        fblnIsFinishingTrendWMT305 = True

        bln = FunblnUpdateChartWMT305(True)


        ' Resets the pause button and its flag so that a later start begins unpaused.
        cmdPausarTrend.Tag = "Pausar"
        cmdPausarTrend.Text = "Pausar"
        fblnIsPauseTrendWMT305 = False

    End Sub

    Private Sub cmdHistorico_Click(sender As System.Object, e As System.EventArgs) Handles cmdHistorico.Click
        Dim intID As Integer
        Dim strNomeEquipamento As String

        intID = 0
        strNomeEquipamento = ""
        Sub_GetIDandNomeEqui(intID, strNomeEquipamento)

        ' Opens the history form through its default instance.
        frmHistorico.Show()
    End Sub


#End Region


#Region "Arquivo"


#End Region


#Region "Draft"

    ''' <summary>
    ''' These empty handlers stay bound through Handles clauses, so renaming or removing one of
    ''' these pickers means editing its handler too.
    ''' </summary>
    Private Sub dtpDataInicial_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpDataInicial.ValueChanged
    End Sub

    Private Sub dtpTimeFinal_CausesValidationChanged(sender As System.Object, e As System.EventArgs) Handles dtpTimeFinal.CausesValidationChanged
    End Sub

    Private Sub dtpTimeFinal_Enter(sender As System.Object, e As System.EventArgs) Handles dtpTimeFinal.Enter

    End Sub


    Private Sub dtpTimeFinal_Invalidated(sender As System.Object, e As System.Windows.Forms.InvalidateEventArgs) Handles dtpTimeFinal.Invalidated
    End Sub

    Private Sub dtpTimeFinal_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpTimeFinal.ValueChanged
    End Sub

    Private Sub dtpDataFinal_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles dtpDataFinal.MouseDown
    End Sub

    Private Sub dtpDataFinal_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles dtpDataFinal.Validating
    End Sub

    Private Sub dtpDataFinal_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpDataFinal.ValueChanged
    End Sub

#End Region


    ''' <summary>
    ''' Empty as well; the history load writes this picker's Value without running any logic here.
    ''' </summary>
    Private Sub dtpTimeInicial_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpTimeInicial.ValueChanged

    End Sub
End Class
