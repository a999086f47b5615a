' Fits least-squares polynomials to the value pairs typed into the dgViewLinDefasagem grids, using
' MathNet's Fit.Polynomial and its R² measure. The two Funbln_CalcularMelhorCurvaDefasagem methods
' try degrees 1 up to 3 (fewer when there are few points) and pick the degree with the highest
' rounded R². They store that degree as the selected index of the matching equation-type combo
' box, and call the regression routine directly only when that index would not change.
' RegressaoDefasagem refits the RF1 grid at the degree chosen in cmbTipoEqLinear_DEF, writes the
' coefficients and R² to text boxes, and redraws the points and fitted values on
' ChartControl_Defasagem. Every method overwrites and resizes the shared arrays ffase, fbrix_fase
' and fbrix_faseEstimado on each call.
Option Compare Text

Imports System
Imports System.IO.Ports
Imports System.Data.OleDb
Imports System.Math
Imports MathNet.Numerics.LinearRegression
Imports MathNet.Numerics.RandomSources
Imports MathNet.Numerics.Distributions
Imports MathNet.Numerics.LinearAlgebra
Imports MathNet.Numerics

Imports Microsoft.VisualBasic.Compatibility.VB6
Imports Nevron.Chart
Imports Nevron.Chart.WinForm
Imports Nevron.Editors.WinForm
Imports Nevron.Dom
Imports Nevron.GraphicsCore
Imports Nevron.UI.WinForm.Data
Imports Nevron.UI.WinForm.Controls
Imports Nevron.UI
Imports Nevron.System.Xml
Imports Nevron.System
Imports Nevron.UI.WinForm.Editors
Imports Nevron.Dom.Tool
Imports Nevron.Chart.Tool
Imports Nevron.Editors.Picker
Imports Nevron.UI.WinForm.Dialog
Imports Nevron.UI.Tool
Imports Nevron.Chart.Wizards

Imports System.Management

Partial Public Class frmWMT305_Config
    Inherits System.Windows.Forms.Form

#Region " - - - - - - - - - - - - VARIÁVEIS E CONSTANTES - - - - - - - - - - - - - - "
    'Variáveis:

#End Region

