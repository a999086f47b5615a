' Styles the trend chart's value axes, sets up its time axis, builds line series, and runs the
' start, stop and history buttons. AjusteScalaEixos gives each of seventeen axis fields its own
' linear scale painted in one colour. UpdateDateTimeScale and CreateLineSeries work on the Nevron
' chart m_Chart. The start and stop handlers share state through the global bit mask
' gintOnLineStatus: start needs bit &H1 and a chosen history file, then sets bit &H4 and swaps
' which buttons are enabled, and stop clears &H4 and swaps the buttons back. Each date and time
' picker, when it changes, calls SubUpdateScalaTempoXFromDateTimePicker and then copies its value
' into the matching dt field.
Partial Class frmWUC711_Chart
    Inherits System.Windows.Forms.Form

#Region "Ajuste das Escalas dos Eixos"
    ''' <summary>
    ''' Builds a separate NLinearScaleConfigurator for each of 17 axis fields, C1 to C16 plus the
    ''' temperature axis. Each one's ruler fill and border, inner and outer major ticks and label
    ''' text are painted in a single colour. The blocks differ only in colour, except for grid
    ''' walls: C1 shows minor grid lines and C2 and C3 show major grid lines on the left and back
    ''' walls, while the rest set no grid walls here.
    ''' </summary>
    Private Sub AjusteScalaEixos()

        'COLOR_BROWN_C1
        Dim linearScale As New Nevron.Chart.NLinearScaleConfigurator()
        Me.m_AxBrown_C1.ScaleConfigurator = linearScale

        ' Ruler fill and border both use the axis colour, so the axis line is drawn as one solid
        ' brown bar.
        linearScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Brown)
        linearScale.RulerStyle.BorderStyle.Color = Color.Brown       'RulerStyle para mudar a cor
        linearScale.InnerMajorTickStyle.LineStyle.Color = Color.Brown   'InnerMajorTickStyle Provavelmente dados internos
        linearScale.OuterMajorTickStyle.LineStyle.Color = Color.Brown
        ' Only this axis turns on minor grid lines, drawn on the left and back walls of the chart;
        ' C2 and C3 use major grid lines instead, and the other axes keep the configurator's
        ' defaults.
        linearScale.MinorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() _
            {Nevron.Chart.ChartWallType.Left, Nevron.Chart.ChartWallType.Back}
        linearScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Brown)
        ' Format "#0.##" keeps at least one integer digit and at most two decimals, with no
        ' trailing zeros: 7 shows as "7", 3.5 as "3.5", 2.456 as "2.46" and 0.004 as "0". Every
        ' axis below gets the same format.
        linearScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")


        'COLOR_DARK_BLUE_C2
        linearScale = New Nevron.Chart.NLinearScaleConfigurator()
        ' linearScale is pointed at a fresh configurator before styling, so the brown settings
        ' above stay on C1 and each block from here on styles only its own axis.
        Me.m_AxDarkBlue_C2.ScaleConfigurator = linearScale

        linearScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkBlue)
        linearScale.RulerStyle.BorderStyle.Color = Color.DarkBlue 'RulerStyle para mudar a cor
        linearScale.InnerMajorTickStyle.LineStyle.Color = Color.DarkBlue 'InnerMajorTickStyle Provavelmente dados internos
        linearScale.OuterMajorTickStyle.LineStyle.Color = Color.DarkBlue
        ' C2 and C3 turn on major grid lines, not minor ones, at the left and back walls.
        linearScale.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() _
            {Nevron.Chart.ChartWallType.Left, Nevron.Chart.ChartWallType.Back}
        linearScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkBlue)
        linearScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        'COLOR_DARK_CYAN_C3 Umidade
        linearScale = New Nevron.Chart.NLinearScaleConfigurator()
        Me.m_AxDarkCyan_C3.ScaleConfigurator = linearScale

        linearScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkCyan)
        linearScale.RulerStyle.BorderStyle.Color = Color.DarkCyan 'RulerStyle para mudar a cor
        linearScale.InnerMajorTickStyle.LineStyle.Color = Color.DarkCyan 'InnerMajorTickStyle Provavelmente dados internos
        linearScale.OuterMajorTickStyle.LineStyle.Color = Color.DarkCyan
        linearScale.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() _
            {Nevron.Chart.ChartWallType.Left, Nevron.Chart.ChartWallType.Back}
        linearScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkCyan)
        linearScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        'COLOR_DARK_GOLDENROD_C4
        linearScale = New Nevron.Chart.NLinearScaleConfigurator()
        ' From C4 onward no grid-wall setting is made, so only the ruler, ticks and labels take
        ' the axis colour.
        Me.m_AxDarkGoldenrod_C4.ScaleConfigurator = linearScale

        linearScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkGoldenrod)
        linearScale.RulerStyle.BorderStyle.Color = Color.DarkGoldenrod 'RulerStyle para mudar a cor
        linearScale.InnerMajorTickStyle.LineStyle.Color = Color.DarkGoldenrod 'InnerMajorTickStyle Provavelmente dados internos
        linearScale.OuterMajorTickStyle.LineStyle.Color = Color.DarkGoldenrod

        linearScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkGoldenrod)
        linearScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        'COLOR_DARK_GRAY_C5
        linearScale = New Nevron.Chart.NLinearScaleConfigurator()
        Me.m_AxDarkGray_C5.ScaleConfigurator = linearScale

        linearScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkGray)
        linearScale.RulerStyle.BorderStyle.Color = Color.DarkGray 'RulerStyle para mudar a cor
        linearScale.InnerMajorTickStyle.LineStyle.Color = Color.DarkGray 'InnerMajorTickStyle Provavelmente dados internos
        linearScale.OuterMajorTickStyle.LineStyle.Color = Color.DarkGray
        'LabelStyle Mostra Letras

        linearScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkGray)
        linearScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        'COLOR_DARK_GREEN_C6
        linearScale = New Nevron.Chart.NLinearScaleConfigurator()
        Me.m_AxDarkGreen_C6.ScaleConfigurator = linearScale

        linearScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkGreen)
        linearScale.RulerStyle.BorderStyle.Color = Color.DarkGreen 'RulerStyle para mudar a cor
        linearScale.InnerMajorTickStyle.LineStyle.Color = Color.DarkGreen 'InnerMajorTickStyle Provavelmente dados internos
        linearScale.OuterMajorTickStyle.LineStyle.Color = Color.DarkGreen
        'LabelStyle Mostra Letras

        linearScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkGreen)
        linearScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        'COLOR_DARK_KHAKI_C7
        linearScale = New Nevron.Chart.NLinearScaleConfigurator()
        Me.m_AxDarkKhaki_C7.ScaleConfigurator = linearScale

        linearScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkKhaki)
        linearScale.RulerStyle.BorderStyle.Color = Color.DarkKhaki 'RulerStyle para mudar a cor
        linearScale.InnerMajorTickStyle.LineStyle.Color = Color.DarkKhaki 'InnerMajorTickStyle Provavelmente dados internos
        linearScale.OuterMajorTickStyle.LineStyle.Color = Color.DarkKhaki
        'LabelStyle Mostra Letras

        linearScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkKhaki)
        linearScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        'COLOR_DARK_MAGENTA_C8
        linearScale = New Nevron.Chart.NLinearScaleConfigurator()
        Me.m_AxDarkMagenta_C8.ScaleConfigurator = linearScale

        linearScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkMagenta)
        linearScale.RulerStyle.BorderStyle.Color = Color.DarkMagenta 'RulerStyle para mudar a cor
        linearScale.InnerMajorTickStyle.LineStyle.Color = Color.DarkMagenta 'InnerMajorTickStyle Provavelmente dados internos
        linearScale.OuterMajorTickStyle.LineStyle.Color = Color.DarkMagenta
        'LabelStyle Mostra Letras

        linearScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkMagenta)
        linearScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        'COLOR_DARK_ORANGE_C9
        linearScale = New Nevron.Chart.NLinearScaleConfigurator()
        Me.m_AxDarkOrange_C9.ScaleConfigurator = linearScale

        linearScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkOrange)
        linearScale.RulerStyle.BorderStyle.Color = Color.DarkOrange 'RulerStyle para mudar a cor
        linearScale.InnerMajorTickStyle.LineStyle.Color = Color.DarkOrange 'InnerMajorTickStyle Provavelmente dados internos
        linearScale.OuterMajorTickStyle.LineStyle.Color = Color.DarkOrange
        'LabelStyle Mostra Letras

        linearScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkOrange)
        linearScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        'COLOR_DARK_RED_C10
        linearScale = New Nevron.Chart.NLinearScaleConfigurator()
        Me.m_AxDarkRed_C10.ScaleConfigurator = linearScale

        linearScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkRed)
        linearScale.RulerStyle.BorderStyle.Color = Color.DarkRed 'RulerStyle para mudar a cor
        linearScale.InnerMajorTickStyle.LineStyle.Color = Color.DarkRed 'InnerMajorTickStyle Provavelmente dados internos
        linearScale.OuterMajorTickStyle.LineStyle.Color = Color.DarkRed
        'LabelStyle Mostra Letras

        linearScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkRed)
        linearScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        'COLOR_DARK_SALMON_C11
        linearScale = New Nevron.Chart.NLinearScaleConfigurator()
        Me.m_AxDarkSalmon_C11.ScaleConfigurator = linearScale

        linearScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkSalmon)
        linearScale.RulerStyle.BorderStyle.Color = Color.DarkSalmon 'RulerStyle para mudar a cor
        linearScale.InnerMajorTickStyle.LineStyle.Color = Color.DarkSalmon 'InnerMajorTickStyle Provavelmente dados internos
        linearScale.OuterMajorTickStyle.LineStyle.Color = Color.DarkSalmon
        'LabelStyle Mostra Letras

        linearScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkSalmon)
        linearScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        'COLOR_DARK_SEA_GREEN_C12
        linearScale = New Nevron.Chart.NLinearScaleConfigurator()
        Me.m_AxDarkSeaGreen_C12.ScaleConfigurator = linearScale

        linearScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkSeaGreen)
        linearScale.RulerStyle.BorderStyle.Color = Color.DarkSeaGreen 'RulerStyle para mudar a cor
        linearScale.InnerMajorTickStyle.LineStyle.Color = Color.DarkSeaGreen 'InnerMajorTickStyle Provavelmente dados internos
        linearScale.OuterMajorTickStyle.LineStyle.Color = Color.DarkSeaGreen
        'LabelStyle Mostra Letras

        linearScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkSeaGreen)
        linearScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        'COLOR_DARK_TURQUOISE_C13
        linearScale = New Nevron.Chart.NLinearScaleConfigurator()
        Me.m_AxDarkTurquoise_C13.ScaleConfigurator = linearScale

        linearScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkTurquoise)
        linearScale.RulerStyle.BorderStyle.Color = Color.DarkTurquoise 'RulerStyle para mudar a cor
        linearScale.InnerMajorTickStyle.LineStyle.Color = Color.DarkTurquoise 'InnerMajorTickStyle Provavelmente dados internos
        linearScale.OuterMajorTickStyle.LineStyle.Color = Color.DarkTurquoise
        'LabelStyle Mostra Letras

        linearScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkTurquoise)
        linearScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        'COLOR_DARK_VIOLET_C14
        linearScale = New Nevron.Chart.NLinearScaleConfigurator()
        Me.m_AxDarkViolet_C14.ScaleConfigurator = linearScale

        linearScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkViolet)
        linearScale.RulerStyle.BorderStyle.Color = Color.DarkViolet 'RulerStyle para mudar a cor
        linearScale.InnerMajorTickStyle.LineStyle.Color = Color.DarkViolet 'InnerMajorTickStyle Provavelmente dados internos
        linearScale.OuterMajorTickStyle.LineStyle.Color = Color.DarkViolet
        'LabelStyle Mostra Letras

        linearScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkViolet)
        linearScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        'COLOR_DEEP_PINK_C15
        linearScale = New Nevron.Chart.NLinearScaleConfigurator()
        Me.m_AxDeepPink_C15.ScaleConfigurator = linearScale

        linearScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DeepPink)
        linearScale.RulerStyle.BorderStyle.Color = Color.DeepPink 'RulerStyle para mudar a cor
        linearScale.InnerMajorTickStyle.LineStyle.Color = Color.DeepPink 'InnerMajorTickStyle Provavelmente dados internos
        linearScale.OuterMajorTickStyle.LineStyle.Color = Color.DeepPink
        'LabelStyle
        linearScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DeepPink)
        linearScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        'COLOR_LIGHT_BLUE_C16
        linearScale = New Nevron.Chart.NLinearScaleConfigurator()
        Me.m_AxLightBlue_C16.ScaleConfigurator = linearScale

        linearScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.LightBlue)
        linearScale.RulerStyle.BorderStyle.Color = Color.LightBlue 'RulerStyle para mudar a cor
        linearScale.InnerMajorTickStyle.LineStyle.Color = Color.LightBlue 'InnerMajorTickStyle Provavelmente dados internos
        linearScale.OuterMajorTickStyle.LineStyle.Color = Color.LightBlue
        'LabelStyle
        linearScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.LightBlue)

        linearScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        'DEFAULT_GLOBAL_TEMP_COLOR

        linearScale = New Nevron.Chart.NLinearScaleConfigurator()
        ' The temperature axis gets the same styling in magenta and is the seventeenth and last
        ' configurator built here.
        Me.m_AxMagenta_TEMP.ScaleConfigurator = linearScale

        linearScale.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Magenta)
        linearScale.RulerStyle.BorderStyle.Color = Color.Magenta 'RulerStyle para mudar a cor
        linearScale.InnerMajorTickStyle.LineStyle.Color = Color.Magenta 'InnerMajorTickStyle Provavelmente dados internos
        linearScale.OuterMajorTickStyle.LineStyle.Color = Color.Magenta
        'LabelStyle
        linearScale.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Magenta)
        linearScale.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")
    End Sub
#End Region
    ''' <summary>
    ''' Sets the date-time X scale to pick its label unit automatically among second, minute, hour
    ''' and day, turns on unit-sensitive label formatting, then repaints m_Chart. When
    ''' m_DateTimeScale is Nothing, the whole body is skipped, including the refresh.
    ''' </summary>
    Private Sub UpdateDateTimeScale()
        If Not Me.m_DateTimeScale Is Nothing Then
            'obtem as unidades selecionadas
            'unidade -  indica trecho de tempo diferentes para excibição no chart
            Dim unitList As ArrayList = New ArrayList(New Nevron.NDateTimeUnit() {Nevron.NDateTimeUnit.Second, Nevron.NDateTimeUnit.Minute, Nevron.NDateTimeUnit.Hour, Nevron.NDateTimeUnit.Day})
            ' VB array bounds are upper indexes, so sizing with Count - 1 gives four slots (0 to
            ' 3) for the four units. The loop copies each ArrayList item into the typed array in
            ' the same order, from second up to day.
            Dim list(unitList.Count - 1) As Nevron.NDateTimeUnit
            Dim i As Integer
            For i = 0 To list.Length - 1
                Try
                    list(i) = CType(unitList(i), Nevron.NDateTimeUnit)
                Catch ex As Exception

                End Try
            Next

            'ativa as unidades selecionadas
            Me.m_DateTimeScale.EnableUnitSensitiveFormatting = True
            ' AutoDateTimeUnits receives the array built above, from second to day.
            Me.m_DateTimeScale.AutoDateTimeUnits = list

            ' Refresh makes the chart redraw, so the new unit settings show at once rather than on
            ' the next repaint.
            Me.m_Chart.Refresh()
        End If
    End Sub
