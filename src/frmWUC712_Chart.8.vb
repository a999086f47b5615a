' Styles the chart's value axes, date-time scale and line series, and drives the start, stop and
' history buttons and the date and time pickers of a trend chart form. AjusteScalaEixos gives each
' of the 17 colored axes its own linear scale configurator, with the ruler, tick marks and labels
' drawn in the axis color. CreateLineSeries adds one styled series to m_Chart and returns it so
' the caller can fill it. MostrarMarcador_Valor can then hide its markers or labels. The start and
' stop handlers share the bit flags in gintOnLineStatus, setting and clearing the value 4 and
' switching which buttons are enabled. Each picker handler calls
' SubUpdateScalaTempoXFromDateTimePicker and then stores the picker's value in a matching field.
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D
Imports VB = Microsoft.VisualBasic
Imports Nevron
Imports Nevron.Chart
Imports Nevron.GraphicsCore
Imports Nevron.Dom

Partial Public Class frmWUC712_Chart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every axis is set up in the same order: create a configurator, attach it to the axis, color
    ''' the ruler fill and border and the inner and outer major ticks, then color the labels and set
    ''' their number format. Only the first three axes also turn on grid lines.
    ''' </summary>
    Private Sub AjusteScalaEixos()

        Dim scfg As New Nevron.Chart.NLinearScaleConfigurator
        ' The configurator is attached before it is styled. The axis holds the same object, so the
        ' property changes that follow still reach it.
        m_AxBrown_C1.ScaleConfigurator = scfg
        scfg.RulerStyle.FillStyle = New NColorFillStyle(Color.Brown)
        scfg.RulerStyle.BorderStyle.Color = Color.Brown
        scfg.InnerMajorTickStyle.LineStyle.Color = Color.Brown
        scfg.OuterMajorTickStyle.LineStyle.Color = Color.Brown

        ' Only this first axis shows minor grid lines, at the two walls given by these enum
        ' values. The next two axes show major grid lines at the same walls. The rest show no grid
        ' lines.
        scfg.MinorGridStyle.ShowAtWalls() = {CType(1, ChartWallType), CType(0, ChartWallType)}
        'Linear scale continued. Here the labels are formatted and styled:
        scfg.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Brown)
        ' The "#0.##" pattern always prints at least one integer digit and at most two decimals,
        ' with trailing zeros dropped. For example, 3.14159 shows as "3.14", 0.5 as "0.5" and 12.0
        ' as "12".
        scfg.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' A new configurator is needed for each axis. Without the New, the next set of color
        ' changes would alter the object already attached to the previous axis.
        scfg = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkBlue_C2.ScaleConfigurator = scfg
        scfg.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        scfg.RulerStyle.BorderStyle.Color = Color.DarkBlue
        scfg.InnerMajorTickStyle.LineStyle.Color = Color.DarkBlue
        scfg.OuterMajorTickStyle.LineStyle.Color = Color.DarkBlue

        scfg.MajorGridStyle.ShowAtWalls() = {CType(1, ChartWallType), CType(0, ChartWallType)}
        'Linear scale continued. Here the labels are formatted and styled:
        scfg.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        scfg.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scfg = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkCyan_C3.ScaleConfigurator = scfg
        scfg.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkCyan)
        scfg.RulerStyle.BorderStyle.Color = Color.DarkCyan
        scfg.InnerMajorTickStyle.LineStyle.Color = Color.DarkCyan
        scfg.OuterMajorTickStyle.LineStyle.Color = Color.DarkCyan

        scfg.MajorGridStyle.ShowAtWalls() = {CType(1, ChartWallType), CType(0, ChartWallType)}
        'Linear scale continued. Here the labels are formatted and styled:
        scfg.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkCyan)
        scfg.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' From here on, axes C4 to C16 and the TEMP axis get ruler, tick and label colors only,
        ' with no grid lines.
        scfg = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkGoldenrod_C4.ScaleConfigurator = scfg
        scfg.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGoldenrod)
        scfg.RulerStyle.BorderStyle.Color = Color.DarkGoldenrod
        scfg.InnerMajorTickStyle.LineStyle.Color = Color.DarkGoldenrod
        scfg.OuterMajorTickStyle.LineStyle.Color = Color.DarkGoldenrod

        'Linear scale continued. Here the labels are formatted and styled:
        scfg.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGoldenrod)
        scfg.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scfg = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkGray_C5.ScaleConfigurator = scfg
        scfg.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGray)
        scfg.RulerStyle.BorderStyle.Color = Color.DarkGray
        scfg.InnerMajorTickStyle.LineStyle.Color = Color.DarkGray
        scfg.OuterMajorTickStyle.LineStyle.Color = Color.DarkGray

        'Linear scale continued. Here the labels are formatted and styled:
        scfg.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGray)
        scfg.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scfg = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkGreen_C6.ScaleConfigurator = scfg
        scfg.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        scfg.RulerStyle.BorderStyle.Color = Color.DarkGreen
        scfg.InnerMajorTickStyle.LineStyle.Color = Color.DarkGreen
        scfg.OuterMajorTickStyle.LineStyle.Color = Color.DarkGreen

        'Linear scale continued. Here the labels are formatted and styled:
        scfg.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        scfg.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scfg = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkKhaki_C7.ScaleConfigurator = scfg
        scfg.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkKhaki)
        scfg.RulerStyle.BorderStyle.Color = Color.DarkKhaki
        scfg.InnerMajorTickStyle.LineStyle.Color = Color.DarkKhaki
        scfg.OuterMajorTickStyle.LineStyle.Color = Color.DarkKhaki

        'Linear scale continued. Here the labels are formatted and styled:
        scfg.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkKhaki)
        scfg.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scfg = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkMagenta_C8.ScaleConfigurator = scfg
        scfg.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkMagenta)
        scfg.RulerStyle.BorderStyle.Color = Color.DarkMagenta
        scfg.InnerMajorTickStyle.LineStyle.Color = Color.DarkMagenta
        scfg.OuterMajorTickStyle.LineStyle.Color = Color.DarkMagenta

        'Linear scale continued. Here the labels are formatted and styled:
        scfg.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkMagenta)
        scfg.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scfg = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkOrange_C9.ScaleConfigurator = scfg
        scfg.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkOrange)
        scfg.RulerStyle.BorderStyle.Color = Color.DarkOrange
        scfg.InnerMajorTickStyle.LineStyle.Color = Color.DarkOrange
        scfg.OuterMajorTickStyle.LineStyle.Color = Color.DarkOrange

        'Linear scale continued. Here the labels are formatted and styled:
        scfg.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkOrange)
        scfg.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scfg = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkRed_C10.ScaleConfigurator = scfg
        scfg.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        scfg.RulerStyle.BorderStyle.Color = Color.DarkRed
        scfg.InnerMajorTickStyle.LineStyle.Color = Color.DarkRed
        scfg.OuterMajorTickStyle.LineStyle.Color = Color.DarkRed

        'Linear scale continued. Here the labels are formatted and styled:
        scfg.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        scfg.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scfg = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkSalmon_C11.ScaleConfigurator = scfg
        scfg.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkSalmon)
        scfg.RulerStyle.BorderStyle.Color = Color.DarkSalmon
        scfg.InnerMajorTickStyle.LineStyle.Color = Color.DarkSalmon
        scfg.OuterMajorTickStyle.LineStyle.Color = Color.DarkSalmon

        'Linear scale continued. Here the labels are formatted and styled:
        scfg.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkSalmon)
        scfg.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scfg = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkSeaGreen_C12.ScaleConfigurator = scfg
        scfg.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkSeaGreen)
        scfg.RulerStyle.BorderStyle.Color = Color.DarkSeaGreen
        scfg.InnerMajorTickStyle.LineStyle.Color = Color.DarkSeaGreen
        scfg.OuterMajorTickStyle.LineStyle.Color = Color.DarkSeaGreen

        'Linear scale continued. Here the labels are formatted and styled:
        scfg.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkSeaGreen)
        scfg.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scfg = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkTurquoise_C13.ScaleConfigurator = scfg
        scfg.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
        scfg.RulerStyle.BorderStyle.Color = Color.DarkTurquoise
        scfg.InnerMajorTickStyle.LineStyle.Color = Color.DarkTurquoise
        scfg.OuterMajorTickStyle.LineStyle.Color = Color.DarkTurquoise

        'Linear scale continued. Here the labels are formatted and styled:
        scfg.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
        scfg.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scfg = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkViolet_C14.ScaleConfigurator = scfg
        scfg.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkViolet)
        scfg.RulerStyle.BorderStyle.Color = Color.DarkViolet
        scfg.InnerMajorTickStyle.LineStyle.Color = Color.DarkViolet
        scfg.OuterMajorTickStyle.LineStyle.Color = Color.DarkViolet

        'Linear scale continued. Here the labels are formatted and styled:
        scfg.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkViolet)
        scfg.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scfg = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDeepPink_C15.ScaleConfigurator = scfg
        scfg.RulerStyle.FillStyle = New NColorFillStyle(Color.DeepPink)
        scfg.RulerStyle.BorderStyle.Color = Color.DeepPink
        scfg.InnerMajorTickStyle.LineStyle.Color = Color.DeepPink
        scfg.OuterMajorTickStyle.LineStyle.Color = Color.DeepPink

        'Linear scale continued. Here the labels are formatted and styled:
        scfg.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DeepPink)
        scfg.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scfg = New Nevron.Chart.NLinearScaleConfigurator
        m_AxLightBlue_C16.ScaleConfigurator = scfg
        scfg.RulerStyle.FillStyle = New NColorFillStyle(Color.LightBlue)
        scfg.RulerStyle.BorderStyle.Color = Color.LightBlue
        scfg.InnerMajorTickStyle.LineStyle.Color = Color.LightBlue
        scfg.OuterMajorTickStyle.LineStyle.Color = Color.LightBlue

        'Linear scale continued. Here the labels are formatted and styled:
        scfg.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.LightBlue)
        scfg.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scfg = New Nevron.Chart.NLinearScaleConfigurator
        ' The TEMP axis follows the same pattern in magenta and is the last of the 17 axes
        ' configured here.
        m_AxMagenta_TEMP.ScaleConfigurator = scfg
        scfg.RulerStyle.FillStyle = New NColorFillStyle(Color.Magenta)
        scfg.RulerStyle.BorderStyle.Color = Color.Magenta
        scfg.InnerMajorTickStyle.LineStyle.Color = Color.Magenta
        scfg.OuterMajorTickStyle.LineStyle.Color = Color.Magenta

        'Linear scale continued. Here the labels are formatted and styled:
        scfg.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Magenta)
        scfg.LabelValueFormatter = New NNumericValueFormatter("#0.##")

    End Sub

    ''' <summary>
    ''' Lets the date-time scale pick its own label unit from seconds, minutes, hours or days, then
    ''' redraws the chart.
    ''' </summary>
    Private Sub UpdateDateTimeScale()

        ' The scale may not exist yet, so the method does nothing until m_DateTimeScale is
        ' assigned.
        If m_DateTimeScale Is Nothing Then Exit Sub

        Dim strUnites As New ArrayList(New NDateTimeUnit() {NDateTimeUnit.Second, NDateTimeUnit.Minute, NDateTimeUnit.Hour, NDateTimeUnit.Day})

        ' The upper bound is Count - 1, so the array has exactly one slot per listed unit: four
        ' slots, indices 0 to 3.
        Dim mDateTimes(strUnites.Count - 1) As NDateTimeUnit

        Dim i As Integer = 0
        For i = 0 To mDateTimes.Length - 1
            Try
                ' Each element of the ArrayList is boxed, so it is cast back to NDateTimeUnit to
                ' fill the typed array that AutoDateTimeUnits expects.
                mDateTimes(i) = CType(strUnites(i), NDateTimeUnit)
            Catch ex As Exception
            End Try
        Next i

        'update the date-time scale
        m_DateTimeScale.EnableUnitSensitiveFormatting = True
        ' With unit-sensitive formatting on, the label format follows whichever of these units the
        ' scale picks, so a span of minutes and a span of days get different label text.
        m_DateTimeScale.AutoDateTimeUnits = mDateTimes

        ' Apply the changes
        m_Chart.Refresh()
    End Sub

    ''' <summary>
    ''' Adds a new line series to m_Chart and returns it styled but empty. UseXValues is on, so the
    ''' points the caller adds must carry their own X values, not just their index. Only darkColor
    ''' is applied, to the line, the marker border and the marker fill.
    ''' </summary>
    Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As NLineSeries
        ' Add the series collection
        Dim line As NLineSeries = CType(m_Chart.Series.Add(SeriesType.Line), NLineSeries)
        ' Configure the series appearance
        line.UseXValues = True
        line.BorderStyle.Color = darkColor
        ' Each point's label shows its value followed by its label text, separated by a space.
        line.DataLabelStyle.Format = "<value> <label>"
        line.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
        ' DataLabelStyle.ArrowStrokeStyle
        line.DataLabelStyle.ArrowStrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
        ' The arrow stroke has zero width, and the label is offset from its point by 2.5 percent
        ' of the parent's size.
        line.DataLabelStyle.ArrowLength = New NLength(2.5, NRelativeUnit.ParentPercentage)

        line.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8.0F)
        'Marcadores
        line.DataLabelStyle.Visible = True
        ' Setting InflateMargins keeps the markers and labels at the edge of the plot from being
        ' cut off.
        line.InflateMargins = True
        line.MarkerStyle.Visible = True

        line.MarkerStyle.BorderStyle.Color = darkColor

        line.MarkerStyle.FillStyle = New NColorFillStyle(darkColor)
        ' The marker shape comes from a numeric cast to PointShape.
        line.MarkerStyle.PointShape = CType(1, PointShape)
        ' The marker width and height are both 2 percent of the parent, so the markers scale with
        ' the chart's size.
        line.MarkerStyle.Width = New NLength(2, NRelativeUnit.ParentPercentage)
        line.MarkerStyle.Height = New NLength(2, NRelativeUnit.ParentPercentage)

        Return line
    End Function
    ''' <summary>
    ''' Sets marker and label visibility independently. CreateLineSeries turns both on, so this is
    ''' how a caller hides either one afterward.
    ''' </summary>
    Private Function MostrarMarcador_Valor(ByVal line As NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)
        line.MarkerStyle.Visible = pblnMarcador
        line.DataLabelStyle.Visible = pblnValor
    End Function