#Region " - - - - - - - - - - - - - ROTINAS DE REGRESSÃO POLINOMIAL - - - - - - - - - - - - - - "

    ''' <summary>
    ''' Picks the best polynomial degree for the RF2 grid. It returns True after applying that
    ''' degree, and False when there are fewer than two points or when any step throws.
    ''' </summary>
    Public Function Funbln_CalcularMelhorCurvaDefasagem_RF2() As Boolean
        Dim fcoeff() As Double
        Dim numrow As Integer = -1
        Dim r2 As Double
        Dim melhorR2 As Single = 0
        Dim melhorOrdemPoli As Integer = 1

        Try

            ' Data ends at the first row whose second and third cells both equal 0, and numrow
            ' becomes the index of the last row before it. Rows after that one are ignored, so a
            ' real (0,0) pair also ends the list.
            For i As Integer = 0 To dgViewLinDefasagem_RF2.Rows.Count - 1
                ' Under VB late binding an empty cell (Nothing) compares equal to 0, so a blank
                ' row also ends the data. If no row matches, numrow stays -1.
                If dgViewLinDefasagem_RF2.Rows(i).Cells(1).Value = 0 And dgViewLinDefasagem_RF2.Rows(i).Cells(2).Value = 0 Then
                    numrow = i - 1
                    Exit For
                End If
            Next

            ' A terminator found at row 0 leaves numrow at -1, and one found at row 1 gives 0; in
            ' both cases fewer than two points exist.
            If numrow = -1 Or numrow = 0 Then
                MsgBox("São necessários pelo menos dois pares de pontos para calcular a melhor curva de correlação com o Brix!", MsgBoxStyle.Exclamation)
                Funbln_CalcularMelhorCurvaDefasagem_RF2 = False
                Exit Function
            End If

            Dim CurDeg As Integer = 1
            Dim Limit As Integer = 1


            ' numrow is the last index, so the point count is numrow + 1. With 3 points (numrow =
            ' 2), degrees 1 and 2 are tried, and the degree is never higher than 3.
            If numrow >= 4 Then
                Limit = 3
            ElseIf numrow = 3 Then
                Limit = 3
            ElseIf numrow = 2 Then
                Limit = 2
            Else
                Limit = 1
            End If


            For CurDeg = 1 To Limit

                ' The last ReDim Preserve sets the upper bound to numrow, so arrays left longer by
                ' an earlier call are cut back to exactly numrow + 1 elements.
                For i As Integer = 0 To numrow
                    ReDim Preserve ffase(i)
                    ffase(i) = dgViewLinDefasagem_RF2.Rows(i).Cells(1).Value
                    ReDim Preserve fbrix_fase(i)
                    fbrix_fase(i) = dgViewLinDefasagem_RF2.Rows(i).Cells(2).Value
                Next

                ' Fit.Polynomial returns coefficients from the constant term upward: fcoeff(0) is
                ' the constant and fcoeff(CurDeg) multiplies x^CurDeg.
                fcoeff = MathNet.Numerics.Fit.Polynomial(ffase, fbrix_fase, CurDeg, DirectRegressionMethod.NormalEquations)

                ' A NaN constant term means the fit failed numerically. All coefficients are
                ' zeroed so the estimates become 0 instead of NaN.
                If (Double.IsNaN(fcoeff(0))) Then

                    For i As Integer = 0 To fcoeff.Length - 1
                        fcoeff(i) = 0
                    Next

                End If

                r2 = 0

                ' Evaluates the fitted polynomial at each grid x. For degree 1 with fcoeff = {2,
                ' 3} and x = 4, the estimate is 3*4 + 2 = 14.
                For i As Integer = 0 To ffase.Length - 1
                    ReDim Preserve fbrix_faseEstimado(i)

                    If CurDeg = 1 Then
                        fbrix_faseEstimado(i) = fcoeff(1) * ((ffase(i)) ^ 1) + fcoeff(0)

                    ElseIf CurDeg = 2 Then
                        fbrix_faseEstimado(i) = fcoeff(2) * ((ffase(i)) ^ 2) + fcoeff(1) * ((ffase(i)) ^ 1) + fcoeff(0)

                    ElseIf CurDeg = 3 Then
                        fbrix_faseEstimado(i) = fcoeff(3) * ((ffase(i)) ^ 3) + fcoeff(2) * ((ffase(i)) ^ 2) + fcoeff(1) * ((ffase(i)) ^ 1) + fcoeff(0)

                    ElseIf CurDeg = 4 Then
                        fbrix_faseEstimado(i) = fcoeff(4) * ((ffase(i)) ^ 4) + fcoeff(3) * ((ffase(i)) ^ 3) + fcoeff(2) * ((ffase(i)) ^ 2) + fcoeff(1) * ((ffase(i)) ^ 1) + fcoeff(0)
                    End If

                Next i

                ' The modelled values come first and the observed values second; the result ranges
                ' up to 1 for a perfect fit.
                r2 = GoodnessOfFit.CoefficientOfDetermination(fbrix_faseEstimado, fbrix_fase)

                ' R² is rounded to 5 decimals before comparing. A higher degree wins only on a
                ' strictly larger rounded value, so ties keep the lower degree. If no degree beats
                ' 0, melhorOrdemPoli stays 1 and degree 1 is selected.
                If CSng(Math.Round(CDbl(r2), 5)) > melhorR2 Then
                    melhorR2 = CSng(Math.Round(CDbl(r2), 5))
                    melhorOrdemPoli = CurDeg
                End If

            Next CurDeg

            ' A WinForms ComboBox raises no SelectedIndexChanged when SelectedIndex is set to the
            ' value it already holds. The RF2 regression is therefore called directly in that
            ' case, and otherwise only the index is changed. Index = degree - 1.
            If cmbTipoEqLinear_DEF_RF2.SelectedIndex = melhorOrdemPoli - 1 Then
                RegressaoDefasagem_RF2()
            Else
                cmbTipoEqLinear_DEF_RF2.SelectedIndex = melhorOrdemPoli - 1
            End If


            Funbln_CalcularMelhorCurvaDefasagem_RF2 = True

        Catch ex As Exception

            ' The message reports numrow, and the index is set to numrow - 1, which corresponds to
            ' degree numrow. With numrow = 2 it selects index 1 (degree 2), clamped to the combo's
            ' item range and to at least -1.
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
            MsgBox("Será alterada a ordem do polinômio para ordem: " & numrow, MsgBoxStyle.Information)
            cmbTipoEqLinear_DEF_RF2.SelectedIndex = Math.Max(-1, Math.Min(numrow - 1, cmbTipoEqLinear_DEF_RF2.Items.Count - 1))
        End Try

    End Function

    ''' <summary>
    ''' Same degree search as the RF2 routine, applied to dgViewLinDefasagem_RF1 and
    ''' cmbTipoEqLinear_DEF.
    ''' </summary>
    Public Function Funbln_CalcularMelhorCurvaDefasagem_RF1() As Boolean
        Dim fcoeff() As Double
        Dim numrow As Integer = -1
        Dim r2 As Double
        Dim melhorR2 As Single = 0
        Dim melhorOrdemPoli As Integer = 1

        Try

            ' Same terminator rule: the first row with both value cells equal to 0, or blank, ends
            ' the data.
            For i As Integer = 0 To dgViewLinDefasagem_RF1.Rows.Count - 1
                If dgViewLinDefasagem_RF1.Rows(i).Cells(1).Value = 0 And dgViewLinDefasagem_RF1.Rows(i).Cells(2).Value = 0 Then
                    numrow = i - 1
                    Exit For
                End If
            Next

            If numrow = -1 Or numrow = 0 Then
                MsgBox("São necessários pelo menos dois pares de pontos para calcular a melhor curva de correlação com o Brix!", MsgBoxStyle.Exclamation)
                Funbln_CalcularMelhorCurvaDefasagem_RF1 = False
                Exit Function
            End If

            Dim CurDeg As Integer = 1
            Dim Limit As Integer = 1


            ' Degree limit by last data index: 1 for two points, 2 for three, 3 for four or more.
            If numrow >= 4 Then
                Limit = 3
            ElseIf numrow = 3 Then
                Limit = 3
            ElseIf numrow = 2 Then
                Limit = 2
            Else
                Limit = 1
            End If


            For CurDeg = 1 To Limit

                ' Arrays are reloaded on every degree pass; the data are the same each time, so
                ' only the fit degree changes.
                For i As Integer = 0 To numrow
                    ReDim Preserve ffase(i)
                    ffase(i) = dgViewLinDefasagem_RF1.Rows(i).Cells(1).Value
                    ReDim Preserve fbrix_fase(i)
                    fbrix_fase(i) = dgViewLinDefasagem_RF1.Rows(i).Cells(2).Value
                Next

                fcoeff = MathNet.Numerics.Fit.Polynomial(ffase, fbrix_fase, CurDeg, DirectRegressionMethod.NormalEquations)

                ' Zeroing on NaN keeps R² computable instead of propagating NaN into the
                ' comparison below.
                If (Double.IsNaN(fcoeff(0))) Then

                    For i As Integer = 0 To fcoeff.Length - 1
                        fcoeff(i) = 0
                    Next

                End If


                r2 = 0


                For i As Integer = 0 To ffase.Length - 1
                    ReDim Preserve fbrix_faseEstimado(i)

                    If CurDeg = 1 Then
                        fbrix_faseEstimado(i) = fcoeff(1) * ((ffase(i)) ^ 1) + fcoeff(0)

                    ElseIf CurDeg = 2 Then
                        fbrix_faseEstimado(i) = fcoeff(2) * ((ffase(i)) ^ 2) + fcoeff(1) * ((ffase(i)) ^ 1) + fcoeff(0)

                    ElseIf CurDeg = 3 Then
                        fbrix_faseEstimado(i) = fcoeff(3) * ((ffase(i)) ^ 3) + fcoeff(2) * ((ffase(i)) ^ 2) + fcoeff(1) * ((ffase(i)) ^ 1) + fcoeff(0)

                    ElseIf CurDeg = 4 Then
                        fbrix_faseEstimado(i) = fcoeff(4) * ((ffase(i)) ^ 4) + fcoeff(3) * ((ffase(i)) ^ 3) + fcoeff(2) * ((ffase(i)) ^ 2) + fcoeff(1) * ((ffase(i)) ^ 1) + fcoeff(0)
                    End If

                Next i

                r2 = GoodnessOfFit.CoefficientOfDetermination(fbrix_faseEstimado, fbrix_fase)

                ' The initial melhorR2 of 0 means a degree is recorded only if its rounded R² is
                ' positive; otherwise degree 1 stays selected.
                If CSng(Math.Round(CDbl(r2), 5)) > melhorR2 Then
                    melhorR2 = CSng(Math.Round(CDbl(r2), 5))
                    melhorOrdemPoli = CurDeg
                End If

            Next CurDeg

            ' Index = degree - 1; when the index already matches, the fit is redrawn here because
            ' the combo box will not report a change.
            If cmbTipoEqLinear_DEF.SelectedIndex = melhorOrdemPoli - 1 Then
                RegressaoDefasagem()
            Else
                cmbTipoEqLinear_DEF.SelectedIndex = melhorOrdemPoli - 1
            End If

            Funbln_CalcularMelhorCurvaDefasagem_RF1 = True
        Catch ex As Exception

            ' On any exception the function returns its default False after the index is clamped
            ' to numrow - 1.
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
            MsgBox("Será alterada a ordem do polinômio para ordem: " & numrow, MsgBoxStyle.Information)
            cmbTipoEqLinear_DEF.SelectedIndex = Math.Max(-1, Math.Min(numrow - 1, cmbTipoEqLinear_DEF.Items.Count - 1))
        End Try
    End Function

    ''' <summary>
    ''' Refits the RF1 grid at the degree selected in cmbTipoEqLinear_DEF, fills the coefficient and
    ''' R² text boxes and redraws the chart. It exits silently when there are fewer than two points
    ''' or no selection.
    ''' </summary>
    Public Sub RegressaoDefasagem()
        Dim i As Integer
        Dim numrow As Integer = -1

        Try
            For i = 0 To dgViewLinDefasagem_RF1.Rows.Count - 1
                If dgViewLinDefasagem_RF1.Rows(i).Cells(1).Value = 0 And dgViewLinDefasagem_RF1.Rows(i).Cells(2).Value = 0 Then
                    numrow = i - 1
                    Exit For
                End If
            Next i

            If numrow = -1 Or numrow = 0 Then Exit Sub

            Dim ordemP As Integer = 1

            ' Index -1 means nothing is selected; indexes 0 to 3 map to degrees 1 to 4.
            If cmbTipoEqLinear_DEF.SelectedIndex = -1 Then Exit Sub

            If cmbTipoEqLinear_DEF.SelectedIndex = 0 Then
                ordemP = 1
            ElseIf cmbTipoEqLinear_DEF.SelectedIndex = 1 Then
                ordemP = 2
            ElseIf cmbTipoEqLinear_DEF.SelectedIndex = 2 Then
                ordemP = 3
            ElseIf cmbTipoEqLinear_DEF.SelectedIndex = 3 Then
                ordemP = 4
            End If


            ' The point series is rebuilt from scratch. Each point is labelled "P" plus its row
            ' index, and its hover text shows its Y value.
            Point_Defasagem.ClearDataPoints()
            For i = 0 To numrow
                ReDim Preserve ffase(i)
                ffase(i) = dgViewLinDefasagem_RF1.Rows(i).Cells(1).Value
                ReDim Preserve fbrix_fase(i)
                fbrix_fase(i) = dgViewLinDefasagem_RF1.Rows(i).Cells(2).Value

                Point_Defasagem.AddDataPoint(New NDataPoint(ffase(i), fbrix_fase(i), "P" & i))

                Point_Defasagem.InteractivityStyles.Add(i, _
                                                New NInteractivityStyle("Valor " & Point_Defasagem.Values.GetValueForIndex(i), CursorType.Arrow))
            Next i


            ' Tools are cleared first so repeated calls do not stack extra tooltip and cursor
            ' tools on the controller.
            ChartControl_Defasagem.Controller.Tools.Clear()

            Dim ToolTip As New NTooltipTool()

            ToolTip.AutoPopDelay = 5000
            ToolTip.ReshowDelay = 1000
            ToolTip.InitialDelay = 500 ' after 500 ms we will show a tooltip

            ChartControl_Defasagem.Controller.Tools.Add(ToolTip)

            Dim CursorTool2 As New NCursorTool()


            ChartControl_Defasagem.Controller.Tools.Add(CursorTool2)


            Dim fcoeff() As Double

            ' The degree is not checked against the point count here. If the fit throws, the catch
            ' block lowers the selection.
            fcoeff = MathNet.Numerics.Fit.Polynomial(ffase, fbrix_fase, ordemP, DirectRegressionMethod.NormalEquations)

            If (Double.IsNaN(fcoeff(0))) Then

                For i = 0 To fcoeff.Length - 1
                    fcoeff(i) = 0
                Next

            End If

            Dim r2 As Double = 0


            For i = 0 To ffase.Length - 1

                ReDim Preserve fbrix_faseEstimado(i)

                ' Coefficient boxes run from highest order down: a holds the leading coefficient
                ' and the last used letter holds the constant. Boxes beyond the chosen degree keep
                ' their earlier text.
                If cmbTipoEqLinear_DEF.SelectedIndex = 0 Then
                    fbrix_faseEstimado(i) = fcoeff(1) * ((ffase(i)) ^ 1) + fcoeff(0)
                    txtCoef_a_Def.Text = fcoeff(1)
                    txtCoef_b_Def.Text = fcoeff(0)

                ElseIf cmbTipoEqLinear_DEF.SelectedIndex = 1 Then
                    fbrix_faseEstimado(i) = fcoeff(2) * ((ffase(i)) ^ 2) + fcoeff(1) * ((ffase(i)) ^ 1) + fcoeff(0)
                    txtCoef_a_Def.Text = fcoeff(2)
                    txtCoef_b_Def.Text = fcoeff(1)
                    txtCoef_c_Def.Text = fcoeff(0)

                ElseIf cmbTipoEqLinear_DEF.SelectedIndex = 2 Then
                    fbrix_faseEstimado(i) = fcoeff(3) * ((ffase(i)) ^ 3) + fcoeff(2) * ((ffase(i)) ^ 2) + fcoeff(1) * ((ffase(i)) ^ 1) + fcoeff(0)
                    txtCoef_a_Def.Text = fcoeff(3)
                    txtCoef_b_Def.Text = fcoeff(2)
                    txtCoef_c_Def.Text = fcoeff(1)
                    txtCoef_d_Def.Text = fcoeff(0)

                ElseIf cmbTipoEqLinear_DEF.SelectedIndex = 3 Then
                    fbrix_faseEstimado(i) = fcoeff(4) * ((ffase(i)) ^ 4) + fcoeff(3) * ((ffase(i)) ^ 3) + fcoeff(2) * ((ffase(i)) ^ 2) + fcoeff(1) * ((ffase(i)) ^ 1) + fcoeff(0)
                    txtCoef_a_Def.Text = fcoeff(4)
                    txtCoef_b_Def.Text = fcoeff(3)
                    txtCoef_c_Def.Text = fcoeff(2)
                    txtCoef_d_Def.Text = fcoeff(1)
                    txtCoef_e_Def.Text = fcoeff(0)

                End If
            Next i

            ' R² is shown rounded to 5 decimals, the same rounding the degree search uses.
            r2 = GoodnessOfFit.CoefficientOfDetermination(fbrix_faseEstimado, fbrix_fase)
            txtCoefR2_Def.Text = Math.Round(CDbl(r2), 5)

            ' The fitted series is cleared and refilled with one estimated value at each data x,
            ' in grid order. Its hover text shows each value rounded to 2 decimals.
            line_Defasagem.Values.Clear()
            CType(line_Defasagem, NXYScatterSeries).XValues.Clear()

            For i = 0 To ffase.Length - 1
                line_Defasagem.Values.Add(fbrix_faseEstimado(i))
                CType(line_Defasagem, NXYScatterSeries).XValues.Add(ffase(i))
                line_Defasagem.InteractivityStyles.Add(i, _
                                                   New NInteractivityStyle("Valor " & _
                                                   Math.Round(line_Defasagem.Values.GetValueForIndex(i), 2), CursorType.Arrow))
            Next i

            ' The same tooltip and cursor tool instances are removed and added again after the
            ' series are rebuilt.
            ChartControl_Defasagem.Controller.Tools.Clear()


            ToolTip.AutoPopDelay = 5000
            ToolTip.ReshowDelay = 1000
            ToolTip.InitialDelay = 500 ' after 500 ms we will show a tooltip

            ChartControl_Defasagem.Controller.Tools.Add(ToolTip)

            ChartControl_Defasagem.Controller.Tools.Add(CursorTool2)

            ' UseXValues makes the fitted series plot against the stored x values rather than
            ' against point indexes.
            CType(line_Defasagem, NXYScatterSeries).UseXValues = True
            line_Defasagem.DisplayOnAxis(StandardAxis.PrimaryY, True)
            ChartControl_Defasagem.Refresh()

        Catch ex As Exception

            ' If anything fails, the selection drops to numrow - 1 (degree numrow). Under the
            ' clamp, fewer items or a negative result selects the last item or -1.
            MsgBox(Err.Description, MsgBoxStyle.Exclamation)
            MsgBox("Será alterada a ordem do polinômio para ordem: " & numrow, MsgBoxStyle.Information)
            cmbTipoEqLinear_DEF.SelectedIndex = Math.Max(-1, Math.Min(numrow - 1, cmbTipoEqLinear_DEF.Items.Count - 1))

        End Try

    End Sub

#End Region

End Class