#Region "Habilita Exibição de Gráfico de Tempo"
    ''' <summary>
    ''' Adds a new line series to m_Chart and returns it already styled. Its border, marker border
    ''' and marker fill all use darkColor, markers are cylinders, and each point carries a visible
    ''' data label. Because UseXValues is set, points added to the returned series need X values as
    ''' well as Y values.
    ''' </summary>
    Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As Nevron.Chart.NLineSeries
        ' Series.Add returns the base series type, so the result is cast to NLineSeries; the
        ' SeriesType.Line argument is what makes that cast hold.
        Dim line As Nevron.Chart.NLineSeries = CType(Me.m_Chart.Series.Add(Nevron.Chart.SeriesType.Line), Nevron.Chart.NLineSeries)

        ' With UseXValues on, each point is placed by its own X value rather than by its index, so
        ' points can sit at their timestamps on a date-time axis.
        line.UseXValues = True

        line.BorderStyle.Color = darkColor

        'the note texts
        line.DataLabelStyle.Format = "<value> <label>"
        ' Labels follow the format "<value> <label>" with no backplane behind them; a point with
        ' value -15.38 and label "C1" would read "-15.38 C1".
        line.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
        ' The arrow from point to label has zero pixel width, so no line is drawn. Its length of
        ' 2.5% of the parent still sets how far the label sits from the point.
        line.DataLabelStyle.ArrowStrokeStyle.Width = New Nevron.GraphicsCore.NLength(0.0F, Nevron.GraphicsCore.NGraphicsUnit.Pixel)
        line.DataLabelStyle.ArrowLength = New Nevron.GraphicsCore.NLength(2.5F, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage)
        ' Labels use 8-point Arial, a fixed size, unlike the arrow length and marker size, which
        ' are percentages of the parent.
        line.DataLabelStyle.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Arial", 8.0F)
        line.DataLabelStyle.Visible = True

        'have the horizontal label take part in layout
        line.InflateMargins = True

        'setup the marker
        line.MarkerStyle.Visible = True
        ' Marker outline and fill both use darkColor, so markers match the series border colour.
        line.MarkerStyle.BorderStyle.Color = darkColor
        line.MarkerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(darkColor)
        line.MarkerStyle.PointShape = Nevron.Chart.PointShape.Cylinder
        ' Marker width and height are each 2% of the parent rather than a fixed pixel size, so
        ' markers grow and shrink when the chart is resized.
        line.MarkerStyle.Width = New Nevron.GraphicsCore.NLength(2.0F, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage)
        line.MarkerStyle.Height = New Nevron.GraphicsCore.NLength(2.0F, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage)

        Return line
    End Function