#Region "Botoes de Start e Stop do Grafico"

    Private Sub cmdIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click

        ' Starting requires the value 1 in gintOnLineStatus. Without it, the user sees the
        ' language-dependent message at index 359 plus gintLanguage and nothing changes.
        If (gintOnLineStatus And 1) = 0 Then
            MsgBox(GetStrings((359 + gintLanguage)), MsgBoxStyle.Information)
            Exit Sub
        End If

        'Foi selecionado um arquivo para armazenar o histórico do trend ?
        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) = True Then
            ' The Nothing check must come before the Length check below. Reading Length on a
            ' Nothing string would throw a NullReferenceException.
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." + Chr(10) + Chr(13) + _
                   "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' An empty path is rejected with the same message as a missing one.
        If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." + Chr(10) + Chr(13) + _
                   "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' History is disabled while the chart runs, so the history file cannot be changed mid-run.
        ' Stop re-enables it.
        cmdIniciar.Enabled = False
        cmdHistorico.Enabled = False
        cmdParar.Enabled = True
        ' The Or sets only the 4 bit and keeps the others. For example, a status of 1 becomes 5,
        ' and a status that is already 5 stays 5.
        gintOnLineStatus = gintOnLineStatus Or 4    '100 - 4, grafic executing
    End Sub

    Private Sub cmdParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParar.Click
        ' Start is disabled only after a successful start, so an enabled Start button means the
        ' chart is not running and there is nothing to undo.
        If cmdIniciar.Enabled = True Then
            'Never start
        Else
            'Was start set ?
            cmdIniciar.Enabled = True
            cmdHistorico.Enabled = True
            cmdParar.Enabled = False
            ' The And Not 4 clears only the 4 bit. For example, 5 becomes 1 and 7 becomes 3, so
            ' the value 1 that start checks is preserved.
            gintOnLineStatus = gintOnLineStatus And (Not 4)  'Desativar a bit que continha o botão start do grafico
        End If
    End Sub

