' Builds and drives a trend chart form with several jobs. It styles seventeen value axes, each in
' its own color, and sets the date-time X scale to pick its own label units. It creates line
' series with markers and data labels, and handles buttons and date pickers. Start and stop share
' the global bitmask gintOnLineStatus. Start refuses to run unless bit 1 is set and
' gstructDadosTrend holds a non-empty history file path; it then sets bit 4, which stop clears.
' Each date or time picker change refreshes the X time scale and then copies the picker value into
' its matching dt field.
Imports VB = Microsoft.VisualBasic
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports Nevron.Dom
Imports System.Data.OleDb
Imports Nevron
Imports VBChart

Partial Public Class frmWUC711_Chart
    Inherits System.Windows.Forms.Form

#Region "Ajustar Scala dos Eixos"

    ''' <summary>
    ''' Gives each of the seventeen axes a fresh NLinearScaleConfigurator. The ruler fill, ruler
    ''' border, inner and outer major ticks and label text are all painted in one color per axis, so
    ''' a series can be matched to its axis by color. No two axes share a configurator object, so
    ''' changing one axis's style leaves the others untouched.
    ''' </summary>
    Private Sub AjusteScalaEixos()

        Dim ls1 As NLinearScaleConfigurator
        ls1 = New NLinearScaleConfigurator()
        m_AxBrown_C1.ScaleConfigurator = ls1
        ls1.RulerStyle.FillStyle = New NColorFillStyle(Color.Brown)
        ls1.RulerStyle.BorderStyle.Color = Color.Brown
        ls1.InnerMajorTickStyle.LineStyle.Color = Color.Brown
        ls1.OuterMajorTickStyle.LineStyle.Color = Color.Brown
        ' Only the brown axis turns on minor grid lines, drawn on the left and back walls. The
        ' dark blue and dark cyan axes below turn on major grid lines on the same walls instead,
        ' and the other axes set no grid.
        ls1.MinorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        ls1.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Brown)

        ' In the pattern "#0.##" there is always at least one integer digit and at most two
        ' decimals, with trailing zeros dropped. For example, 3.14159 shows as "3.14", 5 as "5",
        ' 0.5 as "0.5" and 12.30 as "12.3". Every axis in this method uses the same pattern.
        ls1.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        Dim ls2 As NLinearScaleConfigurator
        ls2 = New NLinearScaleConfigurator()
        m_AxDarkBlue_C2.ScaleConfigurator = ls2
        ls2.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        ls2.RulerStyle.BorderStyle.Color = Color.DarkBlue
        ls2.InnerMajorTickStyle.LineStyle.Color = Color.DarkBlue
        ls2.OuterMajorTickStyle.LineStyle.Color = Color.DarkBlue
        ls2.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        ls2.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        ls2.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        Dim ls3 As NLinearScaleConfigurator
        ls3 = New NLinearScaleConfigurator()
        m_AxDarkCyan_C3.ScaleConfigurator = ls3
        ls3.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkCyan)
        ls3.RulerStyle.BorderStyle.Color = Color.DarkCyan
        ls3.InnerMajorTickStyle.LineStyle.Color = Color.DarkCyan
        ls3.OuterMajorTickStyle.LineStyle.Color = Color.DarkCyan
        ls3.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Left, ChartWallType.Back}
        ls3.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkCyan)
        ls3.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        Dim ls4 As NLinearScaleConfigurator
        ls4 = New NLinearScaleConfigurator()
        ' From this axis on, the configurators set no grid walls, so these axes draw only their
        ' colored ruler, ticks and labels.
        m_AxDarkGoldenrod_C4.ScaleConfigurator = ls4
        ls4.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGoldenrod)
        ls4.RulerStyle.BorderStyle.Color = Color.DarkGoldenrod
        ls4.InnerMajorTickStyle.LineStyle.Color = Color.DarkGoldenrod
        ls4.OuterMajorTickStyle.LineStyle.Color = Color.DarkGoldenrod
        ls4.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGoldenrod)
        ls4.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        Dim ls5 As NLinearScaleConfigurator
        ls5 = New NLinearScaleConfigurator()
        m_AxDarkGray_C5.ScaleConfigurator = ls5
        ls5.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGray)
        ls5.RulerStyle.BorderStyle.Color = Color.DarkGray
        ls5.InnerMajorTickStyle.LineStyle.Color = Color.DarkGray
        ls5.OuterMajorTickStyle.LineStyle.Color = Color.DarkGray
        ls5.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGray)
        ls5.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        Dim ls6 As NLinearScaleConfigurator
        ls6 = New NLinearScaleConfigurator()
        m_AxDarkGreen_C6.ScaleConfigurator = ls6
        ls6.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        ls6.RulerStyle.BorderStyle.Color = Color.DarkGreen
        ls6.InnerMajorTickStyle.LineStyle.Color = Color.DarkGreen
        ls6.OuterMajorTickStyle.LineStyle.Color = Color.DarkGreen
        ls6.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        ls6.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        Dim ls7 As NLinearScaleConfigurator
        ls7 = New NLinearScaleConfigurator()
        m_AxDarkKhaki_C7.ScaleConfigurator = ls7
        ls7.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkKhaki)
        ls7.RulerStyle.BorderStyle.Color = Color.DarkKhaki
        ls7.InnerMajorTickStyle.LineStyle.Color = Color.DarkKhaki
        ls7.OuterMajorTickStyle.LineStyle.Color = Color.DarkKhaki
        ls7.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkKhaki)
        ls7.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        Dim ls8 As NLinearScaleConfigurator
        ls8 = New NLinearScaleConfigurator()
        m_AxDarkMagenta_C8.ScaleConfigurator = ls8
        ls8.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkMagenta)
        ls8.RulerStyle.BorderStyle.Color = Color.DarkMagenta
        ls8.InnerMajorTickStyle.LineStyle.Color = Color.DarkMagenta
        ls8.OuterMajorTickStyle.LineStyle.Color = Color.DarkMagenta
        ls8.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkMagenta)
        ls8.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        Dim ls9 As NLinearScaleConfigurator
        ls9 = New NLinearScaleConfigurator()
        m_AxDarkOrange_C9.ScaleConfigurator = ls9
        ls9.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkOrange)
        ls9.RulerStyle.BorderStyle.Color = Color.DarkOrange
        ls9.InnerMajorTickStyle.LineStyle.Color = Color.DarkOrange
        ls9.OuterMajorTickStyle.LineStyle.Color = Color.DarkOrange
        ls9.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkOrange)
        ls9.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        Dim ls10 As NLinearScaleConfigurator
        ls10 = New NLinearScaleConfigurator()
        m_AxDarkRed_C10.ScaleConfigurator = ls10
        ls10.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        ls10.RulerStyle.BorderStyle.Color = Color.DarkRed
        ls10.InnerMajorTickStyle.LineStyle.Color = Color.DarkRed
        ls10.OuterMajorTickStyle.LineStyle.Color = Color.DarkRed
        ls10.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        ls10.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        Dim ls11 As NLinearScaleConfigurator
        ls11 = New NLinearScaleConfigurator()
        m_AxDarkSalmon_C11.ScaleConfigurator = ls11
        ls11.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkSalmon)
        ls11.RulerStyle.BorderStyle.Color = Color.DarkSalmon
        ls11.InnerMajorTickStyle.LineStyle.Color = Color.DarkSalmon
        ls11.OuterMajorTickStyle.LineStyle.Color = Color.DarkSalmon
        ls11.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkSalmon)
        ls11.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        Dim ls12 As NLinearScaleConfigurator
        ls12 = New NLinearScaleConfigurator()
        m_AxDarkSeaGreen_C12.ScaleConfigurator = ls12
        ls12.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkSeaGreen)
        ls12.RulerStyle.BorderStyle.Color = Color.DarkSeaGreen
        ls12.InnerMajorTickStyle.LineStyle.Color = Color.DarkSeaGreen
        ls12.OuterMajorTickStyle.LineStyle.Color = Color.DarkSeaGreen
        ls12.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkSeaGreen)
        ls12.LabelValueFormatter = New NNumericValueFormatter("#0.##")


        Dim ls13 As NLinearScaleConfigurator
        ls13 = New NLinearScaleConfigurator()
        m_AxDarkTurquoise_C13.ScaleConfigurator = ls13
        ls13.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
        ls13.RulerStyle.BorderStyle.Color = Color.DarkTurquoise
        ls13.InnerMajorTickStyle.LineStyle.Color = Color.DarkTurquoise
        ls13.OuterMajorTickStyle.LineStyle.Color = Color.DarkTurquoise
        ls13.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
        ls13.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        Dim ls14 As NLinearScaleConfigurator
        ls14 = New NLinearScaleConfigurator()
        m_AxDarkViolet_C14.ScaleConfigurator = ls14
        ls14.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkViolet)
        ls14.RulerStyle.BorderStyle.Color = Color.DarkViolet
        ls14.InnerMajorTickStyle.LineStyle.Color = Color.DarkViolet
        ls14.OuterMajorTickStyle.LineStyle.Color = Color.DarkViolet
        ls14.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkViolet)
        ls14.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        Dim ls15 As NLinearScaleConfigurator
        ls15 = New NLinearScaleConfigurator()
        m_AxDeepPink_C15.ScaleConfigurator = ls15
        ls15.RulerStyle.FillStyle = New NColorFillStyle(Color.DeepPink)
        ls15.RulerStyle.BorderStyle.Color = Color.DeepPink
        ls15.InnerMajorTickStyle.LineStyle.Color = Color.DeepPink
        ls15.OuterMajorTickStyle.LineStyle.Color = Color.DeepPink
        ls15.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DeepPink)
        ls15.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        Dim ls16 As NLinearScaleConfigurator
        ls16 = New NLinearScaleConfigurator()
        m_AxLightBlue_C16.ScaleConfigurator = ls16
        ls16.RulerStyle.FillStyle = New NColorFillStyle(Color.LightBlue)
        ls16.RulerStyle.BorderStyle.Color = Color.LightBlue
        ls16.InnerMajorTickStyle.LineStyle.Color = Color.LightBlue
        ls16.OuterMajorTickStyle.LineStyle.Color = Color.LightBlue
        ls16.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.LightBlue)
        ls16.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        'Linha Magenta TEMPERATURA ACIMA
        Dim ls17 As NLinearScaleConfigurator
        ls17 = New NLinearScaleConfigurator()
        ' Follows the same pattern as the sixteen numbered axes, in magenta. It is bound to the
        ' TEMP axis rather than to one of the numbered C axes.
        m_AxMagenta_TEMP.ScaleConfigurator = ls17
        ls17.RulerStyle.FillStyle = New NColorFillStyle(Color.Magenta)
        ls17.RulerStyle.BorderStyle.Color = Color.Magenta
        ls17.InnerMajorTickStyle.LineStyle.Color = Color.Magenta
        ls17.OuterMajorTickStyle.LineStyle.Color = Color.Magenta
        ls17.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Magenta)
        ls17.LabelValueFormatter = New NNumericValueFormatter("#0.##")

    End Sub