#End Region
#Region "Exibe Marcador (ex: circulo) e Valor (ex: -15.38)"
    ''' <summary>
    ''' Shows or hides the point markers and the data labels of the given series independently; for
    ''' example, (line, True, False) keeps the markers but hides the value text. It overrides the
    ''' visible state that CreateLineSeries sets on both.
    ''' </summary>
    Private Function MostrarMarcador_Valor(ByVal line As Nevron.Chart.NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)
        line.MarkerStyle.Visible = pblnMarcador
        line.DataLabelStyle.Visible = pblnValor
    End Function
#End Region
#Region "Iniciar Chart"
    ''' <summary>
    ''' Sets bit &amp;H4 of gintOnLineStatus only when the collector link bit &amp;H1 is set and a
    ''' history file path has been chosen. On success it disables Iniciar and Historico and enables
    ''' Parar.
    ''' </summary>
    Private Sub cmdIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click

        'Verifica se existe comunicação com o colector de dados
        If Not gintOnLineStatus And &H1 Then
            ' Not binds tighter than And, so the test above is (Not gintOnLineStatus) And &H1,
            ' which is non-zero only when bit 0 is clear. With status 4 it gives 1 and the message
            ' shows; with status 5 it gives 0 and the start goes on. The message text comes from
            ' GetStrings, offset by gintLanguage.
            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        'Verifica se foi selecionado um arquivo para armazenar os dados TREND
        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
            ' IsNothing is tested in its own branch before Length because reading Length on a
            ' Nothing string would throw. A missing path and an empty path both end with the same
            ' message and no change of state.
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' After this swap, Parar is the only enabled button of the three. cmdParar_Click relies on
        ' Iniciar being disabled to know that a start happened.
        cmdIniciar.Enabled = False
        cmdHistorico.Enabled = False
        cmdParar.Enabled = True
        ' Or sets bit &H4 without touching the other bits: status 1 becomes 5.
        gintOnLineStatus = gintOnLineStatus Or &H4
    End Sub
