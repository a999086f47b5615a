' Sets up the trend chart form in one pass through Initialize: the chart control's look, one
' coloured vertical axis and one line series per channel, the scroll bar and print handlers, and
' arrays that index the form's per-channel controls by channel number. The equipment id returned
' by Mod_Comm.Sub_GetIDandNomeEqui picks one of two layouts: 10 channels plus ambient temperature,
' or 16 channels plus ambient temperature when the id is 5. The same id = 5 test is repeated at
' each stage so that axes, series, scale configurators and array slots stay in step, and any
' change to one branch must be matched in the others. Each axis gets its own linear scale
' configurator styled in its series' colour, and UpdateAxisAnchors and a refresh run only after
' every axis for the layout exists. The check box, text box and unit label arrays are rebuilt on
' each call and remain in fields after Initialize returns.
Partial Class frmWUI211_Chart
    Inherits System.Windows.Forms.Form

#Region "Impostazioni dell'utente"

    ''' <summary>
    ''' Inizializza l'UserControl
    ''' </summary>
    Public Sub Initialize()

        ' ---------------------------------------------------------
        'Istanzio il controllo grafico
        ' ---------------------------------------------------------
        With Me.chartControl
            ' just to get higher rendering speed, change render device to raster mode:
            .Settings.RenderDevice = Nevron.GraphicsCore.RenderDevice.GDIPlus

            ' change the background style
            .BackgroundStyle.FillStyle = New Nevron.GraphicsCore.NGradientFillStyle(Nevron.GraphicsCore.GradientStyle.Horizontal, _
                Nevron.GraphicsCore.GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

            ' add chart label and format it
            Dim Title As Nevron.Chart.NLabel = .Labels.AddHeader("Trend")
            ' TextFormat.XML makes the label treat its text as formatted markup rather than plain
            ' text; the plain "Trend" string contains no tags, so it renders as written.
            Title.TextStyle.TextFormat = Nevron.GraphicsCore.TextFormat.XML
            Title.TextStyle.FontStyle = New Nevron.GraphicsCore.NFontStyle("Palatino Linotype", 14, FontStyle.Italic)
            ' The header text is filled with a slate gray to dark slate blue gradient, and the
            ' solid white shadow set next gives it an outline against the white-to-lavender
            ' background gradient.
            Title.TextStyle.FillStyle = New Nevron.GraphicsCore.NGradientFillStyle(Color.SlateGray, Color.DarkSlateBlue)
            Title.TextStyle.StringFormatStyle.HorzAlign = Nevron.HorzAlign.Center
            Title.TextStyle.ShadowStyle.Type = Nevron.GraphicsCore.ShadowType.Solid
            Title.TextStyle.ShadowStyle.Color = Color.White

            ' The location below is given in percent of the parent, 2% of the width from the left
            ' and 2% of the height from the top, and ContentAlignment sets how the label box is
            ' placed relative to that point.
            Title.ContentAlignment = ContentAlignment.BottomRight
            Title.Location = New Nevron.GraphicsCore.NPointL(New Nevron.GraphicsCore.NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage), _
                New Nevron.GraphicsCore.NLength(2, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage))

            ' stretch the chart
            m_Chart = .Charts(0)
            ' Stretch lets the chart area fill the space it is given instead of keeping a fixed
            ' aspect ratio.
            m_Chart.BoundsMode = Nevron.GraphicsCore.BoundsMode.Stretch
            ' The chart starts 5% in from the left and 15% down, leaving the top band for the
            ' header placed at 2%.
            m_Chart.Location = New Nevron.GraphicsCore.NPointL(New Nevron.GraphicsCore.NLength(5, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage), _
                New Nevron.GraphicsCore.NLength(15, Nevron.GraphicsCore.NRelativeUnit.ParentPercentage))


            Dim idEqui As Integer
            Dim NomeEqui As String
            idEqui = 0 'invalloro variabili che devo passare x reference
            NomeEqui = ""
            ' idEqui decides the layout for the rest of this method. 5 adds channels 11 to 16 with
            ' their axes, series, controls and control array slots; any other value gives 10
            ' channels. NomeEqui is not used further here. The value 0 set above stays in effect
            ' if the call leaves idEqui unchanged, which gives the 10-channel chart.
            Mod_Comm.Sub_GetIDandNomeEqui(idEqui, NomeEqui)

            '############################################################
            'devo aggiungere tanti assi quanto è il numero dei canali
            'perchè qto può variare

            'aggiungo il primo asse
            'gli assi che devo aggiungere
            'devono essere uguali al numero di canali che devo usare
            'OCCHIO !!!


            'a meno che non sia il tempo ambiente
            'che ha gli assi di temperatura
            m_AxBrown_C1 = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryY)
            ' Channel 1 uses the chart's primary Y axis and keeps its default visibility, so it is
            ' the only channel axis this method does not hide; channel 2 takes the standard
            ' secondary Y axis and is hidden.
            m_AxDarkBlue_C2 = m_Chart.Axis(Nevron.Chart.StandardAxis.SecondaryY)
            m_AxDarkBlue_C2.Visible = False

            ' Channels 3 to 10 and ambient temperature each get a new custom vertical axis docked
            ' in the front-left zone, all created hidden; the fields keep the references so the
            ' scale configurators further down can be attached to them.
            m_AxDarkCyan_C3 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
            m_AxDarkCyan_C3.Visible = False

            m_AxDarkGoldenrod_C4 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
            m_AxDarkGoldenrod_C4.Visible = False

            m_AxDarkGray_C5 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
            m_AxDarkGray_C5.Visible = False

            m_AxDarkGreen_C6 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
            m_AxDarkGreen_C6.Visible = False

            m_AxDarkKhaki_C7 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
            m_AxDarkKhaki_C7.Visible = False

            m_AxDarkMagenta_C8 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
            m_AxDarkMagenta_C8.Visible = False

            m_AxDarkOrange_C9 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
            m_AxDarkOrange_C9.Visible = False

            m_AxDarkRed_C10 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
            m_AxDarkRed_C10.Visible = False

            ' The ambient temperature axis is added right after channel 10's and before the
            ' optional 11 to 16 axes, so its place in the creation order is the same in both
            ' layouts.
            m_AxMagenta_TEMP = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
            m_AxMagenta_TEMP.Visible = False

            ' Only for idEqui 5 are six more hidden custom axes added for channels 11 to 16. For
            ' any other id this method does not assign m_AxDarkSalmon_C11 through
            ' m_AxLightBlue_C16, so code that uses them has to follow the same layout test.
            If idEqui = 5 Then

                m_AxDarkSalmon_C11 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
                m_AxDarkSalmon_C11.Visible = False

                m_AxDarkSeaGreen_C12 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
                m_AxDarkSeaGreen_C12.Visible = False

                m_AxDarkTurquoise_C13 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
                m_AxDarkTurquoise_C13.Visible = False

                m_AxDarkViolet_C14 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
                m_AxDarkViolet_C14.Visible = False

                m_AxDeepPink_C15 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
                m_AxDeepPink_C15.Visible = False

                m_AxLightBlue_C16 = m_Chart.Axes.AddCustomAxis(Nevron.Chart.AxisOrientation.Vertical, Nevron.Chart.AxisDockZone.FrontLeft)
                m_AxLightBlue_C16.Visible = False

            End If

            'creo le serie delle linee

            'BLOCCO LINEE
            'creo una linea x ogni canale associato
            NlineCanal1 = CreateLineSeries(Color.Brown, Color.Brown)
            ' Every series here, ambient temperature included, is bound to PrimaryY, the channel 1
            ' axis; this method binds no series to its own coloured axis.
            NlineCanal1.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineCanal1.Name = "Canal 1"
            ' Only channel 1's data labels get the "#0.##" formatter, which keeps at least one
            ' integer digit and at most two decimals: 3.14159 shows as 3.14, 0.5 as 0.5 and 12 as
            ' 12. The other series keep the default label format.
            NlineCanal1.Labels.ValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")
            '-----------------

            NlineCanal2 = CreateLineSeries(Color.DarkBlue, Color.DarkBlue)
            ' Channels 2 to 10 follow the same pattern: a series coloured like its axis, bound to
            ' PrimaryY and named by channel number.
            NlineCanal2.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineCanal2.Name = "Canal 2"
            '-----------------

            NlineCanal3 = CreateLineSeries(Color.DarkCyan, Color.DarkCyan)
            NlineCanal3.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineCanal3.Name = "Canal 3"
            '-----------------

            NlineCanal4 = CreateLineSeries(Color.DarkGoldenrod, Color.DarkGoldenrod)
            NlineCanal4.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineCanal4.Name = "Canal 4"
            '-----------------

            NlineCanal5 = CreateLineSeries(Color.DarkGray, Color.DarkGray)
            NlineCanal5.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineCanal5.Name = "Canal 5"
            '-----------------

            NlineCanal6 = CreateLineSeries(Color.DarkGreen, Color.DarkGreen)
            NlineCanal6.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineCanal6.Name = "Canal 6"
            '-----------------

            NlineCanal7 = CreateLineSeries(Color.DarkKhaki, Color.DarkKhaki)
            NlineCanal7.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineCanal7.Name = "Canal 7"
            '-----------------

            NlineCanal8 = CreateLineSeries(Color.DarkMagenta, Color.DarkMagenta)
            NlineCanal8.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineCanal8.Name = "Canal 8"
            '-----------------

            NlineCanal9 = CreateLineSeries(Color.DarkOrange, Color.DarkOrange)
            NlineCanal9.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineCanal9.Name = "Canal 9"
            '-----------------

            NlineCanal10 = CreateLineSeries(Color.DarkRed, Color.DarkRed)
            NlineCanal10.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineCanal10.Name = "Canal 10"
            '-----------------
            If idEqui = 5 Then

                ' Series for channels 11 to 16 exist only when idEqui is 5, matching the axes
                ' created above; otherwise NlineCanal11 to NlineCanal16 are not set by this
                ' method.
                NlineCanal11 = CreateLineSeries(Color.DarkSalmon, Color.DarkSalmon)
                NlineCanal11.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
                NlineCanal11.Name = "Canal 11"
                '-----------------

                NlineCanal12 = CreateLineSeries(Color.DarkSeaGreen, Color.DarkSeaGreen)
                NlineCanal12.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
                NlineCanal12.Name = "Canal 12"
                '-----------------

                NlineCanal13 = CreateLineSeries(Color.DarkTurquoise, Color.DarkTurquoise)
                NlineCanal13.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
                NlineCanal13.Name = "Canal 13"
                '-----------------

                NlineCanal14 = CreateLineSeries(Color.DarkViolet, Color.DarkViolet)
                NlineCanal14.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
                NlineCanal14.Name = "Canal 14"
                '-----------------

                NlineCanal15 = CreateLineSeries(Color.DeepPink, Color.DeepPink)
                NlineCanal15.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
                NlineCanal15.Name = "Canal 15"
                '-----------------

                NlineCanal16 = CreateLineSeries(Color.LightBlue, Color.LightBlue)
                NlineCanal16.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
                NlineCanal16.Name = "Canal 16"
                '-----------------

            End If


            ' The ambient temperature series is created after any optional channel series in both
            ' layouts. Like every other series here, it is drawn in its axis colour, Magenta, and
            ' bound to PrimaryY.
            NlineTempAmb = CreateLineSeries(Color.Magenta, Color.Magenta)
            NlineTempAmb.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)
            NlineTempAmb.Name = "Temp Amb"
            '-----------------


            'alla fine aggiungo delle tacche intermedie ad tutti gli assi
            'solo se sono assi lineari e non custom
            'ed istanziare y come elemento CUSTOM IAxis
            'così posso accedere a tutte le proprietà
            '##############################################################################
            'istanzio il tipo lineare che è nel namespace Nevron.Chart
            '##############################################################################
            Dim linSC As New Nevron.Chart.NLinearScaleConfigurator
            'x istanziare tutti gli assi lineari CON I COLORI DEL SERIE
            'gli assi che devo creare
            'devono essere uguali al numero di canali che devo usare
            'anyway appena creo un asse
            '##############################################################################
            '1
            '##############################################################################
            m_AxBrown_C1.ScaleConfigurator = linSC
            ' The ruler fill, ruler border, inner and outer major ticks and label text all take
            ' the series colour, so each axis can be matched to its line by colour. Every
            ' configurator block below sets the same properties with its own colour.
            linSC.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Brown)
            linSC.RulerStyle.BorderStyle.Color = Color.Brown
            linSC.InnerMajorTickStyle.LineStyle.Color = Color.Brown
            linSC.OuterMajorTickStyle.LineStyle.Color = Color.Brown
            ' Major grid lines go on the back and left walls. The configurators for channel 1,
            ' channels 4 onward and ambient temperature set this; those for channels 2 and 3 do
            ' not, so they keep the configurator's default.
            linSC.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Left}
            linSC.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Brown)
            ' Axis labels use the same "#0.##" pattern as channel 1's data labels, for example 25
            ' shows as 25 and 1.234 as 1.23.
            linSC.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")
            ' Only channel 1's configurator sets a major tick mode; every other configurator in
            ' this method keeps its default.
            linSC.MajorTickMode = Nevron.Chart.MajorTickMode.AutoMaxCount
            '##############################################################################
            '1
            '##############################################################################
            '##############################################################################
            '2
            '##############################################################################
            linSC = New Nevron.Chart.NLinearScaleConfigurator
            ' linSC is pointed at a new configurator before each block, so the settings that
            ' follow go to this axis's configurator and not to the one built for the previous
            ' axis.
            m_AxDarkBlue_C2.ScaleConfigurator = linSC
            linSC.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkBlue)
            linSC.RulerStyle.BorderStyle.Color = Color.DarkBlue
            linSC.InnerMajorTickStyle.LineStyle.Color = Color.DarkBlue
            linSC.OuterMajorTickStyle.LineStyle.Color = Color.DarkBlue
            linSC.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkBlue)
            linSC.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")
            '##############################################################################
            '2
            '##############################################################################
            '##############################################################################
            '3
            '##############################################################################
            linSC = New Nevron.Chart.NLinearScaleConfigurator
            ' Channel 3's block, like channel 2's, has no ShowAtWalls line, so it keeps the
            ' default grid wall setting.
            m_AxDarkCyan_C3.ScaleConfigurator = linSC
            linSC.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkCyan)
            linSC.RulerStyle.BorderStyle.Color = Color.DarkCyan
            linSC.InnerMajorTickStyle.LineStyle.Color = Color.DarkCyan
            linSC.OuterMajorTickStyle.LineStyle.Color = Color.DarkCyan
            linSC.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkCyan)
            linSC.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")
            '##############################################################################
            '3
            '##############################################################################
            '##############################################################################
            '4
            '##############################################################################
            linSC = New Nevron.Chart.NLinearScaleConfigurator
            ' From channel 4 onward the blocks differ only in the colour and the axis field they
            ' configure.
            m_AxDarkGoldenrod_C4.ScaleConfigurator = linSC
            linSC.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkGoldenrod)
            linSC.RulerStyle.BorderStyle.Color = Color.DarkGoldenrod
            linSC.InnerMajorTickStyle.LineStyle.Color = Color.DarkGoldenrod
            linSC.OuterMajorTickStyle.LineStyle.Color = Color.DarkGoldenrod
            linSC.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Left}
            linSC.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkGoldenrod)
            linSC.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")
            '##############################################################################
            '4
            '##############################################################################
            '##############################################################################
            '5
            '##############################################################################
            linSC = New Nevron.Chart.NLinearScaleConfigurator
            m_AxDarkGray_C5.ScaleConfigurator = linSC
            linSC.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkGray)
            linSC.RulerStyle.BorderStyle.Color = Color.DarkGray
            linSC.InnerMajorTickStyle.LineStyle.Color = Color.DarkGray
            linSC.OuterMajorTickStyle.LineStyle.Color = Color.DarkGray
            linSC.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Left}
            linSC.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkGray)
            linSC.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")
            '##############################################################################
            '5
            '##############################################################################
            '##############################################################################
            '6
            '##############################################################################
            linSC = New Nevron.Chart.NLinearScaleConfigurator
            m_AxDarkGreen_C6.ScaleConfigurator = linSC
            linSC.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkGreen)
            linSC.RulerStyle.BorderStyle.Color = Color.DarkGreen
            linSC.InnerMajorTickStyle.LineStyle.Color = Color.DarkGreen
            linSC.OuterMajorTickStyle.LineStyle.Color = Color.DarkGreen
            linSC.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Left}
            linSC.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkGreen)
            linSC.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")
            '##############################################################################
            '6
            '##############################################################################
            '##############################################################################
            '7
            '##############################################################################
            linSC = New Nevron.Chart.NLinearScaleConfigurator
            m_AxDarkKhaki_C7.ScaleConfigurator = linSC
            linSC.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkKhaki)
            linSC.RulerStyle.BorderStyle.Color = Color.DarkKhaki
            linSC.InnerMajorTickStyle.LineStyle.Color = Color.DarkKhaki
            linSC.OuterMajorTickStyle.LineStyle.Color = Color.DarkKhaki
            linSC.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Left}
            linSC.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkKhaki)
            linSC.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")
            '##############################################################################
            '7
            '##############################################################################
            '##############################################################################
            '8
            '##############################################################################
            linSC = New Nevron.Chart.NLinearScaleConfigurator
            m_AxDarkMagenta_C8.ScaleConfigurator = linSC
            linSC.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkMagenta)
            linSC.RulerStyle.BorderStyle.Color = Color.DarkMagenta
            linSC.InnerMajorTickStyle.LineStyle.Color = Color.DarkMagenta
            linSC.OuterMajorTickStyle.LineStyle.Color = Color.DarkMagenta
            linSC.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Left}
            linSC.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkMagenta)
            linSC.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")
            '##############################################################################
            '8
            '##############################################################################
            '##############################################################################
            '9
            '##############################################################################
            linSC = New Nevron.Chart.NLinearScaleConfigurator
            m_AxDarkOrange_C9.ScaleConfigurator = linSC
            linSC.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkOrange)
            linSC.RulerStyle.BorderStyle.Color = Color.DarkOrange
            linSC.InnerMajorTickStyle.LineStyle.Color = Color.DarkOrange
            linSC.OuterMajorTickStyle.LineStyle.Color = Color.DarkOrange
            linSC.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Left}
            linSC.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkOrange)
            linSC.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")
            '##############################################################################
            '9
            '##############################################################################
            '##############################################################################
            '10
            '##############################################################################
            linSC = New Nevron.Chart.NLinearScaleConfigurator
            m_AxDarkRed_C10.ScaleConfigurator = linSC
            linSC.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkRed)
            linSC.RulerStyle.BorderStyle.Color = Color.DarkRed
            linSC.InnerMajorTickStyle.LineStyle.Color = Color.DarkRed
            linSC.OuterMajorTickStyle.LineStyle.Color = Color.DarkRed
            linSC.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Left}
            linSC.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkRed)
            linSC.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")
            '##############################################################################
            '10
            '##############################################################################

            If idEqui = 5 Then

                '##############################################################################
                '11
                '##############################################################################
                linSC = New Nevron.Chart.NLinearScaleConfigurator
                ' Configurators for channels 11 to 16 are attached only under idEqui 5, the same
                ' condition under which those axes were created; the two branches must keep the
                ' same condition, because the axis fields are not set by this method in the other
                ' layout.
                m_AxDarkSalmon_C11.ScaleConfigurator = linSC
                linSC.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkSalmon)
                linSC.RulerStyle.BorderStyle.Color = Color.DarkSalmon
                linSC.InnerMajorTickStyle.LineStyle.Color = Color.DarkSalmon
                linSC.OuterMajorTickStyle.LineStyle.Color = Color.DarkSalmon
                linSC.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Left}
                linSC.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkSalmon)
                linSC.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")
                '##############################################################################
                '11
                '##############################################################################
                '##############################################################################
                '12
                '##############################################################################
                linSC = New Nevron.Chart.NLinearScaleConfigurator
                m_AxDarkSeaGreen_C12.ScaleConfigurator = linSC
                linSC.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkSeaGreen)
                linSC.RulerStyle.BorderStyle.Color = Color.DarkSeaGreen
                linSC.InnerMajorTickStyle.LineStyle.Color = Color.DarkSeaGreen
                linSC.OuterMajorTickStyle.LineStyle.Color = Color.DarkSeaGreen
                linSC.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Left}
                linSC.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkSeaGreen)
                linSC.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")
                '##############################################################################
                '12
                '##############################################################################
                '##############################################################################
                '13
                '##############################################################################
                linSC = New Nevron.Chart.NLinearScaleConfigurator
                m_AxDarkTurquoise_C13.ScaleConfigurator = linSC
                linSC.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkTurquoise)
                linSC.RulerStyle.BorderStyle.Color = Color.DarkTurquoise
                linSC.InnerMajorTickStyle.LineStyle.Color = Color.DarkTurquoise
                linSC.OuterMajorTickStyle.LineStyle.Color = Color.DarkTurquoise
                linSC.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Left}
                linSC.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkTurquoise)
                linSC.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")
                '##############################################################################
                '13
                '##############################################################################
                '##############################################################################
                '14
                '##############################################################################
                linSC = New Nevron.Chart.NLinearScaleConfigurator
                m_AxDarkViolet_C14.ScaleConfigurator = linSC
                linSC.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkViolet)
                linSC.RulerStyle.BorderStyle.Color = Color.DarkViolet
                linSC.InnerMajorTickStyle.LineStyle.Color = Color.DarkViolet
                linSC.OuterMajorTickStyle.LineStyle.Color = Color.DarkViolet
                linSC.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Left}
                linSC.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DarkViolet)
                linSC.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")
                '##############################################################################
                '14
                '##############################################################################
                '##############################################################################
                '15
                '##############################################################################
                linSC = New Nevron.Chart.NLinearScaleConfigurator
                m_AxDeepPink_C15.ScaleConfigurator = linSC
                linSC.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DeepPink)
                linSC.RulerStyle.BorderStyle.Color = Color.DeepPink
                linSC.InnerMajorTickStyle.LineStyle.Color = Color.DeepPink
                linSC.OuterMajorTickStyle.LineStyle.Color = Color.DeepPink
                linSC.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Left}
                linSC.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.DeepPink)
                linSC.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")
                '##############################################################################
                '15
                '##############################################################################    
                '##############################################################################
                '16
                '##############################################################################
                linSC = New Nevron.Chart.NLinearScaleConfigurator
                m_AxLightBlue_C16.ScaleConfigurator = linSC
                linSC.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.LightBlue)
                linSC.RulerStyle.BorderStyle.Color = Color.LightBlue
                linSC.InnerMajorTickStyle.LineStyle.Color = Color.LightBlue
                linSC.OuterMajorTickStyle.LineStyle.Color = Color.LightBlue
                linSC.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Left}
                linSC.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.LightBlue)
                linSC.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")
                '##############################################################################
                '16
            End If
            '##############################################################################

            '##############################################################################
            'ASSE TEMP AMB
            '##############################################################################
            'asse temp amb
            linSC = New Nevron.Chart.NLinearScaleConfigurator
            ' The ambient temperature axis is configured last in both layouts, in Magenta, the
            ' same colour as its series.
            m_AxMagenta_TEMP.ScaleConfigurator = linSC
            linSC.RulerStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Magenta)
            linSC.RulerStyle.BorderStyle.Color = Color.Magenta
            linSC.InnerMajorTickStyle.LineStyle.Color = Color.Magenta
            linSC.OuterMajorTickStyle.LineStyle.Color = Color.Magenta
            linSC.MajorGridStyle.ShowAtWalls = New Nevron.Chart.ChartWallType() {Nevron.Chart.ChartWallType.Back, Nevron.Chart.ChartWallType.Left}
            linSC.LabelStyle.TextStyle.FillStyle = New Nevron.GraphicsCore.NColorFillStyle(Color.Magenta)
            ' This is the last configurator step. The UpdateAxisAnchors call and the control
            ' refresh that follow therefore run only after every axis for the chosen layout exists
            ' and has its configurator.
            linSC.LabelValueFormatter = New Nevron.Dom.NNumericValueFormatter("#0.##")
            '##############################################################################
            '##############################################################################

            'devo aggiungere l'anchor piazzato e non fisso
            UpdateAxisAnchors()

            '##############################################################################

            'istanzio i componentri grafici
            chartControl.Refresh()

            '###########################################################################################
            '###########################################################################################
            'e ci appiccico qua gli eventi handler
            '###########################################################################################
            '###########################################################################################
            axis = m_Chart.Axis(Nevron.Chart.StandardAxis.PrimaryX)
            ' The primary X axis, held in the axis field, supplies the scroll bar whose
            ' ValueChanged and Reset events are routed to this form's handlers. Each call to
            ' Initialize adds these handlers again.
            AddHandler axis.ScrollBar.ValueChanged, New EventHandler(AddressOf Me.ScrollBar_ValueChanged)
            AddHandler axis.ScrollBar.Reset, New EventHandler(AddressOf Me.ScrollBar_Reset)

            ' create and initialize the print document
            m_PrintDocument = New System.Drawing.Printing.PrintDocument
            ' m_PrintDocument is created and wired to OnPrintPage only here, so it exists only
            ' after Initialize has run.
            AddHandler m_PrintDocument.PrintPage, New System.Drawing.Printing.PrintPageEventHandler(AddressOf Me.OnPrintPage)

            '#####################################################################
            'tolgo la legenda
            '#####################################################################
            Dim legend As Nevron.Chart.NLegend = Me.chartControl.Legends(0)
            ' The first legend is hidden, so the series names set above do not appear in a legend
            ' on the chart.
            legend.Visible = False

            'INIZIALIZZARE GLI ARRAY DI CEKBOX
            'SE C'E' IL TEMP AMBIENTE NON LO METTERE NEL LOOP
            'METTERLO ALLA FINE, TANTO LO VISUALIZZO SEMPRE
            'SE C'E' LO FACCIO VEDERE QUINDI 
            'iNIZIALIZZO LA VARIABILE MAXINDICE
            Dim maxIndice As Integer
            ' maxIndice follows the idEqui = 5 test that adds channels 11 to 16: only idEqui 5
            ' gives 16; every other value, including 0, gives 10.
            If idEqui <> 5 Then
                'LE DOPPIE SONO CHECKBOX 10 + 1 PERCHE' HO
                'TEMP AMBIENTE CHE DEVE SEMPRE ESSERE PRESENTE
                'OPPURE NULLA SE IN NUMERI DI CANALI SONO 2
                maxIndice = 10
            Else
                maxIndice = 16
            End If

            Dim indice As Integer

            'creo array di checkbox 
            'della dimensione opportuna
            'perchè i valori_min_massimo sono utilizzabili
            'solo su label o textbox
            indice = 0
            ' ReDim takes an upper bound, so each of these arrays has indexes 0 to maxIndice + 1:
            ' 0 to 11 with 10 channels and 0 to 17 with 16. Index 0 is never filled, and channel n
            ' sits at index n. ReDim without Preserve builds new arrays, so any earlier contents
            ' are dropped.
            ReDim fArrayOfCheckBox(maxIndice + 1)
            ' Text boxes are sized like the check boxes so that one channel's check box and text
            ' box share an index, including the extra slot for ambient temperature.
            ReDim fArrayOfTextBox(maxIndice + 1)
            ' Unit labels get upper bound maxIndice only, 0 to 10 or 0 to 16, because there is one
            ' per channel and no ambient temperature slot.
            ReDim fArrayOfUnitLabel(maxIndice)
            'memorizzo il riferimento ai valori di setup

            fArrayOfCheckBox(1) = chkCanal_1
            ' Check box slot n holds channel n's check box.
            fArrayOfCheckBox(2) = chkCanal_2
            fArrayOfCheckBox(3) = chkCanal_3
            fArrayOfCheckBox(4) = chkCanal_4
            fArrayOfCheckBox(5) = chkCanal_5
            fArrayOfCheckBox(6) = chkCanal_6
            fArrayOfCheckBox(7) = chkCanal_7
            fArrayOfCheckBox(8) = chkCanal_8
            fArrayOfCheckBox(9) = chkCanal_9
            fArrayOfCheckBox(10) = chkCanal_10
            ' Ambient temperature is placed in slot 11 first. When idEqui is 5, slot 11 is
            ' overwritten by channel 11 and ambient temperature moves to 17, so it always sits in
            ' the slot after the last channel filled.
            fArrayOfCheckBox(11) = chkTempAmb
            ' In the 16-channel layout the six extra check boxes are stored and made visible; in
            ' the 10-channel layout this method does not change their visibility.
            If idEqui = 5 Then

                fArrayOfCheckBox(11) = chkCanal_11
                fArrayOfCheckBox(12) = chkCanal_12
                fArrayOfCheckBox(13) = chkCanal_13
                fArrayOfCheckBox(14) = chkCanal_14
                fArrayOfCheckBox(15) = chkCanal_15
                fArrayOfCheckBox(16) = chkCanal_16
                fArrayOfCheckBox(17) = chkTempAmb

                ' Only channels 11 to 16 are made visible here; this method leaves the visibility
                ' of channels 1 to 10 and ambient temperature unchanged.
                fArrayOfCheckBox(11).Visible = True
                fArrayOfCheckBox(12).Visible = True
                fArrayOfCheckBox(13).Visible = True
                fArrayOfCheckBox(14).Visible = True
                fArrayOfCheckBox(15).Visible = True
                fArrayOfCheckBox(16).Visible = True

            End If

            'Analogico
            fArrayOfTextBox(1) = txtCanal_1
            ' Text boxes follow the same slot scheme as the check boxes, channel n at index n.
            fArrayOfTextBox(2) = txtCanal_2
            fArrayOfTextBox(3) = txtCanal_3
            fArrayOfTextBox(4) = txtCanal_4
            fArrayOfTextBox(5) = txtCanal_5
            fArrayOfTextBox(6) = txtCanal_6
            fArrayOfTextBox(7) = txtCanal_7
            fArrayOfTextBox(8) = txtCanal_8
            fArrayOfTextBox(9) = txtCanal_9
            fArrayOfTextBox(10) = txtCanal_10
            ' Ambient temperature is placed at 11, as with the check boxes. With idEqui 5 that
            ' slot is overwritten by channel 11 and ambient temperature moves to 17.
            fArrayOfTextBox(11) = txtTempAmb
            If idEqui = 5 Then

                fArrayOfTextBox(11) = txtCanal_11
                fArrayOfTextBox(12) = txtCanal_12
                fArrayOfTextBox(13) = txtCanal_13
                fArrayOfTextBox(14) = txtCanal_14
                fArrayOfTextBox(15) = txtCanal_15
                fArrayOfTextBox(16) = txtCanal_16
                fArrayOfTextBox(17) = txtTempAmb

                ' As with the check boxes, only the channel 11 to 16 text boxes are made visible,
                ' and only in the 16-channel layout.
                fArrayOfTextBox(11).Visible = True
                fArrayOfTextBox(12).Visible = True
                fArrayOfTextBox(13).Visible = True
                fArrayOfTextBox(14).Visible = True
                fArrayOfTextBox(15).Visible = True
                fArrayOfTextBox(16).Visible = True

            End If


            'lables unit
            fArrayOfUnitLabel(1) = lblUnit_1
            ' Unit labels fill 1 to 10 in both layouts. An index 11 in the 10-channel layout would
            ' fall outside the array sized to maxIndice 10.
            fArrayOfUnitLabel(2) = lblUnit_2
            fArrayOfUnitLabel(3) = lblUnit_3
            fArrayOfUnitLabel(4) = lblUnit_4
            fArrayOfUnitLabel(5) = lblUnit_5
            fArrayOfUnitLabel(6) = lblUnit_6
            fArrayOfUnitLabel(7) = lblUnit_7
            fArrayOfUnitLabel(8) = lblUnit_8
            fArrayOfUnitLabel(9) = lblUnit_9
            fArrayOfUnitLabel(10) = lblUnit_10
            If idEqui = 5 Then

                ' Unit labels 11 to 16 are stored only for idEqui 5. Unlike the check boxes and
                ' text boxes, they are not made visible by this method.
                fArrayOfUnitLabel(11) = lblUnit_11
                fArrayOfUnitLabel(12) = lblUnit_12
                fArrayOfUnitLabel(13) = lblUnit_13
                fArrayOfUnitLabel(14) = lblUnit_14
                fArrayOfUnitLabel(15) = lblUnit_15
                fArrayOfUnitLabel(16) = lblUnit_16

            End If

        End With

    End Sub

#End Region
End Class