#End Region

    Private Sub cmdHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click
        Dim intID As Integer = 0
        Dim strNome As String = ""
        ' Sub_GetIDandNomeEqui is called with the two locals before the history form opens.
        Sub_GetIDandNomeEqui(intID, strNome)


        ' Show opens the history form modelessly, so this handler returns at once without waiting
        ' for a file to be chosen. Start later reads the chosen path from
        ' gstructDadosTrend.strPathFileHistoricoTrend.
        frmHistorico.Show()
    End Sub

    'Determinação de Datas, Horas Inicias e Finais

    Private Sub dtpDataInicial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataInicial.ValueChanged
        ' The X time scale is updated before dtDataInicial is assigned. Any code in that update
        ' that reads the field still sees the previous value, while the picker already holds the
        ' new one. The other three picker handlers follow the same order.
        SubUpdateScalaTempoXFromDateTimePicker()
        dtDataInicial = dtpDataInicial.Value
    End Sub
    ''' <summary>
    ''' This handler and the other empty picker handlers below are wired to their events but run no
    ''' code.
    ''' </summary>
    Private Sub dtpTimeFinal_CausesValidationChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.CausesValidationChanged

    End Sub
    Private Sub dtpTimeFinal_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.Enter
    End Sub
    Private Sub dtpTimeFinal_Invalidated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles dtpTimeFinal.Invalidated

    End Sub
    Private Sub dtpTimeFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.ValueChanged
        SubUpdateScalaTempoXFromDateTimePicker()
        ' dtTimeFinal holds the full DateTime value of the final-time picker, including its date
        ' part.
        dtTimeFinal = dtpTimeFinal.Value
    End Sub
    Private Sub dtpDataFinal_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dtpDataFinal.MouseDown
    End Sub
    Private Sub dtpDataFinal_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpDataFinal.Validating

    End Sub
    Private Sub dtpDataFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataFinal.ValueChanged
        SubUpdateScalaTempoXFromDateTimePicker()
        ' dtDataFinal is set only from this picker's ValueChanged event.
        dtDataFinal = dtpDataFinal.Value
    End Sub

    Private Sub dtpTimeInicial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeInicial.ValueChanged
        ' Like the other pickers, the scale update runs first, and then dtTimeInicial takes the
        ' new value.
        SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeInicial = dtpTimeInicial.Value
    End Sub
End Class