#End Region
#Region "Parar Chart"
    Private Sub cmdParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParar.Click

        ' Iniciar is disabled only by a successful start. This check therefore makes a stop
        ' without a prior start, or a repeated stop, do nothing.
        If Not cmdIniciar.Enabled Then
            cmdIniciar.Enabled = True
            cmdHistorico.Enabled = True
            cmdParar.Enabled = False

            ' &HFFFFFFFB has every bit set except &H4, so And clears only the started bit: status
            ' 5 becomes 1, and the link bit stays as it was.
            gintOnLineStatus = gintOnLineStatus And &HFFFFFFFB
        End If
    End Sub
#End Region
#Region "Historico"
    ''' <summary>
    ''' Calls Sub_GetIDandNomeEqui with a zeroed ID and an empty name, then opens frmHistorico
    ''' through the VB default form instance. The start handler's message sends the user here to
    ''' choose the history file.
    ''' </summary>
    Private Sub cmdHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click
        Dim intIDEquipamentoTMP As Integer
        Dim strNameEquipamentoTMP As String = ""

        Sub_GetIDandNomeEqui(intIDEquipamentoTMP, strNameEquipamentoTMP)

        frmHistorico.Show()

    End Sub
#End Region
#Region "Escala de Data Inicial"
    ''' <summary>
    ''' The X time scale is recomputed first and the value stored afterwards, so dtDataInicial still
    ''' holds the previous date while SubUpdateScalaTempoXFromDateTimePicker runs.
    ''' </summary>
    Private Sub dtpDataInicial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataInicial.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtDataInicial = Me.dtpDataInicial.Value
    End Sub
#End Region

    Private Sub dtpTimeFinal_CausesValidationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.CausesValidationChanged
    End Sub

    Private Sub dtpTimeFinal_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.Enter

    End Sub

    Private Sub dtpTimeFinal_Invalidated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles dtpTimeFinal.Invalidated
    End Sub

#Region "Escala de Tempo Final"
    ''' <summary>
    ''' Same order as the other pickers: the scale update runs while dtTimeFinal still holds the old
    ''' time, and the field is updated after it.
    ''' </summary>
    Private Sub dtpTimeFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.ValueChanged
        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeFinal = Me.dtpTimeFinal.Value
    End Sub
#End Region

    Private Sub dtpDataFinal_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dtpDataFinal.MouseDown

    End Sub

    Private Sub dtpDataFinal_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpDataFinal.Validating

    End Sub

#Region "Escala de Data Final"
    ''' <summary>
    ''' The scale update runs before dtDataFinal is refreshed, so the field lags the picker during
    ''' that call.
    ''' </summary>
    Private Sub dtpDataFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataFinal.ValueChanged

        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtDataFinal = Me.dtpDataFinal.Value
    End Sub
#End Region

#Region "Escala de Tempo Inicial"
    ''' <summary>
    ''' The scale update runs before dtTimeInicial takes the picker's new value, matching the order
    ''' used by the other three picker handlers.
    ''' </summary>
    Private Sub dtpTimeInicial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeInicial.ValueChanged

        Call SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeInicial = Me.dtpTimeInicial.Value
    End Sub
#End Region


End Class
