' Part of a trend chart form that sets up the chart's axis scales, line series and time scale, and
' handles the Start, Stop and History buttons and the date/time pickers that bound the X range.
' Each axis field gets its own colour-coded linear scale, and six extra axes are styled only for
' equipment ID 5. Start and Stop share state through the bit flags in gintOnLineStatus: Start
' needs the 1 bit set and a non-empty history file path in gstructDadosTrend, then sets the 4 bit,
' and Stop clears the 4 bit. Each picker change rebuilds the X time scale and then stores the
' picker's value in its matching field.
Imports System.Math
Imports Nevron.Dom
Imports Nevron.GraphicsCore
Imports Nevron.Chart
Imports Nevron.ChartWizard
Imports Garravel.Mod_General
Imports Garravel.Mod_Comm

Imports MathNet.Numerics.Statistics

Imports System.Collections


Partial Public Class frmWUI211_Chart
    Inherits System.Windows.Forms.Form

#Region " Rotina de configuração da escala dos eixos "

    ''' <summary>
    ''' Gives every axis field a new NLinearScaleConfigurator whose ruler fill, ruler border, inner
    ''' and outer major ticks and label text all use one colour, and whose labels use the same
    ''' numeric pattern. Each configurator is first assigned to its axis and then styled through the
    ''' same variable, which is then reused for the next axis. The axes C11 to C16 are touched only
    ''' for equipment 5. The TEMP axis is styled in every case.
    ''' </summary>
    Private Sub AjusteScalaEixos()
        Dim intIDequipamento As Integer = 0
        Dim strNomeEquipamento As String = ""
        ' intIDequipamento starts at 0 and is the only value this method tests after the call;
        ' unless it is 5 here, the C11 to C16 block below is skipped.
        Call Sub_GetIDandNomeEqui(intIDequipamento, strNomeEquipamento)
        Dim scaleConfigurator As NLinearScaleConfigurator
        scaleConfigurator = New NLinearScaleConfigurator()

        m_AxBrown_C1.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.Brown)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.Brown
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Brown
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Brown
        ' The Brown axis shows its minor grid on the back and left walls. C2 and C3 below show
        ' their major grid there instead. The remaining axes set no grid walls in this method.
        scaleConfigurator.MinorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left}

        ' format the labels using the general numeric formatter
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Brown)
        ' The pattern keeps at least one integer digit and at most two decimals, with no trailing
        ' zeros: 7 shows as "7", 0.5 as "0.5" and 0.25 as "0.25".
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator
        m_AxDarkBlue_C2.ScaleConfigurator = scaleConfigurator

        ' set the major tick style 
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkBlue
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkBlue
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkBlue

        scaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left}

        ' format the labels using the general numeric formatter
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator
        m_AxDarkCyan_C3.ScaleConfigurator = scaleConfigurator

        ' set the major tick style 
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkCyan)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkCyan
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkCyan
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkCyan

        scaleConfigurator.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Back, ChartWallType.Left}

        ' format the labels using the general numeric formatter
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkCyan)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator
        m_AxDarkGoldenrod_C4.ScaleConfigurator = scaleConfigurator

        ' set the major tick style 
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGoldenrod)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkGoldenrod
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkGoldenrod
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkGoldenrod

        ' format the labels using the general numeric formatter
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGoldenrod)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator
        m_AxDarkGray_C5.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGray)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkGray
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkGray
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkGray
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGray)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator
        m_AxDarkGreen_C6.ScaleConfigurator = scaleConfigurator

        ' set the major tick style 
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkGreen
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkGreen
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkGreen

        ' format the labels using the general numeric formatter
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator
        m_AxDarkKhaki_C7.ScaleConfigurator = scaleConfigurator

        ' set the major tick style 
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkKhaki)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkKhaki
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkKhaki
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkKhaki

        ' format the labels using the general numeric formatter
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkKhaki)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator
        m_AxDarkMagenta_C8.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkMagenta)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkMagenta
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkMagenta
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkMagenta
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkMagenta)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator
        m_AxDarkOrange_C9.ScaleConfigurator = scaleConfigurator

        ' set the major tick style 
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkOrange)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkOrange
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkOrange
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkOrange

        ' format the labels using the general numeric formatter
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkOrange)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        scaleConfigurator = New NLinearScaleConfigurator
        m_AxDarkRed_C10.ScaleConfigurator = scaleConfigurator

        ' set the major tick style 
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkRed
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkRed
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkRed

        ' format the labels using the general numeric formatter
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        ' Only equipment ID 5 gets the six extra axes C11 to C16 styled. For any other ID those
        ' axes keep whatever configurator they already had.
        If intIDequipamento = 5 Then
            scaleConfigurator = New NLinearScaleConfigurator
            m_AxDarkSalmon_C11.ScaleConfigurator = scaleConfigurator

            ' set the major tick style 
            scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkSalmon)
            scaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkSalmon
            scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkSalmon
            scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkSalmon

            ' format the labels using the general numeric formatter
            scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkSalmon)
            scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

            scaleConfigurator = New NLinearScaleConfigurator
            m_AxDarkSeaGreen_C12.ScaleConfigurator = scaleConfigurator

            ' set the major tick style 
            scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkSeaGreen)
            scaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkSeaGreen
            scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkSeaGreen
            scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkSeaGreen

            ' format the labels using the general numeric formatter
            scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkSeaGreen)
            scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

            scaleConfigurator = New NLinearScaleConfigurator
            m_AxDarkTurquoise_C13.ScaleConfigurator = scaleConfigurator

            ' set the major tick style 
            scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
            scaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkTurquoise
            scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkTurquoise
            scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkTurquoise

            ' format the labels using the general numeric formatter
            scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
            scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

            scaleConfigurator = New NLinearScaleConfigurator
            m_AxDarkViolet_C14.ScaleConfigurator = scaleConfigurator

            ' set the major tick style 
            scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkViolet)
            scaleConfigurator.RulerStyle.BorderStyle.Color = Color.DarkViolet
            scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DarkViolet
            scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DarkViolet

            ' format the labels using the general numeric formatter
            scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkViolet)
            scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

            scaleConfigurator = New NLinearScaleConfigurator
            m_AxDeepPink_C15.ScaleConfigurator = scaleConfigurator

            ' set the major tick style 
            scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.DeepPink)
            scaleConfigurator.RulerStyle.BorderStyle.Color = Color.DeepPink
            scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.DeepPink
            scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.DeepPink

            ' format the labels using the general numeric formatter
            scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DeepPink)
            scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

            scaleConfigurator = New NLinearScaleConfigurator
            m_AxLightBlue_C16.ScaleConfigurator = scaleConfigurator

            ' set the major tick style 
            scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.LightBlue)
            scaleConfigurator.RulerStyle.BorderStyle.Color = Color.LightBlue
            scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.LightBlue
            scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.LightBlue

            ' format the labels using the general numeric formatter
            scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.LightBlue)
            scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")
        End If
        ' The TEMP axis sits outside the equipment test, so it is restyled on every call, just
        ' like C1 to C10.
        scaleConfigurator = New NLinearScaleConfigurator
        m_AxMagenta_TEMP.ScaleConfigurator = scaleConfigurator
        scaleConfigurator.RulerStyle.FillStyle = New NColorFillStyle(Color.Magenta)
        scaleConfigurator.RulerStyle.BorderStyle.Color = Color.Magenta
        scaleConfigurator.InnerMajorTickStyle.LineStyle.Color = Color.Magenta
        scaleConfigurator.OuterMajorTickStyle.LineStyle.Color = Color.Magenta
        scaleConfigurator.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Magenta)
        scaleConfigurator.LabelValueFormatter = New NNumericValueFormatter("#0.##")

    End Sub

#End Region

#Region " Updates the date time scale, so that the resolution adapts "

    ''' <summary>
    ''' Returns at once while m_DateTimeScale is not yet set. Otherwise it limits the units the
    ''' scale may choose on its own to second, minute, hour and day, turns on unit-sensitive label
    ''' formatting and redraws the chart. The tick resolution can then follow the visible time span
    ''' without going below seconds or above days.
    ''' </summary>
    Private Sub UpdateDateTimeScale()
        If m_DateTimeScale Is Nothing Then
            Exit Sub
        End If

        ' The four units are listed in ascending order, from Second to Day, and copied into a
        ' typed array of the same length, indices 0 to 3.
        Dim items As New ArrayList(New Nevron.NDateTimeUnit() {Nevron.NDateTimeUnit.Second, Nevron.NDateTimeUnit.Minute, Nevron.NDateTimeUnit.Hour, Nevron.NDateTimeUnit.Day})
        Dim units() As Nevron.NDateTimeUnit = New Nevron.NDateTimeUnit(items.Count - 1) {}
        Dim i As Integer
        For i = 0 To units.Length - 1
            Try
                ' A failed cast is swallowed and leaves that array slot at the enum's default
                ' value, so the loop always fills all four slots.
                units(i) = CType(items(i), Nevron.NDateTimeUnit)
            Catch ex As Exception
            End Try
        Next i

        ' set the date time units 
        m_DateTimeScale.EnableUnitSensitiveFormatting = True
        ' Unit-sensitive formatting is switched on before the unit list is assigned, and the
        ' Refresh call below makes both take effect on screen.
        m_DateTimeScale.AutoDateTimeUnits = units

        ' update the chart 
        m_Chart.Refresh()
    End Sub

#End Region

#Region " Creates a liner series that is used with the temperature or pressure axis "


    ''' <summary>
    ''' Each call adds a new line series to m_Chart's series collection and returns it, so repeated
    ''' calls add more series rather than reuse one. UseXValues places points by their X values
    ''' instead of by their index. The border, marker outline and marker fill all take darkColor.
    ''' </summary>
    Private Function CreateLineSeries(ByVal lightColor As Color, ByVal darkColor As Color) As NLineSeries

        Dim line As NLineSeries
        line = CType(m_Chart.Series.Add(SeriesType.Line), NLineSeries)
        line.UseXValues = True
        line.BorderStyle.Color = darkColor

        ' Data labels show the point value followed by its label text. The label background plane
        ' is hidden, the arrow stroke is 0 pixels wide and the arrow is 2.5% of the parent long,
        ' in 8-point Arial.
        line.DataLabelStyle.Format = "<value> <label>"
        line.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False
        line.DataLabelStyle.ArrowStrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)
        line.DataLabelStyle.ArrowLength = New NLength(2.5F, NRelativeUnit.ParentPercentage)
        line.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8)
        line.DataLabelStyle.Visible = True
        line.InflateMargins = True
        line.MarkerStyle.Visible = True
        line.MarkerStyle.BorderStyle.Color = darkColor
        line.MarkerStyle.FillStyle = New NColorFillStyle(darkColor)
        line.MarkerStyle.PointShape = PointShape.Cylinder
        ' Marker width and height are given as 2% of the parent, so markers resize with the chart
        ' rather than keeping a fixed pixel size.
        line.MarkerStyle.Width = New NLength(2, NRelativeUnit.ParentPercentage)
        line.MarkerStyle.Height = New NLength(2, NRelativeUnit.ParentPercentage)

        Return line
    End Function