#End Region

#Region "Atualizar Labels de Data e Tempo no Eixo X"
    ''' <summary>
    ''' Limits the automatic label units of the date-time X scale to seconds, minutes, hours and
    ''' days. If m_DateTimeScale has not been created yet, the method returns without touching the
    ''' chart, so calling it early is harmless.
    ''' </summary>
    Private Sub UpdateDateTimeScale()
        If (m_DateTimeScale Is Nothing) Then
            Return
        End If

        Dim units As ArrayList = New ArrayList(New NDateTimeUnit() {NDateTimeUnit.Second, NDateTimeUnit.Minute, NDateTimeUnit.Hour, NDateTimeUnit.Day})


        ' The upper bound is Count - 1 because VB array bounds are inclusive. With four units this
        ' gives indices 0 to 3, one slot per unit, filled in the same order as the list.
        Dim DateTimeUnits() As NDateTimeUnit = New NDateTimeUnit(units.Count - 1) {}
        Dim i As Integer
        For i = 0 To DateTimeUnits.Length - 1
            Try
                DateTimeUnits(i) = CType(units(i), NDateTimeUnit)
            Catch ex As Exception

            End Try
        Next


        ' With unit-sensitive formatting on, each label is formatted for the unit the scale picks
        ' from AutoDateTimeUnits. A span of a few minutes is labeled in seconds or minutes, while
        ' a span of several days is labeled by day.
        m_DateTimeScale.EnableUnitSensitiveFormatting = True
        m_DateTimeScale.AutoDateTimeUnits = DateTimeUnits


        ' Redraws the chart so the new unit settings show immediately instead of waiting for the
        ' next repaint.
        m_Chart.Refresh()
    End Sub
#End Region

#Region "MostrarMarcador_Valor"
    ''' <summary>
    ''' Adds a new line series to m_Chart and returns it, already attached, so callers should not
    ''' add it to the chart again. UseXValues makes points plot at their own X values rather than at
    ''' their index.
    ''' </summary>
    Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As NLineSeries
        Dim line As NLineSeries = m_Chart.Series.Add(SeriesType.Line)
        line.UseXValues = True
        line.BorderStyle.Color = darkColor
        ' Each data label shows the point value followed by its label text. The zero-pixel arrow
        ' width and hidden backplane leave just the bare text, offset from the point by an arrow
        ' length of 2.5% of the parent.
        line.DataLabelStyle.Format = "<value> <label>"
        line.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
        line.DataLabelStyle.ArrowStrokeStyle.Width = New NLength(0.0F, NGraphicsUnit.Pixel)
        line.DataLabelStyle.ArrowLength = New NLength(2.5F, NRelativeUnit.ParentPercentage)
        line.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8.0F)
        line.DataLabelStyle.Visible = True
        line.InflateMargins = True


        ' Markers are cylinders filled and bordered in darkColor, sized at 2% of the parent in
        ' both directions, so they grow and shrink with the chart.
        line.MarkerStyle.Visible = True
        line.MarkerStyle.BorderStyle.Color = darkColor
        line.MarkerStyle.FillStyle = New NColorFillStyle(darkColor)
        line.MarkerStyle.PointShape = PointShape.Cylinder
        line.MarkerStyle.Width = New NLength(2.0F, NRelativeUnit.ParentPercentage)
        line.MarkerStyle.Height = New NLength(2.0F, NRelativeUnit.ParentPercentage)

        Return line
    End Function

    ''' <summary>
    ''' Sets marker and data-label visibility on the given series independently. Passing True and
    ''' False, for example, keeps the markers and hides the values.
    ''' </summary>
    Private Function MostrarMarcador_Valor(ByVal [Line] As NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)
        [Line].MarkerStyle.Visible = pblnMarcador
        [Line].DataLabelStyle.Visible = pblnValor
    End Function
