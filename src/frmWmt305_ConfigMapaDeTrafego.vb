' Option Compare Text makes string comparisons in this file case-insensitive. The code fits
' least-squares polynomials with MathNet Fit.Polynomial to the (x, y) pairs typed into
' configuration grids, and shows the points, the fitted curve, the coefficients and R² on Nevron
' charts and text boxes. RegressaoDefasagem and RegressaoDefasagem_RF2 do the same work on
' separate grids, controls and form-level arrays, using the degree chosen in a combo box.
' Funbln_CalcularMelhorCurvaAtenuacao_RF2 tries degrees 1 to 3 on the attenuation grid and sets
' that grid's combo to the best one. Every run resizes the shared arrays. On failure each routine
' shows the error and calls Sub_SelecionaOrdemPolinomio.
Option Compare Text

Imports DevExpress
Imports DevExpress.Utils
Imports Nevron.Chart.NPointSeries
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports MathNet
Imports MathNet.Numerics
Imports MathNet.Numerics.LinearRegression
Imports MathNet.Numerics.Statistics
Imports MathNet.Numerics.Fit
Imports MathNet.Numerics.IntegralTransforms
Imports MathNet.Numerics.Interpolation
Imports MathNet.Numerics.Interpolation.CubicSpline
Imports MathNet.Numerics.Distributions
Imports MathNet.Numerics.Random
Imports MathNet.Numerics.RootFinding
Imports MathNet.Numerics.Integration
Imports MathNet.Numerics.Integration.RombergIntegration
Imports MathNet.Numerics.GoodnessOfFit
Imports MathNet.Numerics.Interpolation.Algorithms