#End Region

#Region " Mostra o marcador e/ou VALOR na tela "
    ''' <summary>
    ''' Sets marker visibility and data-label visibility separately from the two flags, so any mix
    ''' is possible, such as labels without markers. It always returns Nothing.
    ''' </summary>
    Private Function MostrarMarcador_Valor(ByVal line As NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)
        line.MarkerStyle.Visible = pblnMarcador
        line.DataLabelStyle.Visible = pblnValor
        Return Nothing
    End Function
#End Region

    ''' <summary>
    ''' Start acts only when the 1 bit of gintOnLineStatus is set. Otherwise it shows a localized
    ''' message whose index is 359 plus gintLanguage (a language offset of 2 reads entry 361) and
    ''' changes nothing.
    ''' </summary>
    Private Sub cmdIniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIniciar.Click
        If (gintOnLineStatus And 1) = 0 Then
            MsgBox(GetStrings(359 + gintLanguage), vbInformation)
            Exit Sub
        End If
        ' Nothing and an empty path are tested in separate branches because reading .Length on
        ' Nothing would throw. Both cases show the same message and leave the buttons and flags
        ' unchanged.
        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr & "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' After both checks pass, Start and History are disabled while Stop is enabled. The Or
        ' sets the 4 bit and keeps the other bits, so a status of 1 becomes 5.
        cmdIniciar.Enabled = False
        cmdHistorico.Enabled = False
        cmdParar.Enabled = True
        gintOnLineStatus = gintOnLineStatus Or 4
    End Sub

    ''' <summary>
    ''' Acts only while Start is disabled, that is, after a successful Start. It re-enables Start
    ''' and History, disables Stop and clears only the 4 bit, so 5 goes back to 1. A second click
    ''' changes nothing.
    ''' </summary>
    Private Sub cmdParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParar.Click

        If cmdIniciar.Enabled = False Then
            cmdIniciar.Enabled = True
            cmdHistorico.Enabled = True
            cmdParar.Enabled = False
            gintOnLineStatus = gintOnLineStatus And Not 4
        End If

    End Sub

    ''' <summary>
    ''' Opens frmHistorico with Show, which is modeless, so this chart form stays usable while the
    ''' history form is open.
    ''' </summary>
    Private Sub cmdHistorico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHistorico.Click
        Dim intIDequipamento As Integer = 0
        Dim strNomeEquipamento As String = ""
        Call Sub_GetIDandNomeEqui(intIDequipamento, strNomeEquipamento)
        frmHistorico.Show()
    End Sub

    ''' <summary>
    ''' The X time scale is rebuilt before dtDataInicial receives the picker's new value. The same
    ''' order is used in the handlers for the final time and the final date.
    ''' </summary>
    Private Sub dtpDataInicial_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataInicial.ValueChanged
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
    ''' Rebuilds the X time scale first and then copies the picker's value into dtTimeFinal.
    ''' </summary>
    Private Sub dtpTimeFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpTimeFinal.ValueChanged
        SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeFinal = dtpTimeFinal.Value
    End Sub

    Private Sub dtpDataFinal_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dtpDataFinal.MouseDown

    End Sub

    Private Sub dtpDataFinal_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtpDataFinal.Validating

    End Sub

    ''' <summary>
    ''' Rebuilds the X time scale first and then copies the picker's value into dtDataFinal, in the
    ''' same order as the other two picker handlers.
    ''' </summary>
    Private Sub dtpDataFinal_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDataFinal.ValueChanged
        SubUpdateScalaTempoXFromDateTimePicker()
        dtDataFinal = dtpDataFinal.Value
    End Sub

End Class
