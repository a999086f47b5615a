' Fits a polynomial of degree 1 to 4 to attenuation-versus-brix pairs typed into a grid, with the
' degree chosen in a combo box, and does this separately for two channels named RF1 and RF2. It
' then shows the coefficients, the R² of the fit, the measured points and the fitted curve on a
' Nevron chart. Each regression method reads grid rows up to the first row whose two value cells
' are both zero, copies them into form-level arrays, fits them with Math.NET QR regression, and
' evaluates the polynomial at each measured attenuation to feed the R² and the line series. The
' two channels share no arrays, series or controls, so either can be recomputed alone.
' TesteRegressaoAtenuacao repeats the RF1 flow with a fixed degree of 4 over every grid row and
' writes into the same RF1 arrays, series and text boxes.
Option Compare Text

Imports System.Windows.Forms
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports MathNet.Numerics
Imports System.Math


Partial Public Class frmWMT305_Config
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Calcula a equação da curva ATT vs BRIX
    ''' </summary>
    ''' <remarks></remarks>
    Sub RegressaoAtenuacao()
        Dim i As Integer
        ' aux ends as the index of the last data row, the row just above the first all-zero row,
        ' and stays -1 when no such row exists.
        Dim aux As Integer = -1
        Try
            i = 0
            ' The scan stops at the first row where both cell 1 (read into fAten) and cell 2 (read
            ' into fbrix_Aten) are zero, so a row with only one zero counts as data. For example,
            ' if row 5 is the first all-zero row, aux is 4 and rows 0 to 4 are fitted.
            For i = 0 To dgViewAtenuacao_RF1.Rows.Count - 1
                If dgViewAtenuacao_RF1.Rows(i).Cells(1).Value = 0 And _
                  dgViewAtenuacao_RF1.Rows(i).Cells(2).Value = 0 Then
                    aux = i - 1
                    Exit For
                End If
            Next
            ' Nothing is redrawn unless at least two data rows sit above a zero row. With no zero
            ' row, a zero first row (aux -1) or a single data row (aux 0), the chart and text
            ' boxes stay as they were.
            If (aux = -1) Or (aux = 0) Then Exit Sub
            ' Without a selected degree there is nothing to fit, so the method leaves before
            ' touching the chart.
            If cmbTipoEqLinear_ATEN.SelectedIndex = -1 Then Exit Sub

            ' Old points are cleared first so the scatter shows only the rows read below.
            Point_Atenuacao.ClearDataPoints()
            i = 0
            For i = 0 To aux
                ' ReDim Preserve at i = 0 cuts the array to one element, so after the loop fAten
                ' and fbrix_Aten hold exactly aux + 1 values even if an earlier call left them
                ' longer. The later loops rely on their Length.
                ReDim Preserve fAten(i)
                fAten(i) = dgViewAtenuacao_RF1.Rows(i).Cells(1).Value
                ReDim Preserve fbrix_Aten(i)
                fbrix_Aten(i) = dgViewAtenuacao_RF1.Rows(i).Cells(2).Value
                ' Each grid row becomes a point labelled "P0", "P1", ..., whose tooltip shows the
                ' value the series holds at that index.
                Point_Atenuacao.AddDataPoint(New NDataPoint(fAten(i), fbrix_Aten(i), "P" & i))
                Point_Atenuacao.InteractivityStyles.Add(i, New NInteractivityStyle("Valor " & Point_Atenuacao.Values.GetValueForIndex(i), CursorType.CenterCross))
            Next

            ' The controller's tool list is cleared before the tooltip and cursor tools are added,
            ' so repeated calls do not stack tools.
            ChartControl_Atenuacao.Controller.Tools.Clear()
            Dim tooltipTool As New NTooltipTool
            tooltipTool.AutoPopDelay = 5000
            tooltipTool.ReshowDelay = 1000
            tooltipTool.InitialDelay = 500
            ChartControl_Atenuacao.Controller.Tools.Add(tooltipTool)
            Dim cursorTool As New NCursorTool
            ChartControl_Atenuacao.Controller.Tools.Add(cursorTool)
            ' SelectedIndex 0 to 3 maps to degree 1 to 4, that is degree = index + 1; any other
            ' index keeps degree 1.
            Dim Grau As Integer = 1
            If cmbTipoEqLinear_ATEN.SelectedIndex = 0 Then
                Grau = 1
            ElseIf cmbTipoEqLinear_ATEN.SelectedIndex = 1 Then
                Grau = 2
            ElseIf cmbTipoEqLinear_ATEN.SelectedIndex = 2 Then
                Grau = 3
            ElseIf cmbTipoEqLinear_ATEN.SelectedIndex = 3 Then
                Grau = 4
            End If

            ' Fit.Polynomial returns coefficients lowest power first, so p(0) is the constant and
            ' p(Grau) is the highest-order term. With degree 2 and points on y = 1 + 2x + 3x², p
            ' would be {1, 2, 3}. Any exception raised here jumps to the Catch block.
            Dim p As Double() = Fit.Polynomial(fAten, fbrix_Aten, Grau, LinearRegression.DirectRegressionMethod.QR)
            ' AJUSTAR NO CASO DE HOUVER UM VETOR ZERADO !!!!!!!!!!!!!!!!!!!
            If Double.IsNaN(p(0)) Then
                ' When the constant is NaN, every coefficient is zeroed, so every estimate below
                ' becomes 0 instead of NaN.
                For x = 0 To p.Length - 1
                    p(x) = 0
                Next
            End If
            Dim R2 As Double = 0
            i = 0
            ' Each branch evaluates the polynomial at the measured attenuation and writes the
            ' coefficients highest power first into boxes a, b, c and so on. For example, degree 1
            ' with p = {2, 0.5} gives 0.5 × 10 + 2 = 7 at x = 10, with a = 0.5 and b = 2. Boxes
            ' beyond the chosen degree keep their earlier text, and each pass rewrites the boxes
            ' with the same values.
            For i = 0 To fAten.Length - 1
                ' The estimate array is resized the same way, so its length always matches fAten
                ' for the R² and the line series.
                ReDim Preserve fbrix_atenEstimado(i)
                If cmbTipoEqLinear_ATEN.SelectedIndex = 0 Then ' Grau 1
                    ' Gera o brix estimado
                    fbrix_atenEstimado(i) = p(1) * Math.Pow(CDbl(fAten(i)), 1) + p(0)
                    'Mostra os coeficientes
                    txtCoef_a_Aten.Text = p(1)
                    txtCoef_b_Aten.Text = p(0)
                ElseIf cmbTipoEqLinear_ATEN.SelectedIndex = 1 Then ' Grau 2
                    ' Gera o brix estimado
                    fbrix_atenEstimado(i) = p(2) * Math.Pow(CDbl(fAten(i)), 2) + p(1) * Math.Pow(CDbl(fAten(i)), 1) + p(0)
                    'Mostra os coeficientes
                    txtCoef_a_Aten.Text = p(2)
                    txtCoef_b_Aten.Text = p(1)
                    txtCoef_c_Aten.Text = p(0)
                ElseIf cmbTipoEqLinear_ATEN.SelectedIndex = 2 Then  ' Grau 3
                    ' Gera o brix estimado
                    fbrix_atenEstimado(i) = p(3) * Math.Pow(CDbl(fAten(i)), 3) + p(2) * Math.Pow(CDbl(fAten(i)), 2) + p(1) * Math.Pow(CDbl(fAten(i)), 1) + p(0)
                    'Mostra os coeficientes
                    txtCoef_a_Aten.Text = p(3)
                    txtCoef_b_Aten.Text = p(2)
                    txtCoef_c_Aten.Text = p(1)
                    txtCoef_d_Aten.Text = p(0)
                ElseIf cmbTipoEqLinear_ATEN.SelectedIndex = 3 Then  ' Grau 4
                    ' Gera o brix estimado
                    fbrix_atenEstimado(i) = p(4) * Math.Pow(CDbl(fAten(i)), 4) + p(3) * Math.Pow(CDbl(fAten(i)), 3) + p(2) * Math.Pow(CDbl(fAten(i)), 2) + p(1) * Math.Pow(CDbl(fAten(i)), 1) + p(0)
                    'Mostra os coeficientes
                    txtCoef_a_Aten.Text = p(4)
                    txtCoef_b_Aten.Text = p(3)
                    txtCoef_c_Aten.Text = p(2)
                    txtCoef_d_Aten.Text = p(1)
                    txtCoef_e_Aten.Text = p(0)
                End If
            Next
            ' Calcula o R2 -------------------------
            R2 = GoodnessOfFit.CoefficientOfDetermination(fbrix_atenEstimado, fbrix_Aten)
            ' R² compares the estimated brix values, passed first, with the grid's brix values.
            ' The box shows it rounded to three decimals, so 0.98765 appears as 0.988.
            txtCoefR2_Aten.Text = Math.Round(R2, 3)


            'Soma a curva estimada -------------------
            line_Atenuacao.Values.Clear()
            ' Both the Y and X lists are cleared, so the line series holds exactly one fitted
            ' point per measured attenuation.
            CType(line_Atenuacao, NXYScatterSeries).XValues.Clear()
            For i = 0 To fAten.Length - 1
                line_Atenuacao.Values.Add(fbrix_atenEstimado(i))
                CType(line_Atenuacao, NXYScatterSeries).XValues.Add(fAten(i))
                ' The tooltip for each fitted point shows its estimate rounded to two decimals.
                line_Atenuacao.InteractivityStyles.Add(i, New NInteractivityStyle("Valor " & Math.Round(line_Atenuacao.Values.GetValueForIndex(i), 2), CursorType.CenterCross))
            Next
            'Assign
            ChartControl_Atenuacao.Controller.Tools.Clear()
            ' The tool list is cleared again, and the same two tool objects created above are
            ' registered once more.
            tooltipTool.AutoPopDelay = 5000
            tooltipTool.ReshowDelay = 1000
            tooltipTool.InitialDelay = 500
            ChartControl_Atenuacao.Controller.Tools.Add(tooltipTool)
            ChartControl_Atenuacao.Controller.Tools.Add(cursorTool)
            ' UseXValues makes the series place each estimate at its attenuation from XValues
            ' instead of at its list position.
            CType(line_Atenuacao, NXYScatterSeries).UseXValues = True
            line_Atenuacao.DisplayOnAxis(StandardAxis.PrimaryY, True)
            ' Refresh redraws the chart with the new points and curve.
            ChartControl_Atenuacao.Refresh()

        Catch ex As Exception
            ' Every exception in the Try lands here, chart errors included. The degree is then
            ' forced to aux, the number of points minus one. For example, three data rows give aux
            ' = 2, which sets SelectedIndex to 1 (degree 2), capped at the last combo entry.
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
            MsgBox("Será alterada a ordem do polinômio para ordem: " & aux, MsgBoxStyle.Information)
            ' aux is still -1 only if the failure happened during the row scan, and in that case
            ' the degree is left alone. Math.Min keeps the new index within the combo's items.
            If aux >= 0 Then cmbTipoEqLinear_ATEN.SelectedIndex = Math.Min(aux - 1, cmbTipoEqLinear_ATEN.Items.Count - 1)
        End Try
    End Sub


    ''' <summary>
    ''' Calcula a equação da curva ATT vs BRIX referente ao RF2
    ''' </summary>
    ''' <remarks></remarks>
    Sub RegressaoAtenuacao_RF2()
        ' Follows the same steps as RegressaoAtenuacao, applied to the RF2 grid, combo, arrays,
        ' series, chart and text boxes; the rules and examples given there hold here too.
        Dim i As Integer
        Dim aux As Integer = -1
        Try
            i = 0
            For i = 0 To dgViewAtenuacao_RF2.Rows.Count - 1
                If dgViewAtenuacao_RF2.Rows(i).Cells(1).Value = 0 And _
                  dgViewAtenuacao_RF2.Rows(i).Cells(2).Value = 0 Then
                    aux = i - 1
                    Exit For
                End If
            Next
            If (aux = -1) Or (aux = 0) Then Exit Sub
            If cmbTipoEqLinear_ATEN_RF2.SelectedIndex = -1 Then Exit Sub

            Point_Atenuacao_RF2.ClearDataPoints()
            i = 0
            For i = 0 To aux
                ' As for RF1, these arrays end with exactly aux + 1 elements, which is the count
                ' the later loops read.
                ReDim Preserve fAten_RF2(i)
                fAten_RF2(i) = dgViewAtenuacao_RF2.Rows(i).Cells(1).Value
                ReDim Preserve fbrix_Aten_RF2(i)
                fbrix_Aten_RF2(i) = dgViewAtenuacao_RF2.Rows(i).Cells(2).Value
                Point_Atenuacao_RF2.AddDataPoint(New NDataPoint(fAten_RF2(i), fbrix_Aten_RF2(i), "P" & i))
                Point_Atenuacao_RF2.InteractivityStyles.Add(i, New NInteractivityStyle("Valor " & Point_Atenuacao_RF2.Values.GetValueForIndex(i), CursorType.CenterCross))
            Next

            ChartControl_Atenuacao_RF2.Controller.Tools.Clear()
            Dim tooltipTool As New NTooltipTool
            tooltipTool.AutoPopDelay = 5000
            tooltipTool.ReshowDelay = 1000
            tooltipTool.InitialDelay = 500
            ChartControl_Atenuacao_RF2.Controller.Tools.Add(tooltipTool)
            Dim cursorTool As New NCursorTool
            ChartControl_Atenuacao_RF2.Controller.Tools.Add(cursorTool)
            Dim Grau As Integer = 1
            If cmbTipoEqLinear_ATEN_RF2.SelectedIndex = 0 Then
                Grau = 1
            ElseIf cmbTipoEqLinear_ATEN_RF2.SelectedIndex = 1 Then
                Grau = 2
            ElseIf cmbTipoEqLinear_ATEN_RF2.SelectedIndex = 2 Then
                Grau = 3
            ElseIf cmbTipoEqLinear_ATEN_RF2.SelectedIndex = 3 Then
                Grau = 4
            End If

            ' Coefficients come back lowest power first, and the branches below display them
            ' highest power first.
            Dim p As Double() = Fit.Polynomial(fAten_RF2, fbrix_Aten_RF2, Grau, LinearRegression.DirectRegressionMethod.QR)
            ' AJUSTAR NO CASO DE HOUVER UM VETOR ZERADO !!!!!!!!!!!!!!!!!!!
            If Double.IsNaN(p(0)) Then
                For x = 0 To p.Length - 1
                    p(x) = 0
                Next
            End If
            Dim R2 As Double = 0
            i = 0
            For i = 0 To fAten_RF2.Length - 1
                ReDim Preserve fbrix_atenEstimado_RF2(i)
                If cmbTipoEqLinear_ATEN_RF2.SelectedIndex = 0 Then ' Grau 1
                    ' Gera o brix estimado
                    fbrix_atenEstimado_RF2(i) = p(1) * Math.Pow(CDbl(fAten_RF2(i)), 1) + p(0)
                    'Mostra os coeficientes
                    txtCoef_a_Aten_RF2.Text = p(1)
                    txtCoef_b_Aten_RF2.Text = p(0)
                ElseIf cmbTipoEqLinear_ATEN_RF2.SelectedIndex = 1 Then ' Grau 2
                    ' Gera o brix estimado
                    fbrix_atenEstimado_RF2(i) = p(2) * Math.Pow(CDbl(fAten_RF2(i)), 2) + p(1) * Math.Pow(CDbl(fAten_RF2(i)), 1) + p(0)
                    'Mostra os coeficientes
                    txtCoef_a_Aten_RF2.Text = p(2)
                    txtCoef_b_Aten_RF2.Text = p(1)
                    txtCoef_c_Aten_RF2.Text = p(0)
                ElseIf cmbTipoEqLinear_ATEN_RF2.SelectedIndex = 2 Then  ' Grau 3
                    ' Gera o brix estimado
                    fbrix_atenEstimado_RF2(i) = p(3) * Math.Pow(CDbl(fAten_RF2(i)), 3) + p(2) * Math.Pow(CDbl(fAten_RF2(i)), 2) + p(1) * Math.Pow(CDbl(fAten_RF2(i)), 1) + p(0)
                    'Mostra os coeficientes
                    txtCoef_a_Aten_RF2.Text = p(3)
                    txtCoef_b_Aten_RF2.Text = p(2)
                    txtCoef_c_Aten_RF2.Text = p(1)
                    txtCoef_d_Aten_RF2.Text = p(0)
                ElseIf cmbTipoEqLinear_ATEN_RF2.SelectedIndex = 3 Then  ' Grau 4
                    ' Gera o brix estimado
                    fbrix_atenEstimado_RF2(i) = p(4) * Math.Pow(CDbl(fAten_RF2(i)), 4) + p(3) * Math.Pow(CDbl(fAten_RF2(i)), 3) + p(2) * Math.Pow(CDbl(fAten_RF2(i)), 2) + p(1) * Math.Pow(CDbl(fAten_RF2(i)), 1) + p(0)
                    'Mostra os coeficientes
                    txtCoef_a_Aten_RF2.Text = p(4)
                    txtCoef_b_Aten_RF2.Text = p(3)
                    txtCoef_c_Aten_RF2.Text = p(2)
                    txtCoef_d_Aten_RF2.Text = p(1)
                    txtCoef_e_Aten_RF2.Text = p(0)
                End If
            Next
            ' Calcula o R2 -------------------------
            R2 = GoodnessOfFit.CoefficientOfDetermination(fbrix_atenEstimado_RF2, fbrix_Aten_RF2)
            txtCoefR2_Aten_RF2.Text = Math.Round(R2, 3)


            'Soma a curva estimada -------------------
            line_Atenuacao_RF2.Values.Clear()
            CType(line_Atenuacao_RF2, NXYScatterSeries).XValues.Clear()
            For i = 0 To fAten_RF2.Length - 1
                line_Atenuacao_RF2.Values.Add(fbrix_atenEstimado_RF2(i))
                CType(line_Atenuacao_RF2, NXYScatterSeries).XValues.Add(fAten_RF2(i))
                line_Atenuacao_RF2.InteractivityStyles.Add(i, New NInteractivityStyle("Valor " & Math.Round(line_Atenuacao_RF2.Values.GetValueForIndex(i), 2), CursorType.CenterCross))
            Next
            'Assign
            ChartControl_Atenuacao_RF2.Controller.Tools.Clear()
            tooltipTool.AutoPopDelay = 5000
            tooltipTool.ReshowDelay = 1000
            tooltipTool.InitialDelay = 500
            ChartControl_Atenuacao_RF2.Controller.Tools.Add(tooltipTool)
            ChartControl_Atenuacao_RF2.Controller.Tools.Add(cursorTool)
            CType(line_Atenuacao_RF2, NXYScatterSeries).UseXValues = True
            line_Atenuacao_RF2.DisplayOnAxis(StandardAxis.PrimaryY, True)
            ChartControl_Atenuacao_RF2.Refresh()

        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
            MsgBox("Será alterada a ordem do polinômio para ordem: " & aux, MsgBoxStyle.Information)
            ' The fallback degree equals the number of data rows minus one, capped at the last
            ' combo entry.
            If aux >= 0 Then cmbTipoEqLinear_ATEN_RF2.SelectedIndex = Math.Min(aux - 1, cmbTipoEqLinear_ATEN_RF2.Items.Count - 1)
        End Try
    End Sub

    ''' <summary>
    ''' Runs several Math.NET fits on fixed arrays into locals, then redraws the RF1 chart with a
    ''' degree 4 fit over every grid row.
    ''' </summary>
    Sub TesteRegressaoAtenuacao()
        Dim vAuxiliarX As Double() = {1, 2, 3, 4, 5, 6, 7}
        Dim vAuxiliarY As Double() = {1, 2, 3, 4, 5, 6, 7}

        ' SimpleRegression.Fit returns (intercept, slope). These points lie on y = x, so Item1 is
        ' 0 and Item2 is 1, each computed by its own call.
        Dim Constante_A As Double = LinearRegression.SimpleRegression.Fit(vAuxiliarX, vAuxiliarY).Item1 'Coeficiente linear
        Dim Constante_B As Double = LinearRegression.SimpleRegression.Fit(vAuxiliarX, vAuxiliarY).Item2 'Coeficiente angular

        'Testando agora com regreção polinomial 
        Dim Coeff_Cte_Poly As Double = Polynomial.Fit(vAuxiliarX, vAuxiliarY, 3, LinearRegression.DirectRegressionMethod.QR).Coefficients.GetValue(1)

        'Linear
        Dim vTesteX As Double() = {10, 20, 30}
        Dim vTesteY As Double() = {15, 20, 25}
        ' The three points lie on y = 10 + 0.5x, so Fit.Line gives Item1 = 10 and Item2 = 0.5.
        Dim RetaTeste As Tuple(Of Double, Double) = Fit.Line(vTesteX, vTesteY)
        Dim Constante_A_L As Double = RetaTeste.Item1 'Coeficiente linear
        Dim Constante_B_L As Double = RetaTeste.Item2 'Coeficiente angular
        ' The same line fitted as a degree 1 polynomial comes back as {10, 0.5}, constant first,
        ' which is the order the regression methods above assume.
        Dim [Char] As Double() = Fit.Polynomial(vTesteX, vTesteY, 1, LinearRegression.DirectRegressionMethod.QR)

        ' TESTANDO O R2 ------------------------------------
        '----------------------------------------------------
        Dim vX() As Double = {1, 2, 3, 4, 5, 6, 7}
        Dim vXestimado() As Double = {7, 8, 9, 10, 11, 12, 45}
        ' Seven points are fitted with degree 3, so there are more points than the four
        ' coefficients.
        Dim p As Double() = Fit.Polynomial(vX, vXestimado, 3, LinearRegression.DirectRegressionMethod.QR)
        Dim p1 As Double() = Fit.Polynomial(vTesteX, vTesteY, 1, LinearRegression.DirectRegressionMethod.QR)

        ' This R² compares vX directly with vXestimado, not a fitted curve with its data.
        Dim R2 As Double = GoodnessOfFit.CoefficientOfDetermination(vX, vXestimado)


        ' The empty Catch ends the method silently on any exception and leaves whatever the chart
        ' and text boxes already showed.
        Try
            Point_Atenuacao.Values.Clear()
            ' Unlike RegressaoAtenuacao, every grid row is read with no stop at an all-zero row,
            ' and fAten and fbrix_Aten are overwritten with those rows.
            For i As Integer = 0 To dgViewAtenuacao_RF1.Rows.Count - 1
                ReDim Preserve fAten(i)
                fAten(i) = dgViewAtenuacao_RF1.Rows(i).Cells(1).Value
                ReDim Preserve fbrix_Aten(i)
                fbrix_Aten(i) = dgViewAtenuacao_RF1.Rows(i).Cells(2).Value
                Point_Atenuacao.AddDataPoint(New NDataPoint(fAten(i), fbrix_Aten(i), "P" & i))
                Point_Atenuacao.InteractivityStyles.Add(i, New NInteractivityStyle("Valor " & Point_Atenuacao.Values.GetValueForIndex(i), CursorType.CenterCross))
            Next

            ChartControl_Atenuacao.Controller.Tools.Clear()
            Dim tooltipTool As New NTooltipTool
            tooltipTool.AutoPopDelay = 5000
            tooltipTool.ReshowDelay = 1000
            tooltipTool.InitialDelay = 500
            ChartControl_Atenuacao.Controller.Tools.Add(tooltipTool)
            Dim cursorTool As New NCursorTool
            ChartControl_Atenuacao.Controller.Tools.Add(cursorTool)
            ' The degree is fixed at 4. pPoint_RF1 and pT_RF1 are computed alongside it, but the
            ' estimates and text boxes use pAtt_RF1.
            Dim pAtt_RF1 As Double() = Fit.Polynomial(fAten, fbrix_Aten, 4, LinearRegression.DirectRegressionMethod.QR)
            Dim pPoint_RF1 As Tuple(Of Double, Double) = Fit.Line(fAten, fbrix_Aten)
            Dim pT_RF1 As Double() = Fit.Polynomial(fAten, fbrix_Aten, 4, LinearRegression.DirectRegressionMethod.QR)
            Dim Y_RF1() As Double
            Dim R2_ As Double = 0
            ' Each estimate evaluates the degree 4 polynomial at that row's attenuation, as the
            ' SelectedIndex 3 branch of RegressaoAtenuacao does.
            For k = 0 To fAten.Length - 1
                ReDim Preserve Y_RF1(k)
                Y_RF1(k) = pAtt_RF1(4) * Math.Pow(CDbl(fAten(k)), 4) + pAtt_RF1(3) * Math.Pow(CDbl(fAten(k)), 3) + pAtt_RF1(2) * Math.Pow(CDbl(fAten(k)), 2) + pAtt_RF1(1) * Math.Pow(CDbl(fAten(k)), 1) + pAtt_RF1(0) 'Grau 4
            Next
            R2_ = GoodnessOfFit.CoefficientOfDetermination(Y_RF1, fbrix_Aten)


            line_Atenuacao.Values.Clear()
            CType(line_Atenuacao, NXYScatterSeries).XValues.Clear()
            For j = 0 To fAten.Length - 1
                line_Atenuacao.Values.Add(Y_RF1(j))
                CType(line_Atenuacao, NXYScatterSeries).XValues.Add(fAten(j))
                ' The tooltip here shows the unrounded estimate.
                line_Atenuacao.InteractivityStyles.Add(j, New NInteractivityStyle("Valor " & line_Atenuacao.Values(j), CursorType.CenterCross))
            Next
            'Assign
            ChartControl_Atenuacao.Controller.Tools.Clear()
            tooltipTool.AutoPopDelay = 5000
            tooltipTool.ReshowDelay = 1000
            tooltipTool.InitialDelay = 500
            ChartControl_Atenuacao.Controller.Tools.Add(tooltipTool)
            ChartControl_Atenuacao.Controller.Tools.Add(cursorTool)
            CType(line_Atenuacao, NXYScatterSeries).UseXValues = True
            line_Atenuacao.DisplayOnAxis(StandardAxis.PrimaryY, True)
            ChartControl_Atenuacao.Refresh()
            ' Coefficients go into boxes a to e highest power first, each rounded to three
            ' decimals, and the R² box is filled last. An exception before this point therefore
            ' leaves all these boxes unchanged.
            txtCoef_a_Aten.Text = Math.Round(pAtt_RF1(4), 3)
            txtCoef_b_Aten.Text = Math.Round(pAtt_RF1(3), 3)
            txtCoef_c_Aten.Text = Math.Round(pAtt_RF1(2), 3)
            txtCoef_d_Aten.Text = Math.Round(pAtt_RF1(1), 3)
            txtCoef_e_Aten.Text = Math.Round(pAtt_RF1(0), 3)
            txtCoefR2_Aten.Text = Math.Round(R2_, 3)
        Catch ex As Exception
        End Try

    End Sub

End Class