#End Region

    ''' <summary>
    ''' Starts trend acquisition, but only if communication bit 1 of gintOnLineStatus is set and a
    ''' history file has been chosen. Each failed check shows a message and leaves both the buttons
    ''' and the status bits unchanged.
    ''' </summary>
    Private Sub cmdIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click
        'Data: 02/03/2011
        If ((gintOnLineStatus And 1) = 0) Then
            MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information) 'Modo de Comunicação OFF_LINE"
            Exit Sub
        End If


        ' Nothing is tested before Length because reading Length on Nothing would throw. An unset
        ' path and an empty path give the same message.
        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & Chr(10) & Chr(13) & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            If (gstructDadosTrend.strPathFileHistoricoTrend.Length = 0) Then
                MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & Chr(10) & Chr(13) & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If

        ' Disabling Historico while running stops the user from switching the history file
        ' mid-trend. Enabling Parar gives the only way back.
        cmdIniciar.Enabled = False
        cmdHistorico.Enabled = False
        cmdParar.Enabled = True
        ' Setting bit 4 leaves the other bits as they were. For example, a status of 1 becomes 5.
        gintOnLineStatus = gintOnLineStatus Or 4

    End Sub

    Private Sub cmdParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParar.Click
        If cmdIniciar.Enabled = True Then '  Se está habilitado significa que está paralisado. Então, saio da função.
            Exit Sub
        End If

        ' Restores the idle button layout, so Iniciar and Historico can be used again.
        cmdIniciar.Enabled = True
        cmdHistorico.Enabled = True
        cmdParar.Enabled = False
        ' Clears only bit 4 and keeps the rest. For example, 5 And Not 4 gives 1, which is the
        ' status before Iniciar ran.
        gintOnLineStatus = gintOnLineStatus And Not 4

    End Sub

    ''' <summary>
    ''' Calls Sub_GetIDandNomeEqui with the two locals, then shows frmHistorico as a modeless form,
    ''' where the history file is chosen.
    ''' </summary>
    Private Sub cmdHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click
        Dim idEquipamento As Integer
        Dim strNomeEquipamento As String = ""

        Call Sub_GetIDandNomeEqui(idEquipamento, strNomeEquipamento)


        frmHistorico.Show()
    End Sub


    ''' <summary>
    ''' The time scale is updated before dtDataInicial is assigned. Any code in that update that
    ''' reads dtDataInicial rather than the picker therefore sees the value from before this change,
    ''' and swapping the two lines would change what it sees.
    ''' </summary>
    Private Sub dtpDataInicial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataInicial.ValueChanged
        'Data: 01/03/2011
        SubUpdateScalaTempoXFromDateTimePicker()
        dtDataInicial = dtpDataInicial.Value
    End Sub

    Private Sub dtpTimeFinal_CausesValidationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.CausesValidationChanged

    End Sub

    Private Sub dtpTimeFinal_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.Enter

    End Sub

    Private Sub dtpTimeFinal_Invalidated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles dtpTimeFinal.Invalidated

    End Sub

    ''' <summary>
    ''' Uses the same order as the other picker handlers: the scale is refreshed from the pickers
    ''' first, and only then is dtTimeFinal stored.
    ''' </summary>
    Private Sub dtpTimeFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.ValueChanged
        'Data: 01/03/2011
        SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeFinal = dtpTimeFinal.Value
    End Sub

    Private Sub dtpDataFinal_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dtpDataFinal.MouseDown

    End Sub

    Private Sub dtpDataFinal_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpDataFinal.Validating

    End Sub

    ''' <summary>
    ''' Refreshes the X scale from the pickers, then stores dtDataFinal.
    ''' </summary>
    Private Sub dtpDataFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataFinal.ValueChanged
        'Data: 01/03/2011
        SubUpdateScalaTempoXFromDateTimePicker()
        dtDataFinal = dtpDataFinal.Value

    End Sub



    ''' <summary>
    ''' Refreshes the X scale from the pickers, then stores dtTimeInicial. This completes the four
    ''' fields that mirror the start and end date and time pickers.
    ''' </summary>
    Private Sub dtpTimeInicial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeInicial.ValueChanged
        'Data: 01/03/2011
        SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeInicial = dtpTimeInicial.Value
    End Sub


End Class
