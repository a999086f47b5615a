Option Compare Text

Imports System.Threading
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.GraphicsCore
Imports MathNet.Numerics.LinearRegression
Imports MathNet.Numerics

Partial Public Class frmWMT305_Config
    Inherits System.Windows.Forms.Form

    ' Vetores modelo de aten / brix


    ''' <summary>
    ''' Picks the polynomial order, 1 to 3, with the highest R² for the RF1 grid and selects it in
    ''' cmbTipoEqLinear_ATEN (order 1 when no order's R² is above zero). Returns True on success and
    ''' False when there are fewer than two points or an error occurs.
    ''' </summary>
    Public Function Funbln_CalcularMelhorCurvaAtenuacao_RF1() As Boolean
        Funbln_CalcularMelhorCurvaAtenuacao_RF1 = False
        Dim iSeeCur1 As Integer = -1
        Dim flo_CoefR2 As Single = 0
        Dim flo_CoefR2_MelhorCurva As Single = 0
        Dim flo_R2_MelhorCurva As Integer = 1

        Try
            ' The grid is read up to the first row whose attenuation and Brix cells are both zero.
            ' iSeeCur1 is the index of the last data row before it, so the point count is iSeeCur1
            ' + 1. With no such row, or with it at row 0 or 1, fewer than two points are known and
            ' the method stops.
            For i As Integer = 0 To dgViewAtenuacao_RF1.Rows.Count - 1
                ' Rows after the first all-zero row are ignored even if they hold data, and a
                ' measured point at (0, 0) ends the list.
                If dgViewAtenuacao_RF1.Rows(i).Cells(1).Value = 0 And dgViewAtenuacao_RF1.Rows(i).Cells(2).Value = 0 Then
                    iSeeCur1 = i - 1
                    Exit For
                End If
            Next i

            If iSeeCur1 = -1 Or iSeeCur1 = 0 Then
                MsgBox("São necessários pelo menos dois pares de pontos para calcular a melhor curva de correlação com o Brix!", MsgBoxStyle.Exclamation)
                Funbln_CalcularMelhorCurvaAtenuacao_RF1 = False
                Exit Function
            End If

            Dim iSeeCurMax As Integer = 1
            Dim iIteradaoCurva As Integer = 1

            'Definir o numéro de iterações a ser feitas, 
            'ou seja, definir até que ordem polinomial a função irá calcular o seu coeficiente de ajuste de regressão
            If iSeeCur1 >= 4 Then
                ' The tested order is capped at 3 and at iSeeCur1, the point count minus one.
                ' Example: an all-zero row at row 5 gives iSeeCur1 = 4, five points and orders 1
                ' to 3. An all-zero row at row 3 gives three points and orders 1 and 2.
                iSeeCurMax = 3
            ElseIf iSeeCur1 = 3 Then
                iSeeCurMax = 3
            ElseIf iSeeCur1 = 2 Then
                iSeeCurMax = 2
            Else
                iSeeCurMax = 1
            End If

            'Itera em todas as ordens polinomiais possíveis
            'Exemplo:
            'seeCur1 = 10
            'seeCurMax = 3
            'Então irá iterar 3 funções polinomiais de 1º,2º e 3º grau
            For iIteradaoCurva = 1 To iSeeCurMax

                Dim coeficientes() As Double
                Dim sSquared As Double
                Dim i As Integer
                Dim j As Integer

                'Associar as variáveis com seus respectivos locais na planilha
                For i = 0 To iSeeCur1
                    ' Each ReDim Preserve sets the upper bound to i, so after the loop the arrays
                    ' hold exactly iSeeCur1 + 1 points, trimming longer data left from an earlier
                    ' call. The same rows are reread for every order.
                    ReDim Preserve fAten(i)
                    fAten(i) = dgViewAtenuacao_RF1.Rows(i).Cells(1).Value
                    ReDim Preserve fbrix_Aten(i)
                    fbrix_Aten(i) = dgViewAtenuacao_RF1.Rows(i).Cells(2).Value
                Next i


                'Regressão linear polinomial
                'fbrix_Aten é a variável Y
                'fAten é a variável X
                coeficientes = Fit.Polynomial(fAten, fbrix_Aten, iIteradaoCurva, LinearRegression.DirectRegressionMethod.QR)
                ' Only the constant term is tested. If it is NaN, every coefficient is set to
                ' zero, so the estimates become a flat zero line instead of NaN values reaching
                ' R².
                If Double.IsNaN(coeficientes(0)) Then
                    For j = 0 To coeficientes.Length - 1
                        coeficientes(j) = 0.0
                    Next
                End If

                'Estimativa do valor de brix usando a função polinomial
                sSquared = 0.0
                For i = 0 To fAten.Length - 1
                    ' One estimate per measured point, in grid order, so it lines up element by
                    ' element with fbrix_Aten for R².
                    ReDim Preserve fbrix_atenEstimado(i)

                    ' Fit.Polynomial returns coefficients from the constant term upward, so
                    ' coeficientes(k) multiplies x^k.
                    If iIteradaoCurva = 1 Then
                        fbrix_atenEstimado(i) = coeficientes(1) * Math.Pow(fAten(i), 1) + coeficientes(0)
                    ElseIf iIteradaoCurva = 2 Then
                        fbrix_atenEstimado(i) = coeficientes(2) * Math.Pow(fAten(i), 2) + coeficientes(1) * Math.Pow(fAten(i), 1) + coeficientes(0)
                    ElseIf iIteradaoCurva = 3 Then
                        fbrix_atenEstimado(i) = coeficientes(3) * Math.Pow(fAten(i), 3) + coeficientes(2) * Math.Pow(fAten(i), 2) + coeficientes(1) * Math.Pow(fAten(i), 1) + coeficientes(0)
                    ElseIf iIteradaoCurva = 4 Then
                        fbrix_atenEstimado(i) = coeficientes(4) * Math.Pow(fAten(i), 4) + coeficientes(3) * Math.Pow(fAten(i), 3) + coeficientes(2) * Math.Pow(fAten(i), 2) + coeficientes(1) * Math.Pow(fAten(i), 1) + coeficientes(0)
                    End If

                Next i

                ' Math.NET takes the modelled values first and the observed values second.
                sSquared = GoodnessOfFit.CoefficientOfDetermination(fbrix_atenEstimado, fbrix_Aten)
                flo_CoefR2 = Math.Round(sSquared, 5)

                ' flo_CoefR2 is rounded to five places and so is the stored best, and the test is
                ' strict, so on a tie the lower order stays. Example: order 1 at 0.999991 and
                ' order 2 at 0.999994 both round to 0.99999, so order 1 stays. An order equal to
                ' the point count minus one passes through every point, so with three or four
                ' points the highest tested order normally reaches 1.
                If flo_CoefR2 > flo_CoefR2_MelhorCurva Then
                    flo_CoefR2_MelhorCurva = flo_CoefR2
                    flo_R2_MelhorCurva = iIteradaoCurva
                End If
            Next iIteradaoCurva

            'Ao alterar o elemento selecionado na combobox automaticamente é chamada a função para regressão da atenuação
            If cmbTipoEqLinear_ATEN.SelectedIndex = flo_R2_MelhorCurva - 1 Then
                RegressaoAtenuacao()
            Else
                cmbTipoEqLinear_ATEN.SelectedIndex = flo_R2_MelhorCurva - 1
            End If

            Funbln_CalcularMelhorCurvaAtenuacao_RF1 = True
        Catch ex As Exception
            Dim strErro As String = ""
            ' On any exception the function returns False and the combo is moved to index iSeeCur1
            ' - 1, that is order iSeeCur1, kept within the combo's entries.
            MsgBox(Err.Description, vbExclamation)
            MsgBox("Será alterada a ordem do polinômio para ordem: " & iSeeCur1, vbInformation)
            Call Sub_SelecionaOrdemPolinomio(cmbTipoEqLinear_ATEN, iSeeCur1)
        End Try

    End Function

    ''' <summary>
    ''' Fits the order selected in cmbTipoEqLinear_ATEN to the RF1 points, shows the coefficients
    ''' and R², and redraws the measured points and the fitted curve. With fewer than two points or
    ''' no selected order, it leaves everything unchanged without a message.
    ''' </summary>
    Public Sub RegressaoAtenuacao() Handles btnRegressaoAtenuacao.Click
        Dim iSeeCur1 As Integer = -1

        Try
            For i As Integer = 0 To dgViewAtenuacao_RF1.Rows.Count - 1
                If dgViewAtenuacao_RF1.Rows(i).Cells(1).Value = 0 And dgViewAtenuacao_RF1.Rows(i).Cells(2).Value = 0 Then
                    iSeeCur1 = i - 1
                    Exit For
                End If
            Next i

            If iSeeCur1 = -1 Or iSeeCur1 = 0 Then Exit Sub
            If cmbTipoEqLinear_ATEN.SelectedIndex = -1 Then Exit Sub

            'Limpar o array
            Point_Atenuacao.Values.Clear()
            Point_Atenuacao.XValues.Clear()

            For i As Integer = 0 To iSeeCur1
                ReDim Preserve fAten(i)

                'Estes arrays incluem o elemento zero
                fAten(i) = dgViewAtenuacao_RF1.Rows(i).Cells(1).Value
                ReDim Preserve fbrix_Aten(i)
                fbrix_Aten(i) = dgViewAtenuacao_RF1.Rows(i).Cells(2).Value

                ' Plot de pontos que serão usados para a regressão da equação
                Point_Atenuacao.AddDataPoint(New NDataPoint(fAten(i), fbrix_Aten(i), "P" & i))

                'Cria uma legenda
                Point_Atenuacao.InteractivityStyles.Add(i, New NInteractivityStyle("Valor " & Point_Atenuacao.Values.GetValueForIndex((i)), CursorType.Default))
            Next i

            'Parte necessária para tabela de valores e lente interativa do gráfico
            ChartControl_Atenuacao.Controller.Tools.Clear()

            Dim tooltipTool As NTooltipTool = New NTooltipTool()
            ' Adjust the tooltipTool title and time-out
            tooltipTool.AutoPopDelay = 5000
            ' 5 seconds
            tooltipTool.ReshowDelay = 1000
            ' 1 second
            tooltipTool.InitialDelay = 500
            ' timeout in milliseconds
            ' Add the tooltip tool
            ChartControl_Atenuacao.Controller.Tools.Add(tooltipTool)

            Dim cursorTool = New NCursorTool
            ChartControl_Atenuacao.Controller.Tools.Add(cursorTool)

            ' Index 0 to 3 maps to order 1 to 4. Any other index leaves order 1.
            Dim iPolynomialOrder As Integer = 1
            'Verificar qual o indice da ordem polinomial foi selecionada na combo box
            If cmbTipoEqLinear_ATEN.SelectedIndex = 0 Then
                iPolynomialOrder = 1
            ElseIf cmbTipoEqLinear_ATEN.SelectedIndex = 1 Then
                iPolynomialOrder = 2
            ElseIf cmbTipoEqLinear_ATEN.SelectedIndex = 2 Then
                iPolynomialOrder = 3
            ElseIf cmbTipoEqLinear_ATEN.SelectedIndex = 3 Then
                iPolynomialOrder = 4
            End If

            'Regressão linear polinomial
            'Faz o ajuste da curva base no armazenamento de aten x brix
            Dim coeficientes() As Double
            coeficientes = Fit.Polynomial(fAten, fbrix_Aten, iPolynomialOrder, LinearRegression.DirectRegressionMethod.QR)
            If Double.IsNaN(coeficientes(0)) Then
                For j = 0 To coeficientes.Length - 1
                    coeficientes(j) = 0.0
                Next
            End If

            'Estimativa do valor de brix usando a função polinomial
            Dim sSquared As Double
            sSquared = 0.0
            For i = 0 To fAten.Length - 1
                ReDim Preserve fbrix_atenEstimado(i)

                If cmbTipoEqLinear_ATEN.SelectedIndex = 0 Then
                    ' y = ax + b
                    fbrix_atenEstimado(i) = coeficientes(1) * Math.Pow(fAten(i), 1) + coeficientes(0)
                    ' Box a always takes the highest-order coefficient and the last used box takes
                    ' the constant. Only the boxes of the chosen order are written; the others
                    ' keep their previous text. The same values are rewritten on every pass of the
                    ' loop.
                    txtCoef_a_Aten.Text = coeficientes(1)
                    txtCoef_b_Aten.Text = coeficientes(0)

                ElseIf cmbTipoEqLinear_ATEN.SelectedIndex = 1 Then
                    'y = ax^2 + bx + c
                    fbrix_atenEstimado(i) = coeficientes(2) * Math.Pow(fAten(i), 2) + coeficientes(1) * Math.Pow(fAten(i), 1) + coeficientes(0)
                    txtCoef_a_Aten.Text = coeficientes(2)
                    txtCoef_b_Aten.Text = coeficientes(1)
                    txtCoef_c_Aten.Text = coeficientes(0)

                ElseIf cmbTipoEqLinear_ATEN.SelectedIndex = 2 Then
                    'y = ax^3 + bx^2 + cx + d
                    fbrix_atenEstimado(i) = coeficientes(3) * Math.Pow(fAten(i), 3) + coeficientes(2) * Math.Pow(fAten(i), 2) + coeficientes(1) * Math.Pow(fAten(i), 1) + coeficientes(0)
                    txtCoef_a_Aten.Text = coeficientes(3)
                    txtCoef_b_Aten.Text = coeficientes(2)
                    txtCoef_c_Aten.Text = coeficientes(1)
                    txtCoef_d_Aten.Text = coeficientes(0)

                ElseIf cmbTipoEqLinear_ATEN.SelectedIndex = 3 Then
                    'y = ax^4 + bx^3 + cx^2 + dx + e
                    fbrix_atenEstimado(i) = coeficientes(4) * Math.Pow(fAten(i), 4) + coeficientes(3) * Math.Pow(fAten(i), 3) + coeficientes(2) * Math.Pow(fAten(i), 2) + coeficientes(1) * Math.Pow(fAten(i), 1) + coeficientes(0)
                    txtCoef_a_Aten.Text = coeficientes(4)
                    txtCoef_b_Aten.Text = coeficientes(3)
                    txtCoef_c_Aten.Text = coeficientes(2)
                    txtCoef_d_Aten.Text = coeficientes(1)
                    txtCoef_e_Aten.Text = coeficientes(0)
                End If
            Next i

            sSquared = GoodnessOfFit.CoefficientOfDetermination(fbrix_atenEstimado, fbrix_Aten)
            ' Shown to three decimals, while the best-curve search compares at five.
            txtCoefR2_Aten.Text = Math.Round(sSquared, 3)

            '   Criação de uma nova série de pontos
            'Limpar o array
            line_Atenuacao.Values.Clear()
            ' The curve is drawn only at the measured attenuation values, in grid order, so the
            ' smooth line joins these estimates. The X values are needed because UseXValues is set
            ' below.
            CType(line_Atenuacao, NXYScatterSeries).XValues.Clear()

            For i = 0 To fAten.Length - 1
                line_Atenuacao.Values.Add(fbrix_atenEstimado(i))
                CType(line_Atenuacao, NXYScatterSeries).XValues.Add(fAten(i))

                'Cria uma legenda (duas casas decimais)
                line_Atenuacao.InteractivityStyles.Add(i, New NInteractivityStyle("Valor " & Math.Round(line_Atenuacao.Values.GetValueForIndex((i)), 2), CursorType.Default))
            Next

            'Parte de tabela de valores
            ChartControl_Atenuacao.Controller.Tools.Clear()
            'No novo plot, acrescenta-se as legendas e as ferramentas interativas (cursor e tabela de valores)
            tooltipTool.AutoPopDelay = 5000
            tooltipTool.ReshowDelay = 1000
            tooltipTool.InitialDelay = 500
            ChartControl_Atenuacao.Controller.Tools.Add(tooltipTool)
            ChartControl_Atenuacao.Controller.Tools.Add(cursorTool)

            'Uso dos valores de X no plot
            CType(line_Atenuacao, NXYScatterSeries).UseXValues = True 'Plota os valores de X

            line_Atenuacao.DisplayOnAxis(StandardAxis.PrimaryY, True)
            ChartControl_Atenuacao.Refresh()

        Catch ex As Exception
            Dim strErro As String = ""
            MsgBox(Err.Description, vbExclamation)
            MsgBox("Será alterada a ordem do polinômio para ordem: " & iSeeCur1, vbInformation)
            ' Same fallback as in the best-curve search: index iSeeCur1 - 1.
            Call Sub_SelecionaOrdemPolinomio(cmbTipoEqLinear_ATEN, iSeeCur1)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors RegressaoAtenuacao for the RF2 grid, arrays, combo, boxes and chart. A change to one
    ''' should be made in the other.
    ''' </summary>
    Public Sub RegressaoAtenuacao_RF2() Handles btnRegressaoAtenuacao_RF2.Click
        Dim iSeeCur1 As Integer = -1

        Try
            For i As Integer = 0 To dgViewAtenuacao_RF2.Rows.Count - 1
                If dgViewAtenuacao_RF2.Rows(i).Cells(1).Value = 0 And dgViewAtenuacao_RF2.Rows(i).Cells(2).Value = 0 Then
                    iSeeCur1 = i - 1
                    Exit For
                End If
            Next i

            If iSeeCur1 = -1 Or iSeeCur1 = 0 Then Exit Sub
            If cmbTipoEqLinear_ATEN_RF2.SelectedIndex = -1 Then Exit Sub

            'Limpar o array
            Point_Atenuacao_RF2.Values.Clear()
            Point_Atenuacao_RF2.XValues.Clear()

            For i As Integer = 0 To iSeeCur1
                ReDim Preserve fAten_RF2(i)

                'Estes arrays incluem o elemento zero
                fAten_RF2(i) = dgViewAtenuacao_RF2.Rows(i).Cells(1).Value
                ReDim Preserve fbrix_Aten_RF2(i)
                fbrix_Aten_RF2(i) = dgViewAtenuacao_RF2.Rows(i).Cells(2).Value

                ' Plot de pontos que serão usados para a regressão da equação
                Point_Atenuacao_RF2.AddDataPoint(New NDataPoint(fAten_RF2(i), fbrix_Aten_RF2(i), "P" & i))

                'Cria uma legenda
                Point_Atenuacao_RF2.InteractivityStyles.Add(i, New NInteractivityStyle("Valor " & Point_Atenuacao_RF2.Values.GetValueForIndex((i)), CursorType.Default))
            Next i

            'Parte necessária para tabela de valores e lente interativa do gráfico
            ChartControl_Atenuacao_RF2.Controller.Tools.Clear()

            Dim tooltipTool As NTooltipTool = New NTooltipTool()
            ' Adjust the tooltipTool title and time-out
            tooltipTool.AutoPopDelay = 5000
            ' 5 seconds
            tooltipTool.ReshowDelay = 1000
            ' 1 second
            tooltipTool.InitialDelay = 500
            ' timeout in milliseconds
            ' Add the tooltip tool
            ChartControl_Atenuacao_RF2.Controller.Tools.Add(tooltipTool)

            Dim cursorTool = New NCursorTool
            ChartControl_Atenuacao_RF2.Controller.Tools.Add(cursorTool)

            Dim iPolynomialOrder As Integer = 1
            'Verificar qual o indice da ordem polinomial foi selecionada na combo box
            If cmbTipoEqLinear_ATEN_RF2.SelectedIndex = 0 Then
                iPolynomialOrder = 1
            ElseIf cmbTipoEqLinear_ATEN_RF2.SelectedIndex = 1 Then
                iPolynomialOrder = 2
            ElseIf cmbTipoEqLinear_ATEN_RF2.SelectedIndex = 2 Then
                iPolynomialOrder = 3
            ElseIf cmbTipoEqLinear_ATEN_RF2.SelectedIndex = 3 Then
                iPolynomialOrder = 4
            End If

            'Regressão linear polinomial
            'Faz o ajuste da curva base no armazenamento de aten x brix
            Dim coeficientes() As Double
            coeficientes = Fit.Polynomial(fAten_RF2, fbrix_Aten_RF2, iPolynomialOrder, LinearRegression.DirectRegressionMethod.QR)
            If Double.IsNaN(coeficientes(0)) Then
                For j = 0 To coeficientes.Length - 1
                    coeficientes(j) = 0.0
                Next
            End If

            'Estimativa do valor de brix usando a função polinomial
            Dim sSquared As Double
            sSquared = 0.0
            For i = 0 To fAten_RF2.Length - 1
                ReDim Preserve fbrix_atenEstimado_RF2(i)

                If cmbTipoEqLinear_ATEN_RF2.SelectedIndex = 0 Then
                    ' y = ax + b
                    fbrix_atenEstimado_RF2(i) = coeficientes(1) * Math.Pow(fAten_RF2(i), 1) + coeficientes(0)
                    txtCoef_a_Aten_RF2.Text = coeficientes(1)
                    txtCoef_b_Aten_RF2.Text = coeficientes(0)

                ElseIf cmbTipoEqLinear_ATEN_RF2.SelectedIndex = 1 Then
                    'y = ax^2 + bx + c
                    fbrix_atenEstimado_RF2(i) = coeficientes(2) * Math.Pow(fAten_RF2(i), 2) + coeficientes(1) * Math.Pow(fAten_RF2(i), 1) + coeficientes(0)
                    txtCoef_a_Aten_RF2.Text = coeficientes(2)
                    txtCoef_b_Aten_RF2.Text = coeficientes(1)
                    txtCoef_c_Aten_RF2.Text = coeficientes(0)

                ElseIf cmbTipoEqLinear_ATEN_RF2.SelectedIndex = 2 Then
                    'y = ax^3 + bx^2 + cx + d
                    fbrix_atenEstimado_RF2(i) = coeficientes(3) * Math.Pow(fAten_RF2(i), 3) + coeficientes(2) * Math.Pow(fAten_RF2(i), 2) + coeficientes(1) * Math.Pow(fAten_RF2(i), 1) + coeficientes(0)
                    txtCoef_a_Aten_RF2.Text = coeficientes(3)
                    txtCoef_b_Aten_RF2.Text = coeficientes(2)
                    txtCoef_c_Aten_RF2.Text = coeficientes(1)
                    txtCoef_d_Aten_RF2.Text = coeficientes(0)

                ElseIf cmbTipoEqLinear_ATEN_RF2.SelectedIndex = 3 Then
                    'y = ax^4 + bx^3 + cx^2 + dx + e
                    fbrix_atenEstimado_RF2(i) = coeficientes(4) * Math.Pow(fAten_RF2(i), 4) + coeficientes(3) * Math.Pow(fAten_RF2(i), 3) + coeficientes(2) * Math.Pow(fAten_RF2(i), 2) + coeficientes(1) * Math.Pow(fAten_RF2(i), 1) + coeficientes(0)
                    txtCoef_a_Aten_RF2.Text = coeficientes(4)
                    txtCoef_b_Aten_RF2.Text = coeficientes(3)
                    txtCoef_c_Aten_RF2.Text = coeficientes(2)
                    txtCoef_d_Aten_RF2.Text = coeficientes(1)
                    txtCoef_e_Aten_RF2.Text = coeficientes(0)
                End If
            Next i

            sSquared = GoodnessOfFit.CoefficientOfDetermination(fbrix_atenEstimado_RF2, fbrix_Aten_RF2)
            txtCoefR2_Aten_RF2.Text = Math.Round(sSquared, 3)

            '   Criação de uma nova série de pontos
            'Limpar o array
            line_Atenuacao_RF2.Values.Clear()
            CType(line_Atenuacao_RF2, NXYScatterSeries).XValues.Clear()

            For i = 0 To fAten_RF2.Length - 1
                line_Atenuacao_RF2.Values.Add(fbrix_atenEstimado_RF2(i))
                CType(line_Atenuacao_RF2, NXYScatterSeries).XValues.Add(fAten_RF2(i))

                'Cria uma legenda (duas casas decimais)
                line_Atenuacao_RF2.InteractivityStyles.Add(i, New NInteractivityStyle("Valor " & Math.Round(line_Atenuacao_RF2.Values.GetValueForIndex((i)), 2), CursorType.Default))
            Next

            'Parte de tabela de valores
            ChartControl_Atenuacao_RF2.Controller.Tools.Clear()
            'No novo plot, acrescenta-se as legendas e as ferramentas interativas (cursor e tabela de valores)
            tooltipTool.AutoPopDelay = 5000
            tooltipTool.ReshowDelay = 1000
            tooltipTool.InitialDelay = 500
            ChartControl_Atenuacao_RF2.Controller.Tools.Add(tooltipTool)
            ChartControl_Atenuacao_RF2.Controller.Tools.Add(cursorTool)

            'Uso dos valores de X no plot
            CType(line_Atenuacao_RF2, NXYScatterSeries).UseXValues = True 'Plota os valores de X

            line_Atenuacao_RF2.DisplayOnAxis(StandardAxis.PrimaryY, True)
            ChartControl_Atenuacao_RF2.Refresh()

        Catch ex As Exception
            Dim strErro As String = ""
            MsgBox(Err.Description, vbExclamation)
            MsgBox("Será alterada a ordem do polinômio para ordem: " & iSeeCur1, vbInformation)
            Call Sub_SelecionaOrdemPolinomio(cmbTipoEqLinear_ATEN_RF2, iSeeCur1)
        End Try
    End Sub

    ''' <summary>
    ''' Selects polynomial order pintOrdem in the combo, that is index pintOrdem - 1, kept within
    ''' the combo's entries; an order below 1 or an empty combo leaves no selection (-1).
    ''' </summary>
    Private Sub Sub_SelecionaOrdemPolinomio(ByVal pcmbTipoEq As ComboBox, ByVal pintOrdem As Integer)
        pcmbTipoEq.SelectedIndex = Math.Max(-1, Math.Min(pintOrdem - 1, pcmbTipoEq.Items.Count - 1))
    End Sub


End Class