Partial Public Class frmWMT305_Config
    Inherits System.Windows.Forms.Form




    ''' <summary>
    ''' Click handler for the RF1 grid. It reads rows up to the first (0, 0) pair and fits a
    ''' polynomial whose degree comes from cmbTipoEqLinear_DEF. It redraws the point and line series
    ''' and writes the coefficients and R². The form-level arrays ffase, fbrix_fase and
    ''' fbrix_faseEstimado are overwritten on every click.
    ''' </summary>
    Public Sub RegressaoDefasagem() Handles btnRegressaoDefasagem.Click
        ' -1 means no terminating row was found. The catch block also reports this value, so an
        ' exception raised before the scan sets it passes -1 on.
        Dim ordemPolinomial As Integer = -1
        Try

            'Determinando posição onde paro (primeira row = 0)
            Dim i As Integer = 0
            ' Value is an Object, so the comparison with 0 below is late-bound. And evaluates both
            ' cells, so a row ends the data only when both columns are zero.
            For i = 0 To Me.dgViewLinDefasagem_RF1.Rows.Count - 1

                'Avalio primeiro pixel para saber onde parar
                If (Me.dgViewLinDefasagem_RF1.Rows(i).Cells(1).Value = 0 And Me.dgViewLinDefasagem_RF1.Rows(i).Cells(2).Value = 0) Then

                    'Achei local para parar na row i

                    ordemPolinomial = i - 1 'retiro 1 da ordem do polinômio, somando 1 depois para forçar o último ponto desconsiderar esse fit
                    ' Example: rows (1,2), (2,3), (3,5), (0,0) stop at i = 3, so ordemPolinomial =
                    ' 2 and rows 0..2 (three points) are used.
                    Exit For
                End If

            Next i
            ' -1 comes from a grid with no (0, 0) row or one whose first row is (0, 0). 0 means a
            ' single point. In both cases the handler returns without touching the chart.
            If ordemPolinomial = -1 Or ordemPolinomial = 0 Then
                Exit Sub
            End If


            ' Regressão
            Dim ordemFit As Integer = 1

            ' With nothing selected the handler returns silently, and the previous plot and
            ' coefficients stay on screen.
            If (Me.cmbTipoEqLinear_DEF.SelectedIndex = -1) Then Exit Sub

            ' Combo index k maps to polynomial degree k + 1, so the four entries cover degrees 1
            ' to 4.
            If Me.cmbTipoEqLinear_DEF.SelectedIndex = 0 Then
                ordemFit = 1
            ElseIf Me.cmbTipoEqLinear_DEF.SelectedIndex = 1 Then
                ordemFit = 2
            ElseIf Me.cmbTipoEqLinear_DEF.SelectedIndex = 2 Then
                ordemFit = 3
            ElseIf Me.cmbTipoEqLinear_DEF.SelectedIndex = 3 Then
                ordemFit = 4
            End If

            ' Clearing first keeps repeated clicks from stacking the old points under the new
            ' ones.
            Me.Point_Defasagem.Values.Clear()
            Me.Point_Defasagem.XValues.Clear()

            'Determino os arrays que serão utilizados para regressão e cálculo de r2
            For i = 0 To ordemPolinomial
                ' ReDim Preserve runs on every pass, so the last upper bound is ordemPolinomial. A
                ' longer array left by an earlier click is cut to the current point count, which
                ' keeps the fit and R² from using stale values.
                ReDim Preserve ffase(i)
                ffase(i) = Me.dgViewLinDefasagem_RF1.Rows(i).Cells(1).Value

                ReDim Preserve fbrix_fase(i)
                fbrix_fase(i) = Me.dgViewLinDefasagem_RF1.Rows(i).Cells(2).Value

                ' Each point is labelled "P" plus its row index.
                Me.Point_Defasagem.AddDataPoint(New Nevron.Chart.NDataPoint(ffase(i), fbrix_fase(i), "P" & i))
                ' Tooltip text for point i is read back from the series, so it shows the y value
                ' that was just stored.
                Me.Point_Defasagem.InteractivityStyles.Add(i, New NInteractivityStyle("Valor " & Me.Point_Defasagem.Values.GetValueForIndex(i), CursorType.None))

            Next i

            'Remove all tools.
            Me.ChartControl_Defasagem.Controller.Tools.Clear()

            'Add tooltip tool.
            Dim tooltipTool As New NTooltipTool
            tooltipTool.AutoPopDelay = 5000
            tooltipTool.ReshowDelay = 1000
            tooltipTool.InitialDelay = 500
            Me.ChartControl_Defasagem.Controller.Tools.Add(tooltipTool)

            'Add cursor tool.
            Dim cursorTool As New NCursorTool
            Me.ChartControl_Defasagem.Controller.Tools.Add(cursorTool)

            ' Fit.Polynomial returns ordemFit + 1 coefficients, lowest power first: index 0 is the
            ' constant and index ordemFit multiplies x^ordemFit.
            Dim regressionResults() As Double = MathNet.Numerics.Fit.Polynomial(ffase, fbrix_fase, ordemFit)

            ' Only the constant term is checked. When it is NaN, every coefficient is zeroed, so
            ' the estimates, text boxes and line show 0 instead of NaN.
            If (Double.IsNaN(regressionResults(0))) Then
                For i = 0 To regressionResults.Length - 1
                    regressionResults(i) = 0
                Next
            End If

            Dim r As Double = 0

            ' Evaluates the fitted polynomial at each input x. The branch follows the same combo
            ' index that chose ordemFit. Example for linear: coefficients [1, 2] give 2*3 + 1 = 7
            ' at x = 3.
            For i = 0 To ffase.Length - 1
                ReDim Preserve fbrix_faseEstimado(i)
                If (Me.cmbTipoEqLinear_DEF.SelectedIndex = 0) Then

                    fbrix_faseEstimado(i) = regressionResults(1) * Math.Pow(ffase(i), 1) + regressionResults(0)

                    ' The text boxes are rewritten with the same values on every pass. Box a
                    ' always holds the highest-power coefficient and the last box holds the
                    ' constant.
                    Me.txtCoef_a_Def.Text = regressionResults(1)
                    Me.txtCoef_b_Def.Text = regressionResults(0)

                ElseIf (Me.cmbTipoEqLinear_DEF.SelectedIndex = 1) Then

                    fbrix_faseEstimado(i) = regressionResults(2) * Math.Pow(ffase(i), 2) + regressionResults(1) * Math.Pow(ffase(i), 1) + regressionResults(0)

                    Me.txtCoef_a_Def.Text = regressionResults(2)
                    Me.txtCoef_b_Def.Text = regressionResults(1)
                    Me.txtCoef_c_Def.Text = regressionResults(0)

                ElseIf (Me.cmbTipoEqLinear_DEF.SelectedIndex = 2) Then

                    fbrix_faseEstimado(i) = regressionResults(3) * Math.Pow(ffase(i), 3) + regressionResults(2) * Math.Pow(ffase(i), 2) + regressionResults(1) * Math.Pow(ffase(i), 1) + regressionResults(0)

                    Me.txtCoef_a_Def.Text = regressionResults(3)
                    Me.txtCoef_b_Def.Text = regressionResults(2)
                    Me.txtCoef_c_Def.Text = regressionResults(1)
                    Me.txtCoef_d_Def.Text = regressionResults(0)

                ElseIf (Me.cmbTipoEqLinear_DEF.SelectedIndex = 3) Then

                    fbrix_faseEstimado(i) = regressionResults(4) * Math.Pow(ffase(i), 4) + regressionResults(3) * Math.Pow(ffase(i), 3) + regressionResults(2) * Math.Pow(ffase(i), 2) + regressionResults(1) * Math.Pow(ffase(i), 1) + regressionResults(0)

                    Me.txtCoef_a_Def.Text = regressionResults(4)
                    Me.txtCoef_b_Def.Text = regressionResults(3)
                    Me.txtCoef_c_Def.Text = regressionResults(2)
                    Me.txtCoef_d_Def.Text = regressionResults(1)
                    Me.txtCoef_e_Def.Text = regressionResults(0)

                End If

            Next

            ' Arguments are passed as (modelled, observed). Example: observed 2, 4, 6 with
            ' estimates 2, 4, 5 gives 1 - 1/8 = 0.875.
            r = MathNet.Numerics.GoodnessOfFit.CoefficientOfDetermination(fbrix_faseEstimado, fbrix_fase)
            ' R² is rounded to five decimals and implicitly converted to text.
            Me.txtCoefR2_Def.Text = Math.Round(r, 5)

            'Monto a reta
            Me.line_Defasagem.Values.Clear()
            Me.line_Defasagem.XValues.Clear()
            ' The curve is sampled only at the data x values, so it is drawn as straight segments
            ' between the measured points.
            For i = 0 To ffase.Length - 1

                Me.line_Defasagem.Values.Add(fbrix_faseEstimado(i))
                Me.line_Defasagem.XValues.Add(ffase(i))
                Me.line_Defasagem.InteractivityStyles.Add(i, New NInteractivityStyle("Valor " & Math.Round(Me.line_Defasagem.Values.GetValueForIndex(i), 2), CursorType.None))

            Next

            ' The tools are cleared again and the same two tool instances are re-added, so the
            ' chart ends with exactly one tooltip tool and one cursor tool.
            Me.ChartControl_Defasagem.Controller.Tools.Clear()

            tooltipTool.AutoPopDelay = 5000
            tooltipTool.ReshowDelay = 1000
            tooltipTool.InitialDelay = 500
            Me.ChartControl_Defasagem.Controller.Tools.Add(tooltipTool)
            Me.ChartControl_Defasagem.Controller.Tools.Add(cursorTool)

            ' Without UseXValues the line would be placed by point index instead of by ffase.
            Me.line_Defasagem.UseXValues = True
            Me.line_Defasagem.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)

            Me.ChartControl_Defasagem.Refresh()

        Catch ex As Exception

            Dim msg As String = ""

            ' Err.Description carries the message of the exception caught here.
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)

            MsgBox("Será alterada a ordem do polinômio para ordem: " & ordemPolinomial, MsgBoxStyle.Information)

            ' Passes the combo and the last-data-row index (point count minus one), the highest
            ' degree the points can fix exactly.
            Call Sub_SelecionaOrdemPolinomio(Me.cmbTipoEqLinear_DEF, ordemPolinomial)

        End Try

    End Sub



    ''' <summary>
    ''' Same procedure as RegressaoDefasagem, but on the RF2 grid, combo, text boxes and chart. It
    ''' uses its own _RF2 arrays, so the two fits never share data.
    ''' </summary>
    Public Sub RegressaoDefasagem_RF2() Handles btnRegressaoDefasagem_RF2.Click
        Dim ordemPolinomial As Integer = -1
        Try

            'Determinando posição onde paro (primeira row = 0)
            Dim i As Integer = 0
            For i = 0 To Me.dgViewLinDefasagem_RF2.Rows.Count - 1

                'Avalio primeiro pixel para saber onde parar
                If (Me.dgViewLinDefasagem_RF2.Rows(i).Cells(1).Value = 0 And Me.dgViewLinDefasagem_RF2.Rows(i).Cells(2).Value = 0) Then

                    'Achei local para parar na row i

                    ordemPolinomial = i - 1 'retiro 1 da ordem do polinômio, somando 1 depois para forçar o último ponto desconsiderar esse fit

                    Exit For

                End If

            Next i

            ' The same stop rule applies: at least two points must come before the first (0, 0)
            ' row.
            If ordemPolinomial = -1 Or ordemPolinomial = 0 Then
                Exit Sub
            End If


            ' Regressão
            Dim ordemFit As Integer = 1

            If (Me.cmbTipoEqLinear_DEF_RF2.SelectedIndex = -1) Then Exit Sub

            If Me.cmbTipoEqLinear_DEF_RF2.SelectedIndex = 0 Then
                ordemFit = 1
            ElseIf Me.cmbTipoEqLinear_DEF_RF2.SelectedIndex = 1 Then
                ordemFit = 2
            ElseIf Me.cmbTipoEqLinear_DEF_RF2.SelectedIndex = 2 Then
                ordemFit = 3
            ElseIf Me.cmbTipoEqLinear_DEF_RF2.SelectedIndex = 3 Then
                ordemFit = 4
            End If

            '''''''Atribuindo valor / cor aos pontos a serem plotados no gráfico

            ''Limpando pontos
            Me.Point_Defasagem_RF2.Values.Clear()
            Me.Point_Defasagem_RF2.XValues.Clear()

            'Determino os arrays que serão utilizados para regressão e cálculo de r2
            For i = 0 To ordemPolinomial
                ' As in the RF1 handler, repeated ReDim Preserve trims the arrays to the current
                ' point count.
                ReDim Preserve ffase_RF2(i)
                ffase_RF2(i) = Me.dgViewLinDefasagem_RF2.Rows(i).Cells(1).Value

                ReDim Preserve fbrix_fase_RF2(i)
                fbrix_fase_RF2(i) = Me.dgViewLinDefasagem_RF2.Rows(i).Cells(2).Value

                Me.Point_Defasagem_RF2.AddDataPoint(New Nevron.Chart.NDataPoint(ffase_RF2(i), fbrix_fase_RF2(i), "P" & i))
                Me.Point_Defasagem_RF2.InteractivityStyles.Add(i, New NInteractivityStyle("Valor " & Me.Point_Defasagem_RF2.Values.GetValueForIndex(i), CursorType.None))

            Next i


            'Remove all tools.
            Me.ChartControl_Defasagem_RF2.Controller.Tools.Clear()

            'Add tooltip tool.
            Dim tooltipTool As New NTooltipTool
            tooltipTool.AutoPopDelay = 5000
            tooltipTool.ReshowDelay = 1000
            tooltipTool.InitialDelay = 500
            Me.ChartControl_Defasagem_RF2.Controller.Tools.Add(tooltipTool)

            'Add cursor tool.
            Dim cursorTool As New NCursorTool
            Me.ChartControl_Defasagem_RF2.Controller.Tools.Add(cursorTool)

            ' Coefficients come back lowest power first, the order used by the evaluation branches
            ' below.
            Dim regressionResults() As Double = MathNet.Numerics.Fit.Polynomial(ffase_RF2, fbrix_fase_RF2, ordemFit)

            If (Double.IsNaN(regressionResults(0))) Then
                For i = 0 To regressionResults.Length - 1
                    regressionResults(i) = 0
                Next
            End If

            Dim r As Double = 0

            For i = 0 To ffase_RF2.Length - 1
                ReDim Preserve fbrix_faseEstimado_RF2(i)
                If (Me.cmbTipoEqLinear_DEF_RF2.SelectedIndex = 0) Then

                    fbrix_faseEstimado_RF2(i) = regressionResults(1) * Math.Pow(ffase_RF2(i), 1) + regressionResults(0)

                    Me.txtCoef_a_Def_RF2.Text = regressionResults(1)
                    Me.txtCoef_b_Def_RF2.Text = regressionResults(0)

                ElseIf (Me.cmbTipoEqLinear_DEF_RF2.SelectedIndex = 1) Then

                    fbrix_faseEstimado_RF2(i) = regressionResults(2) * Math.Pow(ffase_RF2(i), 2) + regressionResults(1) * Math.Pow(ffase_RF2(i), 1) + regressionResults(0)

                    Me.txtCoef_a_Def_RF2.Text = regressionResults(2)
                    Me.txtCoef_b_Def_RF2.Text = regressionResults(1)
                    Me.txtCoef_c_Def_RF2.Text = regressionResults(0)

                ElseIf (Me.cmbTipoEqLinear_DEF_RF2.SelectedIndex = 2) Then

                    fbrix_faseEstimado_RF2(i) = regressionResults(3) * Math.Pow(ffase_RF2(i), 3) + regressionResults(2) * Math.Pow(ffase_RF2(i), 2) + regressionResults(1) * Math.Pow(ffase_RF2(i), 1) + regressionResults(0)

                    Me.txtCoef_a_Def_RF2.Text = regressionResults(3)
                    Me.txtCoef_b_Def_RF2.Text = regressionResults(2)
                    Me.txtCoef_c_Def_RF2.Text = regressionResults(1)
                    Me.txtCoef_d_Def_RF2.Text = regressionResults(0)

                ElseIf (Me.cmbTipoEqLinear_DEF_RF2.SelectedIndex = 3) Then

                    ' Degree 4 needs five coefficients, indices 4 down to 0.
                    fbrix_faseEstimado_RF2(i) = regressionResults(4) * Math.Pow(ffase_RF2(i), 4) + regressionResults(3) * Math.Pow(ffase_RF2(i), 3) + regressionResults(2) * Math.Pow(ffase_RF2(i), 2) + regressionResults(1) * Math.Pow(ffase_RF2(i), 1) + regressionResults(0)

                    Me.txtCoef_a_Def_RF2.Text = regressionResults(4)
                    Me.txtCoef_b_Def_RF2.Text = regressionResults(3)
                    Me.txtCoef_c_Def_RF2.Text = regressionResults(2)
                    Me.txtCoef_d_Def_RF2.Text = regressionResults(1)
                    Me.txtCoef_e_Def_RF2.Text = regressionResults(0)

                End If


            Next

            ''Testando R2 para verificar qualidade da regressão
            r = MathNet.Numerics.GoodnessOfFit.CoefficientOfDetermination(fbrix_faseEstimado_RF2, fbrix_fase_RF2)
            Me.txtCoefR2_Def_RF2.Text = Math.Round(r, 5)

            'Monto a reta
            Me.line_Defasagem_RF2.Values.Clear()
            Me.line_Defasagem_RF2.XValues.Clear()
            For i = 0 To ffase_RF2.Length - 1

                Me.line_Defasagem_RF2.Values.Add(fbrix_faseEstimado_RF2(i))
                Me.line_Defasagem_RF2.XValues.Add(ffase_RF2(i))
                ' Tooltips on the fitted line show the estimate rounded to two decimals.
                Me.line_Defasagem_RF2.InteractivityStyles.Add(i, New NInteractivityStyle("Valor " & Math.Round(Me.line_Defasagem_RF2.Values.GetValueForIndex(i), 2), CursorType.None))

            Next

            Me.ChartControl_Defasagem_RF2.Controller.Tools.Clear()

            'Add tooltip tool.
            tooltipTool.AutoPopDelay = 5000
            tooltipTool.ReshowDelay = 1000
            tooltipTool.InitialDelay = 500
            Me.ChartControl_Defasagem_RF2.Controller.Tools.Add(tooltipTool)
            Me.ChartControl_Defasagem_RF2.Controller.Tools.Add(cursorTool)


            ' The line is plotted against ffase_RF2 on the primary Y axis.
            Me.line_Defasagem_RF2.UseXValues = True
            Me.line_Defasagem_RF2.DisplayOnAxis(Nevron.Chart.StandardAxis.PrimaryY, True)

            Me.ChartControl_Defasagem_RF2.Refresh()

        Catch ex As Exception

            Dim msg As String = ""

            MsgBox(Err.Description, MsgBoxStyle.Exclamation)


            MsgBox("Será alterada a ordem do polinômio para ordem: " & ordemPolinomial, MsgBoxStyle.Information)


            ' After the messages, the RF2 combo is passed to the helper with the count-derived
            ' order.
            Call Sub_SelecionaOrdemPolinomio(Me.cmbTipoEqLinear_DEF_RF2, ordemPolinomial)

        End Try

    End Sub


    ''' <summary>
    ''' Tries polynomial orders on the RF2 attenuation grid, selects the one with the highest R² in
    ''' cmbTipoEqLinear_ATEN_RF2 (order 1 when no order's R² is above zero) and returns True. It
    ''' returns False when there are too few points or any step fails.
    ''' </summary>
    Function Funbln_CalcularMelhorCurvaAtenuacao_RF2() As Boolean
        ' Starts as False, so any path that reaches the catch block returns False.
        Funbln_CalcularMelhorCurvaAtenuacao_RF2 = False
        Dim ordemPolinomial As Integer = -1
        ' R² values are held as Single after rounding, so comparisons use single precision.
        Dim r2Correlation As Single = 0
        Dim r2 As Single = 0
        Dim ordemFit_R2maior As Integer = 1
        Try
            'Determinando posição onde paro (primeira row = 0)
            Dim i As Integer = 0
            For i = 0 To Me.dgViewAtenuacao_RF2.Rows.Count - 1

                'Avalio primeiro pixel para saber onde parar
                If (Me.dgViewAtenuacao_RF2.Rows(i).Cells(1).Value = 0 And Me.dgViewAtenuacao_RF2.Rows(i).Cells(2).Value = 0) Then

                    ' As in the regression handlers, this is the index of the last row before the
                    ' first (0, 0) pair.
                    ordemPolinomial = i - 1
                    Exit For

                End If

            Next i

            If ordemPolinomial = -1 Or ordemPolinomial = 0 Then
                MsgBox("São necessários pelo menos dois pares de pontos para calcular a melhor curva de correlação com o Brix!", MsgBoxStyle.Exclamation)
                Funbln_CalcularMelhorCurvaAtenuacao_RF2 = False
                Exit Function
            End If

            Dim ordemFit As Integer = 1

            Dim ordemFit_Max As Integer = 1

            ' The tried degree is capped at 3 and at the point count minus one. Example: five
            ' points (ordemPolinomial 4) try degrees 1 to 3, and three points try 1 to 2.
            If ordemPolinomial >= 4 Then
                ordemFit_Max = 3
            ElseIf ordemPolinomial = 3 Then
                ordemFit_Max = 3
            ElseIf ordemPolinomial = 2 Then
                ordemFit_Max = 2
            Else
                ordemFit_Max = 1
            End If


            For ordemFit = 1 To ordemFit_Max

                ' The arrays are refilled with the same grid rows for every degree. The repeated
                ' ReDim Preserve trims leftovers from a longer earlier grid.
                For i = 0 To ordemPolinomial
                    ReDim Preserve fAten(i)
                    fAten(i) = Me.dgViewAtenuacao_RF2.Rows(i).Cells(1).Value

                    ReDim Preserve fbrix_Aten(i)
                    fbrix_Aten(i) = Me.dgViewAtenuacao_RF2.Rows(i).Cells(2).Value

                Next i

                Dim regressionResults() As Double = MathNet.Numerics.Fit.Polynomial(fAten, fbrix_Aten, ordemFit)


                ' A NaN constant term zeroes all coefficients, so that degree yields R² from flat
                ' zero estimates.
                If (Double.IsNaN(regressionResults(0))) Then
                    For i = 0 To regressionResults.Length - 1
                        regressionResults(i) = 0
                    Next
                End If


                Dim r As Double = 0

                ' fbrix_atenEstimado is rebuilt for each degree, so R² compares only the current
                ' degree's estimates with the data.
                For i = 0 To fAten.Length - 1

                    ReDim Preserve fbrix_atenEstimado(i)

                    If (ordemFit = 1) Then

                        fbrix_atenEstimado(i) = regressionResults(1) * Math.Pow(fAten(i), 1) + regressionResults(0)

                    ElseIf (ordemFit = 2) Then

                        fbrix_atenEstimado(i) = regressionResults(2) * Math.Pow(fAten(i), 2) + regressionResults(1) * Math.Pow(fAten(i), 1) + regressionResults(0)

                    ElseIf (ordemFit = 3) Then

                        fbrix_atenEstimado(i) = regressionResults(3) * Math.Pow(fAten(i), 3) + regressionResults(2) * Math.Pow(fAten(i), 2) + regressionResults(1) * Math.Pow(fAten(i), 1) + regressionResults(0)

                    ElseIf (ordemFit = 4) Then

                        fbrix_atenEstimado(i) = regressionResults(4) * Math.Pow(fAten(i), 4) + regressionResults(3) * Math.Pow(fAten(i), 3) + regressionResults(2) * Math.Pow(fAten(i), 2) + regressionResults(1) * Math.Pow(fAten(i), 1) + regressionResults(0)

                    End If

                Next

                ''Testando R2 para verificar qualidade da regressão
                r = MathNet.Numerics.GoodnessOfFit.CoefficientOfDetermination(fbrix_atenEstimado, fbrix_Aten)
                ' Rounding to five decimals before comparing makes nearly equal fits tie.
                r2Correlation = Math.Round(r, 5)

                'Armazeno maior R2
                If (r2Correlation > r2) Then
                    r2 = r2Correlation
                    ordemFit_R2maior = ordemFit
                End If

            Next

            'Edita Equação linear No Config
            If (Me.cmbTipoEqLinear_ATEN_RF2.SelectedIndex = ordemFit_R2maior - 1) Then

                'Já está certa, não altero
                RegressaoAtenuacao_RF2()

            Else
                ' Only the combo index is changed here. RegressaoAtenuacao_RF2 is not called on
                ' this branch.
                Me.cmbTipoEqLinear_ATEN_RF2.SelectedIndex = ordemFit_R2maior - 1
            End If

            ' True is returned whether the combo was already correct or was changed.
            Funbln_CalcularMelhorCurvaAtenuacao_RF2 = True

        Catch ex As Exception

            Dim msg As String = ""

            MsgBox(Err.Description, MsgBoxStyle.Exclamation)


            MsgBox("Será alterada a ordem do polinômio para ordem: " & ordemPolinomial, MsgBoxStyle.Information)


            ' The combo and the count-derived order are passed to the helper. The function still
            ' returns False.
            Call Sub_SelecionaOrdemPolinomio(Me.cmbTipoEqLinear_ATEN_RF2, ordemPolinomial)

        End Try

    End Function

End Class
