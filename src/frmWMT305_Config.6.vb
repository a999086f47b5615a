Option Compare Text

Imports System.IO.Ports
Imports System.Threading.Thread
Imports System.Management
Imports System.ComponentModel
Imports Garravel.cWMT305
Imports GarraVel.clsComm
Imports System.Security
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports Nevron.Dom
Imports Garravel.clsLeitoraSensor
Imports Garravel.GeradorDataSet
Imports MathNet.Numerics
Imports MathNet.Numerics.LinearRegression

Partial Public Class frmWMT305_Config
    Inherits System.Windows.Forms.Form

    Public Sub LoadChartDefasagem_RF2()
        MdiParent = frmMain

        Chart_Defasagem_RF2 = ChartControl_Defasagem_RF2.Charts(0)
        ChartControl_Defasagem_RF2.Settings.RenderDevice = RenderDevice.GDI
        ChartControl_Defasagem_RF2.BackgroundStyle.FillStyle = New NGradientFillStyle(GradientStyle.Horizontal, GradientVariant.Variant2, Color.White, Color.FromArgb(234, 234, 244))

        m_Legend_Defasagem_RF2 = ChartControl_Defasagem_RF2.Legends(0)
        m_Legend_Defasagem_RF2.Data.ExpandMode = LegendExpandMode.RowsFixed
        m_Legend_Defasagem_RF2.SetPredefinedLegendStyle(PredefinedLegendStyle.Top)

        ' y_axis_config configures the PrimaryY axis, which carries Brix. x_axis_config below
        ' configures PrimaryX, which carries phase.
        Dim y_axis_config As NStandardScaleConfigurator = CType(Chart_Defasagem_RF2.Axis(StandardAxis.PrimaryY).ScaleConfigurator, NStandardScaleConfigurator)
        y_axis_config.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 270.0F)
        y_axis_config.Title.Text = "BRIX"
        y_axis_config.LabelValueFormatter = New NNumericValueFormatter("#0.##")

        Dim x_axis_config As NStandardScaleConfigurator = CType(Chart_Defasagem_RF2.Axis(StandardAxis.PrimaryX).ScaleConfigurator, NStandardScaleConfigurator)
        x_axis_config.Title.Angle = New NScaleLabelAngle(ScaleLabelAngleMode.View, 0.0F)
        x_axis_config.Title.Text = "FASE (mV)"

        CType(Chart_Defasagem_RF2, NContentPanel).BoundsMode = BoundsMode.Stretch

        ' This is the same PrimaryY configurator, cast to its linear type to set the dotted major
        ' grid on the back wall.
        Dim linearScaleConfigurator As NLinearScaleConfigurator = CType(Chart_Defasagem_RF2.Axis(StandardAxis.PrimaryY).ScaleConfigurator, NLinearScaleConfigurator)
        linearScaleConfigurator.MajorGridStyle.LineStyle.Pattern = LinePattern.Dot
        linearScaleConfigurator.MajorGridStyle.SetShowAtWall(ChartWallType.Back, True)

        line_Defasagem_RF2 = CType(Chart_Defasagem_RF2.Series.Add(SeriesType.SmoothLine), NSmoothLineSeries)
        line_Defasagem_RF2.Name = "Brix Estimado"
        line_Defasagem_RF2.Legend.Mode = SeriesLegendMode.Series
        line_Defasagem_RF2.BorderStyle.Color = Color.Indigo
        line_Defasagem_RF2.BorderStyle.Width = New NLength(2, NGraphicsUnit.Pixel)
        line_Defasagem_RF2.FillStyle = New NColorFillStyle(Color.Indigo)
        ' UseXValues places each estimate at its measured phase instead of at its index.
        line_Defasagem_RF2.UseXValues = True
        line_Defasagem_RF2.UseZValues = False
        line_Defasagem_RF2.DataLabelStyle.Visible = False
        line_Defasagem_RF2.MarkerStyle.Visible = True
        line_Defasagem_RF2.MarkerStyle.PointShape = PointShape.Cylinder
        line_Defasagem_RF2.MarkerStyle.BorderStyle.Color = Color.Indigo
        line_Defasagem_RF2.MarkerStyle.AutoDepth = False
        line_Defasagem_RF2.MarkerStyle.Width = New NLength(1.4F, NRelativeUnit.ParentPercentage)
        line_Defasagem_RF2.MarkerStyle.Height = New NLength(1.4F, NRelativeUnit.ParentPercentage)
        line_Defasagem_RF2.MarkerStyle.Depth = New NLength(1.4F, NRelativeUnit.ParentPercentage)

        Point_Defasagem_RF2 = CType(Chart_Defasagem_RF2.Series.Add(SeriesType.Point), NPointSeries)
        Point_Defasagem_RF2.Name = "Brix medido"
        Point_Defasagem_RF2.Size = New NLength(2, NRelativeUnit.ParentPercentage)
        Point_Defasagem_RF2.PointShape = PointShape.Ellipse
        Point_Defasagem_RF2.FillStyle = New NColorFillStyle(Color.Yellow)
        Point_Defasagem_RF2.BorderStyle.Color = Color.DarkBlue
        Point_Defasagem_RF2.DataLabelStyle.Visible = False
        Point_Defasagem_RF2.UseXValues = True
        ' The fit runs at load only while optSinalDefasagem_RF2 is checked.
        If optSinalDefasagem_RF2.Checked = True Then RegressaoDefasagem_RF2()
        ChartControl_Defasagem_RF2.Controller.Tools.Add(New NTooltipTool)
    End Sub

    Sub TesteRegressaoDefasagem()
        Dim x As Double() = {1, 2, 3, 4, 5, 6, 7}
        Dim y As Double() = {1, 2, 3, 4, 5, 6, 7}
        Dim SimpleRegression As Double = MathNet.Numerics.LinearRegression.SimpleRegression.Fit(x, y).Item1
        Dim SimpleRegression_Raiz As Double = MathNet.Numerics.LinearRegression.SimpleRegression.Fit(x, y).Item2
        Dim PolynomialRegression_4 As Double = CDbl(Polynomial.Fit(x, y, 3, DirectRegressionMethod.QR).Coefficients.GetValue(1))

        Dim xteste As Double() = {10, 20, 30}
        Dim yteste As Double() = {15, 20, 25}
        Dim r As Tuple(Of Double, Double) = Fit.Line(xteste, yteste)
        Dim c0 As Double = r.Item1
        Dim c1 As Double = r.Item2
        Dim formasol As Double() = Fit.Polynomial(xteste, yteste, 1, DirectRegressionMethod.QR)


        Dim xexemplo As Double() = {1, 2, 3, 4, 5, 6, 7}
        Dim yexemplo As Double() = {7, 8, 9, 10, 11, 12, 45}
        Dim coefCubicaExemplo As Double() = Fit.Polynomial(xexemplo, yexemplo, 3, DirectRegressionMethod.QR)


        Dim coefRetaTeste As Double() = Fit.Polynomial(xteste, yteste, 1, DirectRegressionMethod.QR)
        Dim r2Exemplo As Double = GoodnessOfFit.CoefficientOfDetermination(xexemplo, yexemplo)


        Try
            '"////// Análise gráfica/////
            Point_Defasagem.Values.Clear()
            For i As Integer = 0 To dgViewLinDefasagem_RF1.Rows.Count - 1
                ' ReDim Preserve per row leaves ffase and fbrix_fase exactly as long as the grid
                ' row count.
                ReDim Preserve ffase(i)
                ffase(i) = dgViewLinDefasagem_RF1.Rows(i).Cells(1).Value
                ReDim Preserve fbrix_fase(i)
                fbrix_fase(i) = dgViewLinDefasagem_RF1.Rows(i).Cells(2).Value
                Point_Defasagem.AddDataPoint(New NDataPoint(ffase(i), fbrix_fase(i), "P" & i))
                Point_Defasagem.InteractivityStyles.Add(i, New NInteractivityStyle("Valor " & Point_Defasagem.Values.GetValueForIndex(i), CursorType.Custom))
            Next i

            ' Tools are cleared before adding, so repeated runs do not stack tooltip and cursor
            ' tools.
            ChartControl_Defasagem.Controller.Tools.Clear()

            Dim tooltip = New NTooltipTool()
            tooltip.AutoPopDelay = 5000
            tooltip.ReshowDelay = 1000
            tooltip.InitialDelay = 500

            ChartControl_Defasagem.Controller.Tools.Add(tooltip)

            ' Crie uma ferramenta de cursor para que os tooltips possam ser exibidos
            Dim cursorTool = New NCursorTool()
            ChartControl_Defasagem.Controller.Tools.Add(cursorTool)


            '############################# RF2 ####################################

            Dim lin() As Double
            Dim terSol() As Double
            Dim linExemplo() As Double


            ' Fit.Polynomial returns coefficients lowest power first: terSol(0) is the constant
            ' and terSol(4) multiplies phase to the fourth power.
            terSol = Fit.Polynomial(ffase, fbrix_fase, 4, DirectRegressionMethod.QR)
            Dim terSol_raiz As Tuple(Of Double, Double) = Fit.Line(ffase, fbrix_fase)
            linExemplo = Fit.Polynomial(ffase, fbrix_fase, 4, DirectRegressionMethod.QR)


            For j As Integer = 0 To ffase.Length - 1
                ReDim Preserve lin(j)
                lin(j) = terSol(4) * Math.Pow(ffase(j), 4.0) + terSol(3) * Math.Pow(ffase(j), 3.0) + terSol(2) * Math.Pow(ffase(j), 2.0) + terSol(1) * Math.Pow(ffase(j), 1.0) + terSol(0)
            Next

            'Cálculo do R²
            Dim R_2 As Double
            R_2 = GoodnessOfFit.CoefficientOfDetermination(lin, fbrix_fase)


            '###########_________________________________________################

            line_Defasagem.Values.Clear()
            line_Defasagem.XValues.Clear()
            For ix As Integer = 0 To ffase.Length - 1
                line_Defasagem.Values.Add(lin(ix))
                line_Defasagem.XValues.Add(ffase(ix))
                line_Defasagem.InteractivityStyles.Add(ix, New NInteractivityStyle("Valor " & Math.Round(line_Defasagem.Values.GetValueForIndex(ix), 2), CursorType.Custom))
            Next
            ' Cleared again, and the same tooltip and cursor instances are re-added after the line
            ' series is filled.
            ChartControl_Defasagem.Controller.Tools.Clear()

            tooltip.AutoPopDelay = 5000
            tooltip.ReshowDelay = 1000
            tooltip.InitialDelay = 500

            ChartControl_Defasagem.Controller.Tools.Add(tooltip)
            ChartControl_Defasagem.Controller.Tools.Add(cursorTool)

            line_Defasagem.UseXValues = True
            line_Defasagem.DisplayOnAxis(StandardAxis.PrimaryY, True)

            ChartControl_Defasagem.Refresh()
            ' Coeficientes da Equação
            txtCoef_a_Def.Text = Math.Round(terSol(4), 3)
            txtCoef_b_Def.Text = Math.Round(terSol(3), 3)
            txtCoef_c_Def.Text = Math.Round(terSol(2), 3)
            txtCoef_d_Def.Text = Math.Round(terSol(1), 3)
            txtCoef_e_Def.Text = Math.Round(terSol(0), 3)
            txtCoefR2_Def.Text = Math.Round(R_2, 5)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fits orders 1 to 3 to the RF2 grid and selects the order with the highest R². The data must
    ''' be followed by a (0, 0) row; without one, Eq_SelecRF2 stays -1 and the two-point message is
    ''' shown.
    ''' </summary>
    Function Funbln_CalcularMelhorCurvaDefasagem_RF2() As Boolean
        Dim bln_sucesso As Boolean = 0
        'Equação Selecionada
        Dim Eq_SelecRF2 As Integer = -1
        'Coeficiente de detrminação
        Dim R2_RF2 As Single = 0
        ' Starts at 0, so only orders with R² above zero can be chosen. If none is, EqSucesso_RF2
        ' stays at order 1, which fits equal Brix values exactly.
        Dim R2_Max_RF2 As Single = 0
        Dim EqSucesso_RF2 As Integer = 1
        Try
            'Executa a Regressão DE ACORDO COM A EQUAÇÃO_____________________________________________________________
            Dim ix1_RF2 As Integer = 0
            Dim ix2_RF2 As Integer

            'Test if we have more than one line from database.
            For ix1_RF2 = 0 To dgViewLinDefasagem_RF2.Rows.Count - 1
                If dgViewLinDefasagem_RF2.Rows(ix1_RF2).Cells(1).Value = 0 And dgViewLinDefasagem_RF2.Rows(ix1_RF2).Cells(2).Value = 0 Then
                    Eq_SelecRF2 = ix1_RF2 - 1
                    Exit For
                End If
            Next

            ' -1 means no (0, 0) row was found or it was the first row; 0 means a single point.
            If Eq_SelecRF2 = -1 Or Eq_SelecRF2 = 0 Then
                MsgBox("São necessários pelo menos dois pares de pontos para calcular a melhor curva de correlação com o Brix!", MsgBoxStyle.Exclamation)
                bln_sucesso = False
                Exit Function
            End If

            Dim ix3_RF2 As Integer = 1
            Dim lim_RF2 As Integer = 1
            ' Same cap as RF1: up to a cubic for 4 or more points, a quadratic for 3, a line for
            ' 2.
            If Eq_SelecRF2 >= 4 Then
                lim_RF2 = 3
            ElseIf Eq_SelecRF2 = 3 Then
                lim_RF2 = 3
            ElseIf Eq_SelecRF2 = 2 Then
                lim_RF2 = 2
            Else
                lim_RF2 = 1
            End If

            For ix3_RF2 = 1 To lim_RF2
                Dim Sol_RF2() As Double
                Dim R22_RF2 As Double
                'Armazena as medições realizadas pelo WMT-305 x Valores de Brix na matriz de BRIX medidos x Valores de Brix corrigidos
                For ix2_RF2 = 0 To Eq_SelecRF2
                    ' ReDim Preserve grows the arrays one slot per row, so after each pass they
                    ' hold exactly Eq_SelecRF2 + 1 points. Each order re-reads the same rows.
                    ReDim Preserve ffase(ix2_RF2)
                    ffase(ix2_RF2) = dgViewLinDefasagem_RF2.Rows(ix2_RF2).Cells(1).Value 'VMD em mV | Variável Medida
                    ReDim Preserve fbrix_fase(ix2_RF2)
                    fbrix_fase(ix2_RF2) = dgViewLinDefasagem_RF2.Rows(ix2_RF2).Cells(2).Value 'Brix real (determinado no refratômetro) | Ideal Fict
                Next ix2_RF2

                '////aproximação Linear/////
                Sol_RF2 = Fit.Polynomial(ffase, fbrix_fase, ix3_RF2, DirectRegressionMethod.QR) 'Calcula a calibração para as Equações de ordem 1 a 3
                ' A NaN constant term zeroes every coefficient, so this order is scored as the
                ' zero curve instead of passing NaN estimates on.
                If Double.IsNaN(Sol_RF2(0)) Then
                    Dim solcor As Integer
                    For solcor = 0 To (Sol_RF2.Length - 1)
                        Sol_RF2(solcor) = 0
                    Next solcor
                End If
                'Calcula o valor do Brix Previsto para cada Valor de Fase
                R22_RF2 = 0
                For ix2_RF2 = 0 To ffase.Length - 1
                    ReDim Preserve fbrix_faseEstimado(ix2_RF2)

                    'Calcula a RA(Reta A) para todos os valores de Fase 
                    If ix3_RF2 = 1 Then fbrix_faseEstimado(ix2_RF2) = Sol_RF2(1) * Math.Pow(ffase(ix2_RF2), 1.0) + Sol_RF2(0)
                    'Calcula a RB(Reta B) para todos os valores de Fase 
                    If ix3_RF2 = 2 Then fbrix_faseEstimado(ix2_RF2) = Sol_RF2(2) * Math.Pow(ffase(ix2_RF2), 2.0) + Sol_RF2(1) * Math.Pow(ffase(ix2_RF2), 1.0) + Sol_RF2(0)
                    'Calcula a RC(Reta C) para todos os valores de Fase
                    If ix3_RF2 = 3 Then fbrix_faseEstimado(ix2_RF2) = Sol_RF2(3) * Math.Pow(ffase(ix2_RF2), 3.0) + Sol_RF2(2) * Math.Pow(ffase(ix2_RF2), 2.0) + Sol_RF2(1) * Math.Pow(ffase(ix2_RF2), 1.0) + Sol_RF2(0)
                    'Calcula a RD(Reta D) para todos os valores de Fase 
                    If ix3_RF2 = 4 Then fbrix_faseEstimado(ix2_RF2) = Sol_RF2(4) * Math.Pow(ffase(ix2_RF2), 4.0) + Sol_RF2(3) * Math.Pow(ffase(ix2_RF2), 3.0) + Sol_RF2(2) * Math.Pow(ffase(ix2_RF2), 2.0) + Sol_RF2(1) * Math.Pow(ffase(ix2_RF2), 1.0) + Sol_RF2(0)
                Next ix2_RF2
                'Cálculo do R²
                R22_RF2 = GoodnessOfFit.CoefficientOfDetermination(fbrix_faseEstimado, fbrix_fase)
                'R² arredondado
                R2_RF2 = Math.Round(R22_RF2, 5)
                'Valor atual de R² é maior que o valor anterior
                If R2_RF2 > R2_Max_RF2 Then
                    'Atualiza o maior valor de R²
                    R2_Max_RF2 = R2_RF2
                    'Atualiza o ID do tipo de Curva correspondente ao maior R², obtido na iteração atual
                    EqSucesso_RF2 = ix3_RF2
                End If
            Next ix3_RF2
            ' Setting SelectedIndex to its current value raises no change event, so when the best
            ' order is already selected the refit is called directly.
            If cmbTipoEqLinear_DEF_RF2.SelectedIndex = (EqSucesso_RF2 - 1) Then

                Call RegressaoDefasagem_RF2()
            Else
                cmbTipoEqLinear_DEF_RF2.SelectedIndex = EqSucesso_RF2 - 1
            End If

            bln_sucesso = 1

        Catch ex As Exception
            Dim ERROR_STR As String = ""
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
            MsgBox("Será alterada a ordem do polinômio para ordem: " & Eq_SelecRF2, MsgBoxStyle.Information)
            ' The fallback index Eq_SelecRF2 - 1 stands for order Eq_SelecRF2, the point count
            ' minus one, kept within the combo's entries.
            Call Sub_SelecionaOrdemPolinomio(cmbTipoEqLinear_DEF_RF2, Eq_SelecRF2)
        End Try
        Return bln_sucesso
    End Function

    ''' <summary>
    ''' Fits orders 1 to 3 to the RF1 grid (phase in column 1, Brix in column 2). It tracks the best
    ''' R² overall and the best R² among one-to-one curves, and selects the one-to-one curve when
    ''' there is one. Returns False on too few points or an exception.
    ''' </summary>
    Function Funbln_CalcularMelhorCurvaDefasagem_RF1() As Boolean
        Dim bln_sucesso As Boolean = 0

        Dim Eq_Selec As Integer = -1
        Dim R2 As Single
        ' Both maxima start at -1 rather than 0, so a fit whose R² is zero or slightly negative
        ' can still be selected.
        Dim R2_Max As Single = -1
        Dim R2_Max_Bi As Single = -1
        Dim EqSucesso As Integer = 1
        Dim EqSucesso_Bi As Integer = 0

        Try
            ' --- VALIDAÇÃO DE ERRO CRÍTICO NA PRIMEIRA LINHA ---
            ' Verifica se a primeira linha (índice 0) existe, não é uma linha de adição,
            ' e se seus valores de X e Y são exatamente 0 para os dois campos.
            If dgViewLinDefasagem_RF1.Rows.Count > 0 Then
                Dim primeiraLinha = dgViewLinDefasagem_RF1.Rows(0)
                ' Adicionando verificações para IsNewRow e Value is Nothing para robustez
                If Not primeiraLinha.IsNewRow AndAlso primeiraLinha.Cells(1).Value IsNot Nothing AndAlso primeiraLinha.Cells(2).Value IsNot Nothing Then
                    ' A (0, 0) pair ends the data in the scan below. In the first row it would
                    ' leave Eq_Selec at -1, and the fallback count would then treat every grid row
                    ' as data, so it is rejected here.
                    If CDbl(primeiraLinha.Cells(1).Value) = 0 AndAlso CDbl(primeiraLinha.Cells(2).Value) = 0 Then
                        MsgBox("A primeira linha não pode conter os valores 0 para X e Y. Verifique os dados.", MsgBoxStyle.Exclamation)
                        Return False
                    End If
                End If
            End If
            ' --- FIM DA VALIDAÇÃO DE ERRO CRÍTICO ---


            'Executa a Regressão DE ACORDO COM A EQUAÇÃO_____________________________________________________________
            Dim ix1 As Integer = 0
            Dim ix2 As Integer

            'Test if we have more than one line from database.
            For ix1 = 0 To dgViewLinDefasagem_RF1.Rows.Count - 1
                Dim row = dgViewLinDefasagem_RF1.Rows(ix1)
                ' A linha de adição, uma linha com a célula vazia ou um par (0, 0) marca o fim dos dados
                If row.IsNewRow OrElse row.Cells(1).Value Is Nothing OrElse (CDbl(row.Cells(1).Value) = 0 AndAlso CDbl(row.Cells(2).Value) = 0) Then
                    Eq_Selec = ix1 - 1
                    Exit For
                End If
            Next


            ' No end marker was found, so every row except the new row counts as data.
            If (Eq_Selec = -1) AndAlso (dgViewLinDefasagem_RF1.Rows.Count > 0) Then
                ' Conta as linhas sem a linha de adição
                Eq_Selec = dgViewLinDefasagem_RF1.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow) - 1
            End If

            If Eq_Selec < 1 Then
                MsgBox("São necessários pelo menos dois pares de pontos para calcular a curva.", MsgBoxStyle.Exclamation)
                Return False
            End If

            ' The highest order tried is Eq_Selec capped at 3, so the order always stays below the
            ' point count. Two points fit only a line, 3 points up to a quadratic, and 4 or more
            ' up to a cubic.
            Dim lim As Integer = 1
            If Eq_Selec >= 3 Then
                lim = 3
            ElseIf Eq_Selec = 2 Then
                lim = 2
            End If

            ' ReDim without Preserve replaces the shared arrays with exactly Eq_Selec + 1 zeroed
            ' slots, so values left over from an earlier, longer table never reach the fit, the
            ' phase span or the R² below.
            ReDim Me.ffase(Eq_Selec)
            ReDim Me.fbrix_fase(Eq_Selec)

            ' Preenche as arrays de dados uma única vez fora do loop de otimização
            For i As Integer = 0 To Eq_Selec
                Me.ffase(i) = CDbl(dgViewLinDefasagem_RF1.Rows(i).Cells(1).Value)
                Me.fbrix_fase(i) = CDbl(dgViewLinDefasagem_RF1.Rows(i).Cells(2).Value)
            Next

            For ix3 = 1 To lim
                ' Fit.Polynomial pode retornar Nothing
                Dim Sol As Double() = Fit.Polynomial(Me.ffase, Me.fbrix_fase, ix3, DirectRegressionMethod.QR)

                ' Pula esta iteração se a regressão falhar
                If Sol Is Nothing OrElse Sol.Any(Function(c) Double.IsNaN(c)) Then
                    Continue For
                End If

                ' Redimensiona o array de resultados apenas uma vez, fora do loop de cálculo
                ReDim Me.fbrix_faseEstimado(Eq_Selec)

                Dim R22 As Double
                For ix2 = 0 To Eq_Selec
                    ' Usando uma função auxiliar para avaliar o polinômio
                    Me.fbrix_faseEstimado(ix2) = AvaliarPolinomio(Sol, Me.ffase(ix2))
                Next

                R22 = GoodnessOfFit.CoefficientOfDetermination(Me.fbrix_fase, Me.fbrix_faseEstimado)
                ' R² is rounded to five decimals before comparing, and both comparisons are
                ' strict. A higher order must beat a lower one by at least 0.00001 to be chosen,
                ' and ties keep the lower order.
                R2 = Math.Round(R22, 5)

                ' Rastreia a melhor curva geral (para exibição)
                If R2 > R2_Max Then
                    R2_Max = R2
                    EqSucesso = ix3
                End If

                ' Verificação de Bi-unívoca e rastreamento do R²
                Dim minFase = ffase.Min()
                Dim maxFase = ffase.Max()

                ' Only curves that EhBiunivoca accepts over the measured phase span from minFase
                ' to maxFase compete for EqSucesso_Bi. The overall best, EqSucesso, is kept apart
                ' so it can still be shown when none passes.
                If EhBiunivoca(Sol, minFase, maxFase) Then
                    ' Se a curva é Bi-unívoca E tem o maior R² até agora
                    If R2 > R2_Max_Bi Then
                        R2_Max_Bi = R2
                        EqSucesso_Bi = ix3
                    End If
                End If
            Next ix3

            ' --- ATIVA E DESATIVA O BOTÃO DE SALVAR ---
            RemoveHandler cmbTipoEqLinear_DEF.SelectedIndexChanged, AddressOf cmbTipoEqLinear_DEF_SelectedIndexChanged

            ' Se EqSucesso_Bi for 0, NENHUMA curva bi-unívoca foi encontrada.
            If EqSucesso_Bi > 0 Then
                ' SUCESSO: Uma curva BI-UNÍVOCA foi encontrada.
                ' Habilita o botão de salvar e esconde o aviso
                cmdSalvarCurvaDEFA.Enabled = True
                lblNaoBiunivoca_DEF_RF1.Visible = False
                ' The selection handler was detached before this branch, so setting SelectedIndex
                ' here and in the fallback below does not run
                ' cmbTipoEqLinear_DEF_SelectedIndexChanged. The chart is drawn once by
                ' RegressaoDefasagem after the handler is reattached. The index is the order minus
                ' one.
                cmbTipoEqLinear_DEF.SelectedIndex = EqSucesso_Bi - 1
            Else
                ' FALHA: Nenhuma curva bi-unívoca foi encontrada.
                ' Desabilita o botão de salvar e mostra o aviso.

                'Define uma mensagem mais clara para o usuário
                Dim titulo As String = "Aviso de Regressão: Curva Não-Unívoca"
                Dim mensagem As String = "A curva calculada não é 'unívoca'." & vbCrLf & vbCrLf &
                                     "Isso significa que um mesmo valor medido pode corresponder a dois ou mais valores de processo diferentes, tornando a medição ambígua e inválida para o controle." & vbCrLf & vbCrLf &
                                     "A curva com melhor ajuste matemático (maior R²) será exibida no gráfico apenas para análise." & vbCrLf & vbCrLf &
                                     "Importante: Esta curva não pode ser salva. Ajuste os pontos na tabela e tente calcular novamente."

                'Exibe o aviso com um estilo mais apropriado (Exclamation para alerta)
                MsgBox(mensagem, MsgBoxStyle.Exclamation, titulo)

                ' Saving stays blocked until a recalculation finds a one-to-one curve; only the
                ' branch above enables it again.
                cmdSalvarCurvaDEFA.Enabled = False

                lblNaoBiunivoca_DEF_RF1.Font = New Font(lblNaoBiunivoca_DEF_RF1.Font, FontStyle.Bold)
                lblNaoBiunivoca_DEF_RF1.ForeColor = Color.Red

                lblNaoBiunivoca_DEF_RF1.Visible = True
                ' Mostra a curva com melhor ajuste geral, apenas para análise
                cmbTipoEqLinear_DEF.SelectedIndex = EqSucesso - 1
            End If

            AddHandler cmbTipoEqLinear_DEF.SelectedIndexChanged, AddressOf cmbTipoEqLinear_DEF_SelectedIndexChanged

            ' Plota o gráfico
            Call RegressaoDefasagem()

            ' True means the calculation ran, not that a one-to-one curve exists. That outcome is
            ' carried by cmdSalvarCurvaDEFA.Enabled and the warning label.
            Return True ' Sucesso

        Catch ex As Exception
            MsgBox("Ocorreu um erro ao calcular a melhor curva: " & ex.Message, MsgBoxStyle.Exclamation)
            AddHandler cmbTipoEqLinear_DEF.SelectedIndexChanged, AddressOf cmbTipoEqLinear_DEF_SelectedIndexChanged
            Return False
        End Try
    End Function

End Class
