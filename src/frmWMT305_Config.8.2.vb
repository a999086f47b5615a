' Fits least-squares polynomials to pairs of values typed into grids on the form and shows the
' results in a chart, text boxes and combo boxes. Each routine finds where the data ends by
' scanning for the first row whose columns 1 and 2 are both zero. It copies the rows above that
' row into form-level Double arrays, fits them with MathNet.Numerics Fit.Polynomial and scores the
' fit with GoodnessOfFit.CoefficientOfDetermination. RegressaoDefasagem_RF2 fits at the order
' picked in its combo and redraws its chart. The two attenuation functions try orders 1 up to at
' most 3 and keep the order with the highest rounded R², then select it in their combo. Both
' attenuation functions fill the same fAten, fbrix_Aten and fbrix_atenEstimado arrays, so each
' call replaces what the other left there.
Option Compare Text

Imports Garravel.frmWMT305_Config
Imports Garravel.LogErro
Imports Nevron.Chart
Imports MathNet.Numerics
Imports MathNet.Numerics.LinearRegression

Partial Public Class frmWMT305_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fits the phase grid at the order chosen in the combo, plots the raw points and the fitted
    ''' curve, and writes the coefficients and R² into text boxes. Returns without fitting when
    ''' fewer than two data rows come before a zero row, or when no order is selected.
    ''' </summary>
    Public Sub RegressaoDefasagem_RF2()
        ' Index of the last data row. It stays -1 when no terminating zero row is found, and that
        ' ends the routine without fitting.
        Dim lngRowPosUntil As Integer = -1

        Try

            Dim value, i As Integer
            i = 0

            For i = 0 To Me.dgViewLinDefasagem_RF2.Rows.Count - 1
                ' Under late binding a cell holding Nothing compares equal to 0, so an empty row
                ' also ends the data. And, not AndAlso, evaluates both cells. Example: nonzero
                ' rows 0 to 3 and a zero row 4 give lngRowPosUntil = 3, which is four data rows.
                If Me.dgViewLinDefasagem_RF2.Rows(i).Cells(1).Value = 0 And Me.dgViewLinDefasagem_RF2.Rows(i).Cells(2).Value = 0 Then
                    lngRowPosUntil = i - 1
                    Exit For
                End If
            Next

            ' Zero means a single data row, which is too few for even a straight line. -1 covers
            ' both a zero first row and a grid with no zero row.
            If lngRowPosUntil = -1 Or lngRowPosUntil = 0 Then Exit Sub

            value = 1
            ' Combo index 0 to 3 maps to polynomial order 1 to 4, and value is the order passed to
            ' the fit.
            If Me.cmbTipoEqLinear_DEF_RF2.SelectedIndex = -1 Then
                Exit Sub
            ElseIf Me.cmbTipoEqLinear_DEF_RF2.SelectedIndex = 0 Then
                value = 1
            ElseIf Me.cmbTipoEqLinear_DEF_RF2.SelectedIndex = 1 Then
                value = 2
            ElseIf Me.cmbTipoEqLinear_DEF_RF2.SelectedIndex = 2 Then
                value = 3
            ElseIf Me.cmbTipoEqLinear_DEF_RF2.SelectedIndex = 3 Then
                value = 4
            End If

            ' Clearing first stops points from an earlier run from piling up on the scatter.
            Me.Point_Defasagem_RF2.ClearDataPoints()

            'Setando os novos valores
            For i = 0 To lngRowPosUntil
                ' Each pass of ReDim Preserve resizes the array to i+1 elements. After the loop
                ' both arrays hold exactly lngRowPosUntil+1 values, even if an earlier run left
                ' them longer.
                ReDim Preserve Me.ffase_RF2(i)
                Me.ffase_RF2(i) = CDbl(Me.dgViewLinDefasagem_RF2.Rows(i).Cells(1).Value)
                ReDim Preserve Me.fbrix_fase_RF2(i)
                Me.fbrix_fase_RF2(i) = CDbl(Me.dgViewLinDefasagem_RF2.Rows(i).Cells(2).Value)

                Me.Point_Defasagem_RF2.AddDataPoint(New NDataPoint(Me.ffase_RF2(i), Me.fbrix_fase_RF2(i), "P" + CStr(i)))
                ' The tooltip text uses the value the series holds at index i, which is the column
                ' 2 value just added.
                Me.Point_Defasagem_RF2.InteractivityStyles.Add(i, New Nevron.GraphicsCore.NInteractivityStyle("Valor " & Me.Point_Defasagem_RF2.Values.GetValueForIndex(i), Nevron.GraphicsCore.CursorType.Default))
            Next

            ' Clearing before adding keeps repeated runs from stacking duplicate tooltip and
            ' cursor tools. The same clear-and-add is repeated after the curve is built.
            Me.ChartControl_Defasagem_RF2.Controller.Tools.Clear()

            Dim tooltipTool As New Nevron.Chart.WinForm.NTooltipTool()
            tooltipTool.AutoPopDelay = 5000
            tooltipTool.ReshowDelay = 1000
            tooltipTool.InitialDelay = 500
            Me.ChartControl_Defasagem_RF2.Controller.Tools.Add(tooltipTool)

            Dim cursorTool As New Nevron.Chart.WinForm.NCursorTool()
            Me.ChartControl_Defasagem_RF2.Controller.Tools.Add(cursorTool)

            Dim fcoefDefasagemVol() As Double
            Dim i_max As Integer
            Dim fR2 As Double

            ' Fit.Polynomial returns coefficients in ascending power, with index 0 as the constant
            ' term. An order-n fit gives n+1 values, and the highest index holds the leading
            ' coefficient.
            fcoefDefasagemVol = MathNet.Numerics.Fit.Polynomial(Me.ffase_RF2, Me.fbrix_fase_RF2, value)

            ' Only the constant term is tested. When it is NaN every coefficient is zeroed, so the
            ' estimate is 0 at every point and R² is computed from that flat curve.
            If Double.IsNaN(fcoefDefasagemVol(0)) = True Then
                For i_max = 0 To fcoefDefasagemVol.Length - 1
                    fcoefDefasagemVol(i_max) = 0
                Next
            End If

            fR2 = 0
            For i = 0 To Me.ffase_RF2.Length - 1
                ReDim Preserve Me.fbrix_faseEstimado_RF2(i)

                ' Evaluates the polynomial at each x. Text box a always gets the highest-power
                ' coefficient, and the constant goes into the last box used, so for order 1 box a
                ' holds the slope and box b the intercept. The boxes are rewritten on every pass
                ' with the same values.
                If Me.cmbTipoEqLinear_DEF_RF2.SelectedIndex = 0 Then
                    Me.fbrix_faseEstimado_RF2(i) = fcoefDefasagemVol(1) * Math.Pow(Me.ffase_RF2(i), 1) + fcoefDefasagemVol(0)
                    Me.txtCoef_a_Def_RF2.Text = CStr(fcoefDefasagemVol(1))
                    Me.txtCoef_b_Def_RF2.Text = CStr(fcoefDefasagemVol(0))
                ElseIf Me.cmbTipoEqLinear_DEF_RF2.SelectedIndex = 1 Then
                    Me.fbrix_faseEstimado_RF2(i) = fcoefDefasagemVol(2) * Math.Pow(Me.ffase_RF2(i), 2) + fcoefDefasagemVol(1) * Math.Pow(Me.ffase_RF2(i), 1) + fcoefDefasagemVol(0)
                    Me.txtCoef_a_Def_RF2.Text = CStr(fcoefDefasagemVol(2))
                    Me.txtCoef_b_Def_RF2.Text = CStr(fcoefDefasagemVol(1))
                    Me.txtCoef_c_Def_RF2.Text = CStr(fcoefDefasagemVol(0))
                ElseIf Me.cmbTipoEqLinear_DEF_RF2.SelectedIndex = 2 Then
                    Me.fbrix_faseEstimado_RF2(i) = fcoefDefasagemVol(3) * Math.Pow(Me.ffase_RF2(i), 3) + fcoefDefasagemVol(2) * Math.Pow(Me.ffase_RF2(i), 2) + fcoefDefasagemVol(1) * Math.Pow(Me.ffase_RF2(i), 1) + fcoefDefasagemVol(0)
                    Me.txtCoef_a_Def_RF2.Text = CStr(fcoefDefasagemVol(3))
                    Me.txtCoef_b_Def_RF2.Text = CStr(fcoefDefasagemVol(2))
                    Me.txtCoef_c_Def_RF2.Text = CStr(fcoefDefasagemVol(1))
                    Me.txtCoef_d_Def_RF2.Text = CStr(fcoefDefasagemVol(0))
                ElseIf Me.cmbTipoEqLinear_DEF_RF2.SelectedIndex = 3 Then
                    Me.fbrix_faseEstimado_RF2(i) = fcoefDefasagemVol(4) * Math.Pow(Me.ffase_RF2(i), 4) + fcoefDefasagemVol(3) * Math.Pow(Me.ffase_RF2(i), 3) + fcoefDefasagemVol(2) * Math.Pow(Me.ffase_RF2(i), 2) + fcoefDefasagemVol(1) * Math.Pow(Me.ffase_RF2(i), 1) + fcoefDefasagemVol(0)
                    Me.txtCoef_a_Def_RF2.Text = CStr(fcoefDefasagemVol(4))
                    Me.txtCoef_b_Def_RF2.Text = CStr(fcoefDefasagemVol(3))
                    Me.txtCoef_c_Def_RF2.Text = CStr(fcoefDefasagemVol(2))
                    Me.txtCoef_d_Def_RF2.Text = CStr(fcoefDefasagemVol(1))
                    Me.txtCoef_e_Def_RF2.Text = CStr(fcoefDefasagemVol(0))
                End If
            Next

            ' Modelled values are passed first and observed values second. The result is rounded
            ' to 5 places for display only.
            fR2 = GoodnessOfFit.CoefficientOfDetermination(Me.fbrix_faseEstimado_RF2, Me.fbrix_fase_RF2)

            Me.txtCoefR2_Def_RF2.Text = CStr(Math.Round(fR2, 5))
            ' The fitted line is rebuilt from scratch. Both the Y and X lists are cleared so their
            ' indexes stay paired.
            Me.line_Defasagem_RF2.Values.Clear()
            CType(Me.line_Defasagem_RF2, Nevron.Chart.NXYScatterSeries).XValues.Clear()

            For i = 0 To Me.ffase_RF2.Length - 1
                ' The curve is sampled only at the data x values, in grid order. When the x values
                ' are not sorted, the line joins the points in that order.
                CType(line_Defasagem_RF2, Nevron.Chart.NSeries).Values.Add(Me.fbrix_faseEstimado_RF2(i))
                CType(line_Defasagem_RF2, Nevron.Chart.NXYScatterSeries).XValues.Add(Me.ffase_RF2(i))
                CType(line_Defasagem_RF2, Nevron.Chart.NSeries).InteractivityStyles.Add(i, New Nevron.GraphicsCore.NInteractivityStyle("Valor " & Math.Round(CType(line_Defasagem_RF2, Nevron.Chart.NSeries).Values.GetValueForIndex(i), 2), Nevron.GraphicsCore.CursorType.Default))
            Next

            Me.ChartControl_Defasagem_RF2.Controller.Tools.Clear()
            tooltipTool.AutoPopDelay = 5000
            tooltipTool.ReshowDelay = 1000
            tooltipTool.InitialDelay = 500
            Me.ChartControl_Defasagem_RF2.Controller.Tools.Add(tooltipTool)

            Me.ChartControl_Defasagem_RF2.Controller.Tools.Add(cursorTool)
            ' UseXValues makes the series plot against the XValues just filled instead of against
            ' the point index.
            CType(Me.line_Defasagem_RF2, NXYScatterSeries).UseXValues = True
            Me.line_Defasagem_RF2.DisplayOnAxis(StandardAxis.PrimaryY, True)


            ' Repaints the chart so the new points and curve appear.
            Me.ChartControl_Defasagem_RF2.Refresh()

        Catch ex As Exception
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
            MsgBox("Será alterada a ordem do polinômio para ordem: " & lngRowPosUntil, MsgBoxStyle.Information)
            ' Falls back to order lngRowPosUntil, the number of data rows minus one, which is the
            ' highest order those points can fix. For example, 3 data rows give index 1, which is
            ' order 2. The index is kept within the combo's entries; the message shows the uncapped order.
            Me.cmbTipoEqLinear_DEF_RF2.SelectedIndex = Math.Max(-1, Math.Min(lngRowPosUntil - 1, Me.cmbTipoEqLinear_DEF_RF2.Items.Count - 1))
        End Try
    End Sub

    ''' <summary>
    ''' Picks the attenuation-curve order with the best R² from the RF2 grid, selects it in
    ''' cmbTipoEqLinear_ATEN_RF2 and refits there. Returns True on success, and False when there is
    ''' too little data or an exception occurs.
    ''' </summary>
    Public Function Funbln_CalcularMelhorCurvaAtenuacao_RF2() As Boolean
        Dim fbln_CurvaAtenuacao_RF2 As Boolean = False

        Dim lngRowPosUntil As Integer = -1
        ' Holds the best rounded R² so far as a Single, and flngIndice holds the order that
        ' produced it.
        Dim fR2Max As Single = 0
        Dim flngIndice As Integer = 1

        Try

            Dim value, i As Integer
            Dim fcoefAtenuacao() As Double
            Dim i_max As Integer

            i = 0

            For i = 0 To Me.dgViewAtenuacao_RF2.Rows.Count - 1
                If Me.dgViewAtenuacao_RF2.Rows(i).Cells(1).Value = 0 And Me.dgViewAtenuacao_RF2.Rows(i).Cells(2).Value = 0 Then
                    lngRowPosUntil = i - 1
                    Exit For
                End If
            Next

            ' Exit Try jumps to the Return, so the function yields False after the message.
            If lngRowPosUntil = -1 Or lngRowPosUntil = 0 Then
                MsgBox("São necessários pelo menos dois pares de pontos para calcular a melhor curva de correlação com o Brix!", MsgBoxStyle.Exclamation)
                fbln_CurvaAtenuacao_RF2 = False
                Exit Try
            Else

                Dim fR2 As Double
                Dim i_grau As Integer

                value = 1
                i_grau = 1

                ' The highest order tried is the number of data rows minus one, capped at 3. For
                ' example, lngRowPosUntil 1 (two points) tries only order 1, 2 tries orders up to
                ' 2, and 3 or more tries orders 1 to 3.
                If lngRowPosUntil >= 4 Then
                    i_grau = 3
                ElseIf lngRowPosUntil = 3 Then
                    i_grau = 3
                ElseIf lngRowPosUntil = 2 Then
                    i_grau = 2
                Else
                    i_grau = 1
                End If

                For value = 1 To i_grau

                    ' The arrays are refilled on every order pass with the same grid values. ReDim
                    ' Preserve leaves them exactly lngRowPosUntil+1 long.
                    For i = 0 To lngRowPosUntil
                        ReDim Preserve Me.fAten(i)
                        Me.fAten(i) = CDbl(Me.dgViewAtenuacao_RF2.Rows(i).Cells(1).Value)
                        ReDim Preserve Me.fbrix_Aten(i)
                        Me.fbrix_Aten(i) = CDbl(Me.dgViewAtenuacao_RF2.Rows(i).Cells(2).Value)

                    Next

                    ' Uses QR decomposition for the least-squares solve. The coefficients come
                    ' back in ascending power, as in RegressaoDefasagem_RF2.
                    fcoefAtenuacao = MathNet.Numerics.Fit.Polynomial(Me.fAten, Me.fbrix_Aten, value, DirectRegressionMethod.QR)

                    If Double.IsNaN(fcoefAtenuacao(0)) = True Then
                        For i_max = 0 To fcoefAtenuacao.Length - 1
                            fcoefAtenuacao(i_max) = 0
                        Next
                    End If

                    fR2 = 0
                    ' The estimates use the current pass's order to pick which coefficients to
                    ' sum. fbrix_atenEstimado ends the same length as fAten.
                    For i = 0 To Me.fAten.Length - 1
                        ReDim Preserve Me.fbrix_atenEstimado(i)

                        If value = 1 Then
                            Me.fbrix_atenEstimado(i) = fcoefAtenuacao(1) * Math.Pow(Me.fAten(i), 1) + fcoefAtenuacao(0)

                        ElseIf value = 2 Then
                            Me.fbrix_atenEstimado(i) = fcoefAtenuacao(2) * Math.Pow(Me.fAten(i), 2) + fcoefAtenuacao(1) * Math.Pow(Me.fAten(i), 1) + fcoefAtenuacao(0)


                        ElseIf value = 3 Then
                            Me.fbrix_atenEstimado(i) = fcoefAtenuacao(3) * Math.Pow(Me.fAten(i), 3) + fcoefAtenuacao(2) * Math.Pow(Me.fAten(i), 2) + fcoefAtenuacao(1) * Math.Pow(Me.fAten(i), 1) + fcoefAtenuacao(0)


                        ElseIf value = 4 Then
                            Me.fbrix_atenEstimado(i) = fcoefAtenuacao(4) * Math.Pow(Me.fAten(i), 4) + fcoefAtenuacao(3) * Math.Pow(Me.fAten(i), 3) + fcoefAtenuacao(2) * Math.Pow(Me.fAten(i), 2) + fcoefAtenuacao(1) * Math.Pow(Me.fAten(i), 1) + fcoefAtenuacao(0)

                        End If
                    Next

                    ' R² compares the estimated values with the observed column 2 values for this
                    ' order only.
                    fR2 = GoodnessOfFit.CoefficientOfDetermination(Me.fbrix_atenEstimado, Me.fbrix_Aten)

                    ' R² is rounded to 5 decimals and must strictly exceed the best so far, so on
                    ' a tie the lower order is kept. fR2Max starts at 0, so if no order gives a
                    ' rounded R² above 0, flngIndice stays 1 and order 1 is selected.
                    If CSng(Math.Round(fR2, 5)) > fR2Max Then
                        fR2Max = CSng(Math.Round(fR2, 5))
                        ' Example: rounded R² values of 0.95000, 0.99120 and 0.99120 for orders 1
                        ' to 3 leave flngIndice = 2.
                        flngIndice = value
                    End If
                Next

                ' The combo index is the order minus one. Assigning an unchanged SelectedIndex
                ' raises no SelectedIndexChanged event, so when the best order is already selected
                ' the regression is called directly. Otherwise only the index is set.
                If Me.cmbTipoEqLinear_ATEN_RF2.SelectedIndex = flngIndice - 1 Then
                    Call RegressaoAtenuacao_RF2()
                Else
                    Me.cmbTipoEqLinear_ATEN_RF2.SelectedIndex = flngIndice - 1
                End If

                ' Reached only when the order loop and the selection both finish without an
                ' exception.
                fbln_CurvaAtenuacao_RF2 = True

            End If

        Catch ex As Exception
            ' After an exception the function still returns False, because the flag was never set
            ' to True.
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
            MsgBox("Será alterada a ordem do polinômio para ordem: " & lngRowPosUntil, MsgBoxStyle.Information)
            Me.cmbTipoEqLinear_ATEN_RF2.SelectedIndex = Math.Max(-1, Math.Min(lngRowPosUntil - 1, Me.cmbTipoEqLinear_ATEN_RF2.Items.Count - 1))
        End Try

        Return fbln_CurvaAtenuacao_RF2
    End Function

    ''' <summary>
    ''' Follows the same procedure as the RF2 function, reading dgViewAtenuacao_RF1 and driving
    ''' cmbTipoEqLinear_ATEN and RegressaoAtenuacao. It writes the same shared fAten, fbrix_Aten and
    ''' fbrix_atenEstimado arrays, so results from one channel do not survive a call for the other.
    ''' </summary>
    Public Function Funbln_CalcularMelhorCurvaAtenuacao_RF1() As Boolean
        Dim fbln_CurvaAtenuacao As Boolean = False
        Dim lngRowPosUntil As Integer = -1
        Dim fR2Max As Single = 0
        Dim flngIndice As Integer = 1
        Try

            Dim value, i As Integer
            Dim fcoefAtenuacao() As Double
            Dim i_max As Integer
            i = 0

            ' Same end-of-data rule: the first row with both value columns zero marks the end, and
            ' lngRowPosUntil is the row above it.
            For i = 0 To Me.dgViewAtenuacao_RF1.Rows.Count - 1
                If Me.dgViewAtenuacao_RF1.Rows(i).Cells(1).Value = 0 And Me.dgViewAtenuacao_RF1.Rows(i).Cells(2).Value = 0 Then
                    lngRowPosUntil = i - 1
                    Exit For
                End If
            Next

            If lngRowPosUntil = -1 Or lngRowPosUntil = 0 Then
                MsgBox("São necessários pelo menos dois pares de pontos para calcular a melhor curva de correlação com o Brix!", MsgBoxStyle.Exclamation)
                fbln_CurvaAtenuacao = False
                Exit Try
            Else

                Dim fR2 As Double
                Dim i_grau As Integer

                value = 1
                i_grau = 1

                ' The order cap works as in the RF2 function: two points try only order 1, and
                ' four or more try orders 1 to 3.
                If lngRowPosUntil >= 4 Then
                    i_grau = 3
                ElseIf lngRowPosUntil = 3 Then
                    i_grau = 3
                ElseIf lngRowPosUntil = 2 Then
                    i_grau = 2
                Else
                    i_grau = 1
                End If

                For value = 1 To i_grau

                    For i = 0 To lngRowPosUntil
                        ReDim Preserve Me.fAten(i)
                        Me.fAten(i) = CDbl(Me.dgViewAtenuacao_RF1.Rows(i).Cells(1).Value)
                        ReDim Preserve Me.fbrix_Aten(i)
                        Me.fbrix_Aten(i) = CDbl(Me.dgViewAtenuacao_RF1.Rows(i).Cells(2).Value)

                    Next

                    ' Each fit uses QR decomposition with order value, the loop counter running
                    ' from 1 to i_grau.
                    fcoefAtenuacao = MathNet.Numerics.Fit.Polynomial(Me.fAten, Me.fbrix_Aten, value, DirectRegressionMethod.QR)

                    If Double.IsNaN(fcoefAtenuacao(0)) = True Then
                        For i_max = 0 To fcoefAtenuacao.Length - 1
                            fcoefAtenuacao(i_max) = 0
                        Next
                    End If

                    fR2 = 0
                    For i = 0 To Me.fAten.Length - 1
                        ReDim Preserve Me.fbrix_atenEstimado(i)

                        If value = 1 Then
                            Me.fbrix_atenEstimado(i) = fcoefAtenuacao(1) * Math.Pow(Me.fAten(i), 1) + fcoefAtenuacao(0)

                        ElseIf value = 2 Then
                            Me.fbrix_atenEstimado(i) = fcoefAtenuacao(2) * Math.Pow(Me.fAten(i), 2) + fcoefAtenuacao(1) * Math.Pow(Me.fAten(i), 1) + fcoefAtenuacao(0)


                        ElseIf value = 3 Then
                            Me.fbrix_atenEstimado(i) = fcoefAtenuacao(3) * Math.Pow(Me.fAten(i), 3) + fcoefAtenuacao(2) * Math.Pow(Me.fAten(i), 2) + fcoefAtenuacao(1) * Math.Pow(Me.fAten(i), 1) + fcoefAtenuacao(0)


                        ElseIf value = 4 Then
                            Me.fbrix_atenEstimado(i) = fcoefAtenuacao(4) * Math.Pow(Me.fAten(i), 4) + fcoefAtenuacao(3) * Math.Pow(Me.fAten(i), 3) + fcoefAtenuacao(2) * Math.Pow(Me.fAten(i), 2) + fcoefAtenuacao(1) * Math.Pow(Me.fAten(i), 1) + fcoefAtenuacao(0)

                        End If
                    Next

                    fR2 = GoodnessOfFit.CoefficientOfDetermination(Me.fbrix_atenEstimado, Me.fbrix_Aten)

                    ' Strict greater-than keeps the lower order on a tie. If no order gives a
                    ' rounded R² above 0, order 1 is selected.
                    If CSng(Math.Round(fR2, 5)) > fR2Max Then
                        fR2Max = CSng(Math.Round(fR2, 5))
                        flngIndice = value
                    End If
                Next

                ' When the best order is already selected, the regression is called directly,
                ' because reassigning the same index raises no change event.
                If Me.cmbTipoEqLinear_ATEN.SelectedIndex = flngIndice - 1 Then
                    Call RegressaoAtenuacao()
                Else
                    Me.cmbTipoEqLinear_ATEN.SelectedIndex = flngIndice - 1
                End If

                fbln_CurvaAtenuacao = True

            End If

        Catch ex As Exception
            ' The fallback selection clamps to the combo's range, so it never goes below -1 or
            ' past the last entry.
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
            MsgBox("Será alterada a ordem do polinômio para ordem: " & lngRowPosUntil, MsgBoxStyle.Information)
            Me.cmbTipoEqLinear_ATEN.SelectedIndex = Math.Max(-1, Math.Min(lngRowPosUntil - 1, Me.cmbTipoEqLinear_ATEN.Items.Count - 1))
        End Try


        ' True only when the best order was found and applied. False after too few rows or any
        ' exception.
        Return fbln_CurvaAtenuacao
    End Function

End Class
