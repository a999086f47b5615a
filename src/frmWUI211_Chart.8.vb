' Styles the trend chart and runs its capture controls. AjusteScalaEixos gives each Y axis its own
' linear scale configurator in one colour, and adds six more axes only for equipment ID 5.
' UpdateDateTimeScale sets the unit steps of the date-time X axis. CreateLineSeries adds one
' styled line series to m_Chart, and MostrarMarcador_Valor later switches its markers and labels.
' The Start and Stop buttons share state through bit 4 of the global gintOnLineStatus and through
' the Enabled flags of the three buttons. Each of the three date pickers calls
' SubUpdateScalaTempoXFromDateTimePicker and then copies its value into a form field.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Font
Imports Nevron.Chart
Imports Nevron.GraphicsCore
Imports Nevron.Dom
Imports Nevron.Chart.SVG

Partial Public Class frmWUI211_Chart
    Inherits System.Windows.Forms.Form

#Region "Formatação dos eixos"
    ''' <summary>
    ''' Builds a new NLinearScaleConfigurator for each colour-coded axis and sets its ruler, inner
    ''' and outer major ticks and label text to that axis's colour. Each axis gets a fresh instance
    ''' because assigning one object to several axes would let a later colour change recolour all of
    ''' them.
    ''' </summary>
    Private Sub AjusteScalaEixos()
        Dim intIdEquip As Integer = 0
        Dim strNomeEquip As String = ""
        ' intIdEquip starts at 0, and it is compared with 5 further down. Unless this call writes
        ' a new value into it, the axes from C11 to C16 are left unconfigured.
        Sub_GetIDandNomeEqui(intIdEquip, strNomeEquip)
        Dim linearScaleConfig As Nevron.Chart.NLinearScaleConfigurator
        linearScaleConfig = New Nevron.Chart.NLinearScaleConfigurator
        m_AxBrown_C1.ScaleConfigurator = linearScaleConfig
        linearScaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.Brown)
        linearScaleConfig.RulerStyle.BorderStyle.Color = Color.Brown
        linearScaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.Brown
        linearScaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.Brown
        ' Only the first axis shows its minor grid lines, on the floor and back walls. C2 and C3
        ' show their major grid there instead, and the remaining axes set no grid walls at all.
        linearScaleConfig.MinorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Floor, ChartWallType.Back}
        linearScaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Brown)
        ' The pattern keeps at least one integer digit and at most two optional decimals,
        ' following .NET custom numeric format rules. For example, 3.14159 shows as "3.14", 0.5 as
        ' "0.5" and 12 as "12".
        linearScaleConfig.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        linearScaleConfig = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkBlue_C2.ScaleConfigurator = linearScaleConfig
        linearScaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        linearScaleConfig.RulerStyle.BorderStyle.Color = Color.DarkBlue
        linearScaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.DarkBlue
        linearScaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.DarkBlue
        linearScaleConfig.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Floor, ChartWallType.Back}
        linearScaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkBlue)
        linearScaleConfig.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        linearScaleConfig = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkCyan_C3.ScaleConfigurator = linearScaleConfig
        linearScaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkCyan)
        linearScaleConfig.RulerStyle.BorderStyle.Color = Color.DarkCyan
        linearScaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.DarkCyan
        linearScaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.DarkCyan
        linearScaleConfig.MajorGridStyle.ShowAtWalls = New ChartWallType() {ChartWallType.Floor, ChartWallType.Back}
        linearScaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkCyan)
        linearScaleConfig.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        linearScaleConfig = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkGoldenrod_C4.ScaleConfigurator = linearScaleConfig
        linearScaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGoldenrod)
        linearScaleConfig.RulerStyle.BorderStyle.Color = Color.DarkGoldenrod
        linearScaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.DarkGoldenrod
        linearScaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.DarkGoldenrod
        linearScaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGoldenrod)
        linearScaleConfig.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        linearScaleConfig = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkGray_C5.ScaleConfigurator = linearScaleConfig
        linearScaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGray)
        linearScaleConfig.RulerStyle.BorderStyle.Color = Color.DarkGray
        linearScaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.DarkGray
        linearScaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.DarkGray
        linearScaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGray)
        linearScaleConfig.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        linearScaleConfig = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkGreen_C6.ScaleConfigurator = linearScaleConfig
        linearScaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        linearScaleConfig.RulerStyle.BorderStyle.Color = Color.DarkGreen
        linearScaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.DarkGreen
        linearScaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.DarkGreen
        linearScaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkGreen)
        linearScaleConfig.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        linearScaleConfig = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkKhaki_C7.ScaleConfigurator = linearScaleConfig
        linearScaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkKhaki)
        linearScaleConfig.RulerStyle.BorderStyle.Color = Color.DarkKhaki
        linearScaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.DarkKhaki
        linearScaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.DarkKhaki
        linearScaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkKhaki)
        linearScaleConfig.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        linearScaleConfig = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkMagenta_C8.ScaleConfigurator = linearScaleConfig
        linearScaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkMagenta)
        linearScaleConfig.RulerStyle.BorderStyle.Color = Color.DarkMagenta
        linearScaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.DarkMagenta
        linearScaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.DarkMagenta
        linearScaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkMagenta)
        linearScaleConfig.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        linearScaleConfig = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkOrange_C9.ScaleConfigurator = linearScaleConfig
        linearScaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkOrange)
        linearScaleConfig.RulerStyle.BorderStyle.Color = Color.DarkOrange
        linearScaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.DarkOrange
        linearScaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.DarkOrange
        linearScaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkOrange)
        linearScaleConfig.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        linearScaleConfig = New Nevron.Chart.NLinearScaleConfigurator
        m_AxDarkRed_C10.ScaleConfigurator = linearScaleConfig
        linearScaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        linearScaleConfig.RulerStyle.BorderStyle.Color = Color.DarkRed
        linearScaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.DarkRed
        linearScaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.DarkRed
        linearScaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkRed)
        linearScaleConfig.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        ' The extra axes C11 through C16 are styled only when the equipment ID is exactly 5. For
        ' any other ID they keep whatever scale configurator they already had.
        If (intIdEquip = 5) Then
            linearScaleConfig = New Nevron.Chart.NLinearScaleConfigurator
            m_AxDarkSalmon_C11.ScaleConfigurator = linearScaleConfig
            linearScaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkSalmon)
            linearScaleConfig.RulerStyle.BorderStyle.Color = Color.DarkSalmon
            linearScaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.DarkSalmon
            linearScaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.DarkSalmon
            linearScaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkSalmon)
            linearScaleConfig.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

            linearScaleConfig = New Nevron.Chart.NLinearScaleConfigurator
            m_AxDarkSeaGreen_C12.ScaleConfigurator = linearScaleConfig
            linearScaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkSeaGreen)
            linearScaleConfig.RulerStyle.BorderStyle.Color = Color.DarkSeaGreen
            linearScaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.DarkSeaGreen
            linearScaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.DarkSeaGreen
            linearScaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkSeaGreen)
            linearScaleConfig.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

            linearScaleConfig = New Nevron.Chart.NLinearScaleConfigurator
            m_AxDarkTurquoise_C13.ScaleConfigurator = linearScaleConfig
            linearScaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
            linearScaleConfig.RulerStyle.BorderStyle.Color = Color.DarkTurquoise
            linearScaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.DarkTurquoise
            linearScaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.DarkTurquoise
            linearScaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkTurquoise)
            linearScaleConfig.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

            linearScaleConfig = New Nevron.Chart.NLinearScaleConfigurator
            m_AxDarkViolet_C14.ScaleConfigurator = linearScaleConfig
            linearScaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DarkViolet)
            linearScaleConfig.RulerStyle.BorderStyle.Color = Color.DarkViolet
            linearScaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.DarkViolet
            linearScaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.DarkViolet
            linearScaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DarkViolet)
            linearScaleConfig.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

            linearScaleConfig = New Nevron.Chart.NLinearScaleConfigurator
            m_AxDeepPink_C15.ScaleConfigurator = linearScaleConfig
            linearScaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.DeepPink)
            linearScaleConfig.RulerStyle.BorderStyle.Color = Color.DeepPink
            linearScaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.DeepPink
            linearScaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.DeepPink
            linearScaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.DeepPink)
            linearScaleConfig.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

            linearScaleConfig = New Nevron.Chart.NLinearScaleConfigurator
            m_AxLightBlue_C16.ScaleConfigurator = linearScaleConfig
            linearScaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.LightBlue)
            linearScaleConfig.RulerStyle.BorderStyle.Color = Color.LightBlue
            linearScaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.LightBlue
            linearScaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.LightBlue
            linearScaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.LightBlue)
            linearScaleConfig.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

        End If

        ' The TEMP axis sits outside the equipment check, so it is styled for every equipment ID,
        ' in the same way as C1 to C10.
        linearScaleConfig = New Nevron.Chart.NLinearScaleConfigurator
        m_AxMagenta_TEMP.ScaleConfigurator = linearScaleConfig
        linearScaleConfig.RulerStyle.FillStyle = New NColorFillStyle(Color.Magenta)
        linearScaleConfig.RulerStyle.BorderStyle.Color = Color.Magenta
        linearScaleConfig.InnerMajorTickStyle.LineStyle.Color = Color.Magenta
        linearScaleConfig.OuterMajorTickStyle.LineStyle.Color = Color.Magenta
        linearScaleConfig.LabelStyle.TextStyle.FillStyle = New NColorFillStyle(Color.Magenta)
        linearScaleConfig.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")

    End Sub

    ''' <summary>
    ''' Sets the units the date-time X axis may step through when it chooses its labels
    ''' automatically, then redraws the chart so the change becomes visible.
    ''' </summary>
    Private Sub UpdateDateTimeScale()
        ' Returns without doing anything until m_DateTimeScale has been assigned, so the property
        ' writes below never run on a null reference.
        If m_DateTimeScale Is Nothing Then
            Exit Sub
        End If

        ' The four units are listed from finest to coarsest, second, minute, hour and day. The
        ' loop below then copies them, in that order, into a typed array for the scale.
        Dim units As New ArrayList(New Nevron.NDateTimeUnit() {Nevron.NDateTimeUnit.Second, Nevron.NDateTimeUnit.Minute, Nevron.NDateTimeUnit.Hour, Nevron.NDateTimeUnit.Day})
        ' The upper bound is units.Count - 1, so the array holds one slot per unit in the list.
        Dim arrayUnits(units.Count - 1) As Nevron.NDateTimeUnit
        Dim i As Integer
        ' The loop runs over indexes 0 to 3, and each ArrayList element is cast back to
        ' NDateTimeUnit because ArrayList stores its items as Object.
        For i = 0 To (arrayUnits.Length - 1)
            Try
                arrayUnits(i) = CType(units(i), Nevron.NDateTimeUnit)
            Catch ex As Exception

            End Try
        Next i
        ' With unit-sensitive formatting enabled, the label format follows the unit the scale
        ' picks, so the labels can differ from one unit to another.
        m_DateTimeScale.EnableUnitSensitiveFormatting = True
        ' AutoDateTimeUnits receives the units built above, from second to day.
        m_DateTimeScale.AutoDateTimeUnits = arrayUnits

        ' The scale properties are changed without any redraw, so this Refresh makes the chart
        ' draw again with the new units.
        m_Chart.Refresh()
    End Sub

    '' Neste método, uma linha do Tipo "display line" é criada
    Private Function CreateLineSeries(ByVal lightColor As Color, _
        ByVal darkColor As Color) As NLineSeries

        ' Each call adds a new series to m_Chart.Series and returns it. Calling it twice leaves
        ' two series on the chart, and the caller keeps the returned reference for later styling.
        Dim series As NLineSeries
        series = m_Chart.Series.Add(SeriesType.Line)

        'Configuração das Series

        series.UseXValues = True

        ' The line border and, further down, the marker border and fill all use darkColor.
        series.BorderStyle.Color = darkColor

        '' Configuração dos valores na Series ( Eixo de Y )

        series.DataLabelStyle.Format = "<value> <label>"

        ' The data labels get no backplane, so only their text appears next to each point.
        series.DataLabelStyle.TextStyle.BackplaneStyle.Visible = False

        '' Configuração do Style da série de dados

        series.DataLabelStyle.ArrowStrokeStyle.Width = New NLength(0, NGraphicsUnit.Pixel)

        ' The label arrow is set to 2.5 percent of the parent size, and its stroke was given zero
        ' pixel width just above.
        series.DataLabelStyle.ArrowLength = New NLength( _
            2.5!, _
            NRelativeUnit.ParentPercentage)

        ' Configuração do Estilo da Letra dos Valores Y na Série de Linha

        series.DataLabelStyle.TextStyle.FontStyle = New NFontStyle("Arial", 8)

        ' Data labels and markers both start out visible. MostrarMarcador_Valor can hide either
        ' one later without rebuilding the series.
        series.DataLabelStyle.Visible = True

        ' InflateMargins lets the series widen the plot margins so that markers and labels at the
        ' edge points have room.
        series.InflateMargins = True

        series.MarkerStyle.Visible = True

        series.MarkerStyle.BorderStyle.Color = darkColor

        series.MarkerStyle.FillStyle = New NColorFillStyle(darkColor)

        ' Each marker is a cylinder whose width and height are 2 percent of the parent, so the
        ' markers grow and shrink with the chart.
        series.MarkerStyle.PointShape = PointShape.Cylinder

        series.MarkerStyle.Width = New NLength( _
            2, _
            NRelativeUnit.ParentPercentage)

        series.MarkerStyle.Height = New NLength( _
            2, _
            NRelativeUnit.ParentPercentage)

        Return series
    End Function

    ''' <summary>
    ''' Sets the marker visibility and the data label visibility of one series independently. For
    ''' example, passing True and False keeps the points marked but hides their value labels.
    ''' </summary>
    Private Function MostrarMarcador_Valor(ByVal line As NLineSeries, ByVal pblnMarcador As Boolean, ByVal pblnValor As Boolean)
        line.MarkerStyle.Visible = pblnMarcador
        line.DataLabelStyle.Visible = pblnValor


    End Function

#End Region
#Region "Rotinas de Tempo"
    ' Evento do botao Iniciar a Captura de Dados On Line
    '
    Private Sub cmdIniciar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdIniciar.Click
        ' Capture can start only while bit 1 of gintOnLineStatus is set. With the status at 0 or
        ' 4, for instance, a message is shown and nothing changes. The message index is offset by
        ' gintLanguage, so language 2 reads string 361.
        If ((gintOnLineStatus And 1) = 0) Then
            Call MsgBox(GetStrings(359 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The Nothing test comes first because reading Length on a null string would throw. Only a
        ' string that is present is then checked for zero length.
        If IsNothing(gstructDadosTrend.strPathFileHistoricoTrend) Then
            MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr & _
                            "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            If gstructDadosTrend.strPathFileHistoricoTrend.Length = 0 Then
                MsgBox("É necessário selecionar um arquivo para armazenar os dados do TREND." & vbLf & vbCr & _
                                "Favor clicar no botão 'Histórico' e selecionar um arquivo.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If
        ' Once capture starts, Start and History are disabled and Stop is enabled. These Enabled
        ' states are the only guard cmdParar_Click checks.
        Me.cmdIniciar.Enabled = False
        Me.cmdHistorico.Enabled = False
        Me.cmdParar.Enabled = True
        ' Bit 4 is set without touching the other bits. For example, a status of 1 becomes 5.
        gintOnLineStatus = gintOnLineStatus Or 4
    End Sub

    ' Evento do botao Parar a Captura de Dados On Line
    '
    Private Sub cmdParar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdParar.Click

        ' While Start is still enabled, capture is not running, so a Stop click does nothing.
        If Me.cmdIniciar.Enabled = True Then
            Exit Sub
        End If

        Me.cmdIniciar.Enabled = True
        Me.cmdHistorico.Enabled = True
        Me.cmdParar.Enabled = False
        ' Bit 4 is cleared with a mask and the other bits are kept. For example, a status of 5
        ' goes back to 1, which is the value cmdIniciar_Click needs before it can start again.
        gintOnLineStatus = gintOnLineStatus And (Not 4)
    End Sub

    ' Evento do botao para definir um arquivo onde armazenar historico dos dados
    '
    Private Sub cmdHistorico_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHistorico.Click
        Dim intIdEquip As Integer = 0
        Dim strNomeEquip As String = ""
        ' The ID and name returned here are not used before the history form opens.
        Sub_GetIDandNomeEqui(intIdEquip, strNomeEquip)
        ' Show opens the history form without blocking, so this handler returns at once.
        frmHistorico.Show()
    End Sub


    ''' <summary>
    ''' The scale update runs before dtDataInicial is assigned, so the field holds the new picker
    ''' value only after that call returns.
    ''' </summary>
    Private Sub dtpDataInicial_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dtpDataInicial.ValueChanged
        ' Atualizar período do TREND
        SubUpdateScalaTempoXFromDateTimePicker()
        dtDataInicial = dtpDataInicial.Value
    End Sub

    Private Sub dtpTimeFinal_CausesValidationChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dtpTimeFinal.CausesValidationChanged

    End Sub

    Private Sub dtpTimeFinal_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dtpTimeFinal.Enter

    End Sub

    Private Sub dtpTimeFinal_Invalidated(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.InvalidateEventArgs) Handles dtpTimeFinal.Invalidated

    End Sub

    ''' <summary>
    ''' As with the start date, the X scale update runs first and dtTimeFinal is written only
    ''' afterwards.
    ''' </summary>
    Private Sub dtpTimeFinal_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dtpTimeFinal.ValueChanged
        ' Atualizar período do TREND
        SubUpdateScalaTempoXFromDateTimePicker()
        dtTimeFinal = dtpTimeFinal.Value
    End Sub

    ' Eventos de mudança dos parametros de captura
    '
    Private Sub dtpDataFinal_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles dtpDataFinal.MouseDown

    End Sub

    Private Sub dtpDataFinal_Validating(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles dtpDataFinal.Validating

    End Sub

    ''' <summary>
    ''' The end date follows the same order, calling the scale update first and then storing the
    ''' picker value in dtDataFinal.
    ''' </summary>
    Private Sub dtpDataFinal_ValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles dtpDataFinal.ValueChanged
        ' Atualizar período do TREND
        SubUpdateScalaTempoXFromDateTimePicker()
        dtDataFinal = dtpDataFinal.Value
    End Sub


#End Region
End Class
