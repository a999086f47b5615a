' Form code for the WMT305 configuration screen that handles polynomial equations of degree 1 to
' 4. One routine adjusts the RF2 "DEF" editor, showing only the coefficient boxes and formula text
' for the chosen degree. Two parallel routines save the RF1 and RF2 attenuation equations through
' MDBFunInt_UpdateConfigWMT305. Each save checks the coefficient text, zeroes all ten word keys of
' its channel, stores the degree, and checks its grid. It then writes each coefficient as a high
' and a low 16-bit word. RF1 uses keys ending in 1 and RF2 keys ending in 2, and the two routines
' share no variables.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System
Imports Interop
Imports DevExpress.XtraEditors
Imports System.Math
Partial Public Class frmWMT305_Config
    Inherits System.Windows.Forms.Form

#Region "ATENUAÇÃO e DEFASAGEM em Graus"
    ''' <summary>
    ''' Clears the RF2 coefficient boxes, then shows only those the degree in
    ''' cmbTipoEqLinear_DEF_RF2 uses and writes the matching formula into lblEquacaoDef. Degree
    ''' index n shows n + 2 boxes, from a down to the constant term.
    ''' </summary>
    Public Sub ConfigTipoEquacaoDEF_RF2()
        ' The boxes are cleared before the index is checked, so every call empties them. An index
        ' outside 0 to 3, such as -1 with nothing selected, leaves visibility and the formula
        ' label as they were.
        txtCoefR2_Def_RF2.Text = ""
        txtCoef_e_Def_RF2.Text = "" : txtCoef_d_Def_RF2.Text = "" : txtCoef_c_Def_RF2.Text = "" : txtCoef_b_Def_RF2.Text = "" : txtCoef_a_Def_RF2.Text = ""

        ' Each branch sets all five boxes and their labels, not just the ones it needs. Moving
        ' from a higher degree to a lower one therefore hides what the earlier choice showed.
        ' Index 0 leaves only a and b visible.
        If cmbTipoEqLinear_DEF_RF2.SelectedIndex = 0 Then
            txtCoef_e_Def_RF2.Visible = False : lblCoef_E.Visible = False
            txtCoef_d_Def_RF2.Visible = False : lblCoef_D.Visible = False
            txtCoef_c_Def_RF2.Visible = False : lblCoef_C.Visible = False
            txtCoef_b_Def_RF2.Visible = True : lblCoef_B.Visible = True
            ' The label paired with box a is lblCoef_A_Def_RF1, and the b to e labels carry no
            ' channel suffix. Code elsewhere on the form that shows or hides those same label
            ' controls changes this view too.
            txtCoef_a_Def_RF2.Visible = True : lblCoef_A_Def_RF1.Visible = True
            lblEquacaoDef.Text = "Brix = ax^1 + b"
        ElseIf cmbTipoEqLinear_DEF_RF2.SelectedIndex = 1 Then
            txtCoef_e_Def_RF2.Visible = False : lblCoef_E.Visible = False
            txtCoef_d_Def_RF2.Visible = False : lblCoef_D.Visible = False
            txtCoef_c_Def_RF2.Visible = True : lblCoef_C.Visible = True
            txtCoef_b_Def_RF2.Visible = True : lblCoef_B.Visible = True
            txtCoef_a_Def_RF2.Visible = True : lblCoef_A_Def_RF1.Visible = True
            lblEquacaoDef.Text = "Brix = ax^2 + bx^1 + c"
        ElseIf cmbTipoEqLinear_DEF_RF2.SelectedIndex = 2 Then
            txtCoef_e_Def_RF2.Visible = False : lblCoef_E.Visible = False
            txtCoef_d_Def_RF2.Visible = True : lblCoef_D.Visible = True
            txtCoef_c_Def_RF2.Visible = True : lblCoef_C.Visible = True
            txtCoef_b_Def_RF2.Visible = True : lblCoef_B.Visible = True
            txtCoef_a_Def_RF2.Visible = True : lblCoef_A_Def_RF1.Visible = True
            lblEquacaoDef.Text = "Brix = ax^3 + bx^2 + cx^1 + d"
        ElseIf cmbTipoEqLinear_DEF_RF2.SelectedIndex = 3 Then
            txtCoef_e_Def_RF2.Visible = True : lblCoef_E.Visible = True
            txtCoef_d_Def_RF2.Visible = True : lblCoef_D.Visible = True
            txtCoef_c_Def_RF2.Visible = True : lblCoef_C.Visible = True
            txtCoef_b_Def_RF2.Visible = True : lblCoef_B.Visible = True
            txtCoef_a_Def_RF2.Visible = True : lblCoef_A_Def_RF1.Visible = True
            lblEquacaoDef.Text = "Brix = ax^4 + bx^3 + cx^2 + dx^1 + e"
        End If
    End Sub
    ''' <summary>
    ''' Saves the RF1 attenuation equation. The degree goes under TEQ1, and each coefficient goes
    ''' under a pair of keys such as COA1H and COA1L. It checks the text first, then clears every
    ''' key, then writes only the coefficients of the chosen degree, and only if the grid check
    ''' below passes.
    ''' </summary>
    Public Sub Sub_SalvaCoeficientesATEN()
        Dim ArrayConvert() As Byte

        ' Every coefficient the chosen degree needs is parsed before anything is stored, so text
        ' that does not parse throws here and the saved RF1 equation stays as it was.
        Dim sngCoefTeste As Single
        ' CSng follows the current culture, so a decimal separator foreign to it makes the value
        ' differ or throw. Empty text throws InvalidCastException. Coefficients a and b are
        ' checked for every index, including -1.
        sngCoefTeste = CSng(txtCoef_a_Aten.Text)
        sngCoefTeste = CSng(txtCoef_b_Aten.Text)
        ' Index 1 adds c, index 2 adds c and d, and index 3 adds c, d and e. For example, index 2
        ' checks a, b, c and d but not e, so box e can hold any text without stopping the save.
        If cmbTipoEqLinear_ATEN.SelectedIndex >= 1 And cmbTipoEqLinear_ATEN.SelectedIndex <= 3 Then sngCoefTeste = CSng(txtCoef_c_Aten.Text)
        If cmbTipoEqLinear_ATEN.SelectedIndex >= 2 And cmbTipoEqLinear_ATEN.SelectedIndex <= 3 Then sngCoefTeste = CSng(txtCoef_d_Aten.Text)
        If cmbTipoEqLinear_ATEN.SelectedIndex = 3 Then sngCoefTeste = CSng(txtCoef_e_Aten.Text)

        ' All ten RF1 keys are zeroed before the grid check, so an early exit below still leaves
        ' every stored coefficient at zero. A lower degree leaves the unused higher keys at zero:
        ' a linear save keeps COC1, COD1 and COE1 at 0.
        MDBFunInt_UpdateConfigWMT305("COA1H", 0) : MDBFunInt_UpdateConfigWMT305("COA1L", 0)
        MDBFunInt_UpdateConfigWMT305("COB1H", 0) : MDBFunInt_UpdateConfigWMT305("COB1L", 0)
        MDBFunInt_UpdateConfigWMT305("COC1H", 0) : MDBFunInt_UpdateConfigWMT305("COC1L", 0)
        MDBFunInt_UpdateConfigWMT305("COD1H", 0) : MDBFunInt_UpdateConfigWMT305("COD1L", 0)
        MDBFunInt_UpdateConfigWMT305("COE1H", 0) : MDBFunInt_UpdateConfigWMT305("COE1L", 0)

        ' Declared Single, but it only ever holds 0 to 3. An index outside that range keeps the
        ' initial 0, so TEQ1 is saved as first degree and the linear branch runs.
        Dim iComboCurrentIndex_TipoEq As Single = 0

        If cmbTipoEqLinear_ATEN.SelectedIndex = 0 Then
            iComboCurrentIndex_TipoEq = 0 'EQUACAO de 1 GRAU
        ElseIf cmbTipoEqLinear_ATEN.SelectedIndex = 1 Then
            iComboCurrentIndex_TipoEq = 1 'EQUACAO QUADRATICA
        ElseIf cmbTipoEqLinear_ATEN.SelectedIndex = 2 Then
            iComboCurrentIndex_TipoEq = 2 'EQUACAO QUADRATICA + 1
        ElseIf cmbTipoEqLinear_ATEN.SelectedIndex = 3 Then
            iComboCurrentIndex_TipoEq = 3 'EQUACAO QUADRATICA  + 2
        End If


        ' TEQ1 is written before the grid check, so the degree is saved even when the method exits
        ' without writing coefficients.
        MDBFunInt_UpdateConfigWMT305("TEQ1", iComboCurrentIndex_TipoEq)
        Dim LinhaProibida As Integer = -1

        Dim iCount As Integer = 0
        ' Finds the first row whose columns 1 and 2 both equal 0 and records the index of the row
        ' before it. With Option Strict Off the cell values are compared to 0 by late binding, and
        ' And evaluates both cells on every row.
        For iCount = 0 To dgViewAtenuacao_RF1.Rows.Count - 1
            If dgViewAtenuacao_RF1.Rows(iCount).Cells(1).Value = 0 And dgViewAtenuacao_RF1.Rows(iCount).Cells(2).Value = 0 Then
                LinhaProibida = iCount - 1
                Exit For
            End If
        Next


        ' Coefficients are written only when the first all-zero row has index 2 or higher. If no
        ' row is all zero, or the all-zero row is row 0, the value is -1; if it is row 1, the
        ' value is 0; all three exit. Example: rows 0 to 2 filled and row 3 zero give 2, and
        ' writing continues. The value is not used after this check.
        If LinhaProibida = -1 Or LinhaProibida = 0 Then
            'Todos os itens
            Exit Sub
        End If


        Dim ValorConvertido1 As Integer = 0
        Dim ValorConvertido2 As Integer = 0
        ' Each branch writes the coefficients of its degree from the highest letter down to a. The
        ' four bytes of each value are split into a high word (bytes 3 and 2) stored under the H
        ' key and a low word (bytes 1 and 0) stored under the L key.
        If iComboCurrentIndex_TipoEq = 0 Then      '   Linear / equação do 1 grau

            ' CSng parses the text using the current culture. The text was already parsed once
            ' before the reset, so it does not throw here. FunBln_Convert_FloatTo4Bytes must fill at least four bytes,
            ' or the indexing below fails.
            FunBln_Convert_FloatTo4Bytes(CSng(txtCoef_b_Aten.Text), ArrayConvert)
            ' Worked example: bytes {0, 0, 128, 63} give a high word of 63 * 256 + 128 = 16256 and
            ' a low word of 0 * 256 + 0 = 0. Because the 256 literal is Integer, the Byte operand
            ' is widened and the product cannot overflow.
            ValorConvertido1 = ArrayConvert(3) * 256 + ArrayConvert(2)  'OFFCET D2 - HIGHT
            If ValorConvertido1 < 0 Then ValorConvertido1 = (65536 - (ValorConvertido1 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COB1H", ValorConvertido1)

            ' The low word uses the same formula on bytes 1 and 0. For bytes {205, 204, 204, 61}
            ' it is 204 * 256 + 205 = 52429, while the high word is 61 * 256 + 204 = 15820.
            ValorConvertido2 = (ArrayConvert(1) * 256 + ArrayConvert(0))   'OFFCET D1 - LOW
            If ValorConvertido2 < 0 Then ValorConvertido2 = (65536 - (ValorConvertido2 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COB1L", ValorConvertido2)


            ' Coefficient a is converted last, which overwrites the bytes ArrayConvert held for b;
            ' each pair of words is stored before the next conversion.
            FunBln_Convert_FloatTo4Bytes(CSng(txtCoef_a_Aten.Text), ArrayConvert)
            ValorConvertido1 = (ArrayConvert(3) * 256 + ArrayConvert(2)) 'ganho Mult HIGH -linear
            If ValorConvertido1 < 0 Then ValorConvertido1 = (65536 - (ValorConvertido1 * (-1)))
            If ValorConvertido1 < 0 Then ValorConvertido1 = (65536 - (ValorConvertido1 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COA1H", ValorConvertido1)

            ValorConvertido2 = (ArrayConvert(1) * 256 + ArrayConvert(0))  'ganho Mult LOW -linear
            If ValorConvertido2 < 0 Then ValorConvertido2 = (65536 - (ValorConvertido2 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COA1L", ValorConvertido2)

        ElseIf iComboCurrentIndex_TipoEq = 1 Then
            'coef C
            FunBln_Convert_FloatTo4Bytes(CSng(txtCoef_c_Aten.Text), ArrayConvert)
            ' Second degree writes c, b and a, in that order, under COC1, COB1 and COA1. COD1 and
            ' COE1 keep the zero from the reset.
            ValorConvertido1 = ArrayConvert(3) * 256 + ArrayConvert(2)  'OFFCET D2 - HIGHT
            If ValorConvertido1 < 0 Then ValorConvertido1 = (65536 - (ValorConvertido1 * (-1)))
            If ValorConvertido1 < 0 Then ValorConvertido1 = (65536 - (ValorConvertido1 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COC1H", ValorConvertido1)

            ValorConvertido2 = (ArrayConvert(1) * 256 + ArrayConvert(0))  'OFFCET D1 - LOW
            If ValorConvertido2 < 0 Then ValorConvertido2 = (65536 - (ValorConvertido2 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COC1L", ValorConvertido2)
            'coef B
            FunBln_Convert_FloatTo4Bytes(CSng(txtCoef_b_Aten.Text), ArrayConvert)
            ValorConvertido1 = ArrayConvert(3) * 256 + ArrayConvert(2)  'OFFCET D2 - HIGHT
            If ValorConvertido1 < 0 Then ValorConvertido1 = (65536 - (ValorConvertido1 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COB1H", ValorConvertido1)

            ValorConvertido2 = (ArrayConvert(1) * 256 + ArrayConvert(0))   'OFFCET D1 - LOW
            If ValorConvertido2 < 0 Then ValorConvertido2 = (65536 - (ValorConvertido2 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COB1L", ValorConvertido2)

            'coef A
            FunBln_Convert_FloatTo4Bytes(CSng(txtCoef_a_Aten.Text), ArrayConvert)
            ValorConvertido1 = (ArrayConvert(3) * 256 + ArrayConvert(2)) 'ganho Mult HIGH -linear
            If ValorConvertido1 < 0 Then ValorConvertido1 = (65536 - (ValorConvertido1 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COA1H", ValorConvertido1)

            ValorConvertido2 = (ArrayConvert(1) * 256 + ArrayConvert(0))  'ganho Mult LOW -linear
            If ValorConvertido2 < 0 Then ValorConvertido2 = (65536 - (ValorConvertido2 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COA1L", ValorConvertido2)

        ElseIf iComboCurrentIndex_TipoEq = 2 Then  '  Quadratica
            'COEFICIENTE D

            FunBln_Convert_FloatTo4Bytes(CSng(txtCoef_d_Aten.Text), ArrayConvert)
            ' Index 2 writes d, c, b and a under COD1 to COA1. Only COE1 is left at the zero
            ' written by the reset.
            ValorConvertido1 = ArrayConvert(3) * 256 + ArrayConvert(2)  'OFFCET D2 - HIGHT
            If ValorConvertido1 < 0 Then ValorConvertido1 = (65536 - (ValorConvertido1 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COD1H", ValorConvertido1)

            ValorConvertido2 = (ArrayConvert(1) * 256 + ArrayConvert(0))   'OFFCET D1 - LOW
            If ValorConvertido2 < 0 Then ValorConvertido2 = (65536 - (ValorConvertido2 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COD1L", ValorConvertido2)


            'COEFICIENTE C
            FunBln_Convert_FloatTo4Bytes(CSng(txtCoef_c_Aten.Text), ArrayConvert)
            ValorConvertido1 = ArrayConvert(3) * 256 + ArrayConvert(2)  'OFFCET D2 - HIGHT
            If ValorConvertido1 < 0 Then ValorConvertido1 = (65536 - (ValorConvertido1 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COC1H", ValorConvertido1)

            ValorConvertido2 = (ArrayConvert(1) * 256 + ArrayConvert(0))   'OFFCET D1 - LOW
            If ValorConvertido2 < 0 Then ValorConvertido2 = (65536 - (ValorConvertido2 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COC1L", ValorConvertido2)

            'COEFICIENTE B
            FunBln_Convert_FloatTo4Bytes(CSng(txtCoef_b_Aten.Text), ArrayConvert)
            ValorConvertido1 = (ArrayConvert(3) * 256 + ArrayConvert(2)) 'ganho Mult HIGH -linear
            If ValorConvertido1 < 0 Then ValorConvertido1 = (65536 - (ValorConvertido1 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COB1H", ValorConvertido1)

            ValorConvertido2 = (ArrayConvert(1) * 256 + ArrayConvert(0))  'ganho Mult LOW -linear
            If ValorConvertido2 < 0 Then ValorConvertido2 = (65536 - (ValorConvertido2 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COB1L", ValorConvertido2)

            'COEFICIENTE A
            FunBln_Convert_FloatTo4Bytes(CSng(txtCoef_a_Aten.Text), ArrayConvert)
            ValorConvertido1 = (ArrayConvert(3) * 256 + ArrayConvert(2)) 'ganho Mult HIGH -linear
            If ValorConvertido1 < 0 Then ValorConvertido1 = (65536 - (ValorConvertido1 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COA1H", ValorConvertido1)

            ValorConvertido2 = (ArrayConvert(1) * 256 + ArrayConvert(0))  'ganho Mult LOW -linear
            If ValorConvertido2 < 0 Then ValorConvertido2 = (65536 - (ValorConvertido2 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COA1L", ValorConvertido2)

        ElseIf iComboCurrentIndex_TipoEq = 3 Then  '  Quadratica

            'coef E
            FunBln_Convert_FloatTo4Bytes(CSng(txtCoef_e_Aten.Text), ArrayConvert)
            ' Index 3 writes all five coefficients, e to a. Every key zeroed at the start is
            ' overwritten, provided the grid check passed.
            ValorConvertido1 = ArrayConvert(3) * 256 + ArrayConvert(2)  'OFFCET D2 - HIGHT
            If ValorConvertido1 < 0 Then ValorConvertido1 = (65536 - (ValorConvertido1 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COE1H", ValorConvertido1)

            ValorConvertido2 = (ArrayConvert(1) * 256 + ArrayConvert(0))   'OFFCET D1 - LOW
            If ValorConvertido2 < 0 Then ValorConvertido2 = (65536 - (ValorConvertido2 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COE1L", ValorConvertido2)


            'coef D
            FunBln_Convert_FloatTo4Bytes(CSng(txtCoef_d_Aten.Text), ArrayConvert)
            ValorConvertido1 = ArrayConvert(3) * 256 + ArrayConvert(2)  'OFFCET D2 - HIGHT
            If ValorConvertido1 < 0 Then ValorConvertido1 = (65536 - (ValorConvertido1 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COD1H", ValorConvertido1)

            ValorConvertido2 = (ArrayConvert(1) * 256 + ArrayConvert(0))   'OFFCET D1 - LOW
            If ValorConvertido2 < 0 Then ValorConvertido2 = (65536 - (ValorConvertido2 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COD1L", ValorConvertido2)


            'coef C
            FunBln_Convert_FloatTo4Bytes(CSng(txtCoef_c_Aten.Text), ArrayConvert)
            ValorConvertido1 = ArrayConvert(3) * 256 + ArrayConvert(2)  'OFFCET D2 - HIGHT
            If ValorConvertido1 < 0 Then ValorConvertido1 = (65536 - (ValorConvertido1 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COC1H", ValorConvertido1)

            ValorConvertido2 = (ArrayConvert(1) * 256 + ArrayConvert(0))   'OFFCET D1 - LOW
            If ValorConvertido2 < 0 Then ValorConvertido2 = (65536 - (ValorConvertido2 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COC1L", ValorConvertido2)


            'coef B
            FunBln_Convert_FloatTo4Bytes(CSng(txtCoef_b_Aten.Text), ArrayConvert)
            ValorConvertido1 = (ArrayConvert(3) * 256 + ArrayConvert(2)) 'ganho Mult HIGH -linear
            If ValorConvertido1 < 0 Then ValorConvertido1 = (65536 - (ValorConvertido1 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COB1H", ValorConvertido1)

            ValorConvertido2 = (ArrayConvert(1) * 256 + ArrayConvert(0))  'ganho Mult LOW -linear
            If ValorConvertido2 < 0 Then ValorConvertido2 = (65536 - (ValorConvertido2 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COB1L", ValorConvertido2)


            'A
            FunBln_Convert_FloatTo4Bytes(CSng(txtCoef_a_Aten.Text), ArrayConvert)
            ValorConvertido1 = (ArrayConvert(3) * 256 + ArrayConvert(2)) 'ganho Mult HIGH -linear
            If ValorConvertido1 < 0 Then ValorConvertido1 = (65536 - (ValorConvertido1 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COA1H", ValorConvertido1)

            ValorConvertido2 = (ArrayConvert(1) * 256 + ArrayConvert(0))  'ganho Mult LOW -linear
            If ValorConvertido2 < 0 Then ValorConvertido2 = (65536 - (ValorConvertido2 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COA1L", ValorConvertido2)
        End If

    End Sub
    ''' <summary>
    ''' Saves the RF2 attenuation equation with the same steps as the RF1 routine. It uses keys
    ''' ending in 2, TEQ2 and the dgViewAtenuacao_RF2 grid, so saving RF2 never touches any RF1 key.
    ''' </summary>
    Public Sub Sub_SalvaCoeficientesATEN_RF2()
        Dim ArrayConvert() As Byte
        ' As for RF1, the needed RF2 coefficients are parsed before anything is stored.
        Dim sngCoefTeste As Single
        ' The text box checks follow the RF1 rule: a and b always, c from index 1, d from index 2,
        ' and e only at index 3.
        sngCoefTeste = CSng(txtCoef_a_Aten_RF2.Text)
        sngCoefTeste = CSng(txtCoef_b_Aten_RF2.Text)
        If cmbTipoEqLinear_ATEN_RF2.SelectedIndex >= 1 And cmbTipoEqLinear_ATEN_RF2.SelectedIndex <= 3 Then sngCoefTeste = CSng(txtCoef_c_Aten_RF2.Text)
        If cmbTipoEqLinear_ATEN_RF2.SelectedIndex >= 2 And cmbTipoEqLinear_ATEN_RF2.SelectedIndex <= 3 Then sngCoefTeste = CSng(txtCoef_d_Aten_RF2.Text)
        If cmbTipoEqLinear_ATEN_RF2.SelectedIndex = 3 Then sngCoefTeste = CSng(txtCoef_e_Aten_RF2.Text)
        ' Zeroing all ten RF2 keys first means an early exit leaves every RF2 coefficient at zero.
        ' A lower degree leaves the unused higher keys zero.
        MDBFunInt_UpdateConfigWMT305("COA2H", 0) : MDBFunInt_UpdateConfigWMT305("COA2L", 0)
        MDBFunInt_UpdateConfigWMT305("COB2H", 0) : MDBFunInt_UpdateConfigWMT305("COB2L", 0)
        MDBFunInt_UpdateConfigWMT305("COC2H", 0) : MDBFunInt_UpdateConfigWMT305("COC2L", 0)
        MDBFunInt_UpdateConfigWMT305("COD2H", 0) : MDBFunInt_UpdateConfigWMT305("COD2L", 0)
        MDBFunInt_UpdateConfigWMT305("COE2H", 0) : MDBFunInt_UpdateConfigWMT305("COE2L", 0)

        ' An index outside 0 to 3 keeps the initial 0, so TEQ2 is saved as first degree and the
        ' linear branch runs.
        Dim iComboCurrentIndex_TipoEq As Single = 0

        If cmbTipoEqLinear_ATEN_RF2.SelectedIndex = 0 Then
            iComboCurrentIndex_TipoEq = 0 'EQUACAO de 1 GRAU
        ElseIf cmbTipoEqLinear_ATEN_RF2.SelectedIndex = 1 Then
            iComboCurrentIndex_TipoEq = 1 'EQUACAO QUADRATICA
        ElseIf cmbTipoEqLinear_ATEN_RF2.SelectedIndex = 2 Then
            iComboCurrentIndex_TipoEq = 2 'EQUACAO QUADRATICA + 1
        ElseIf cmbTipoEqLinear_ATEN_RF2.SelectedIndex = 3 Then
            iComboCurrentIndex_TipoEq = 3 'EQUACAO QUADRATICA  + 2
        End If


        ' TEQ2 is stored before the grid check and stays saved even when no coefficient is
        ' written.
        MDBFunInt_UpdateConfigWMT305("TEQ2", iComboCurrentIndex_TipoEq)
        Dim LinhaProibida As Integer = -1

        Dim iCount As Integer = 0
        ' Scans the RF2 grid for the first row whose columns 1 and 2 are both 0, just as the RF1
        ' routine scans its own grid.
        For iCount = 0 To dgViewAtenuacao_RF2.Rows.Count - 1
            If dgViewAtenuacao_RF2.Rows(iCount).Cells(1).Value = 0 And dgViewAtenuacao_RF2.Rows(iCount).Cells(2).Value = 0 Then
                LinhaProibida = iCount - 1
                Exit For
            End If
        Next


        ' No all-zero row, or one at row 0 or row 1, ends the method here. Example: the first zero
        ' row at index 4 gives 3, and the coefficients are written.
        If LinhaProibida = -1 Or LinhaProibida = 0 Then
            'Todos os itens
            Exit Sub
        End If


        Dim ValorConvertido1 As Integer = 0
        Dim ValorConvertido2 As Integer = 0
        If iComboCurrentIndex_TipoEq = 0 Then      '   Linear / equação do 1 grau

            ' The text was already parsed before the reset, just as for RF1. The high
            ' word is bytes 3 and 2 and the low word is bytes 1 and 0, each in the range 0 to
            ' 65535.
            FunBln_Convert_FloatTo4Bytes(CSng(txtCoef_b_Aten_RF2.Text), ArrayConvert)
            ' Worked example: bytes {0, 0, 32, 65} give a high word of 65 * 256 + 32 = 16672 and a
            ' low word of 0 under COB2L.
            ValorConvertido1 = ArrayConvert(3) * 256 + ArrayConvert(2)  'OFFCET D2 - HIGHT
            If ValorConvertido1 < 0 Then ValorConvertido1 = (65536 - (ValorConvertido1 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COB2H", ValorConvertido1)

            ValorConvertido2 = (ArrayConvert(1) * 256 + ArrayConvert(0))   'OFFCET D1 - LOW
            If ValorConvertido2 < 0 Then ValorConvertido2 = (65536 - (ValorConvertido2 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COB2L", ValorConvertido2)


            ' Coefficient a replaces the bytes ArrayConvert held for b before its own words are
            ' computed and stored under COA2H and COA2L.
            FunBln_Convert_FloatTo4Bytes(CSng(txtCoef_a_Aten_RF2.Text), ArrayConvert)
            ValorConvertido1 = (ArrayConvert(3) * 256 + ArrayConvert(2)) 'ganho Mult HIGH -linear
            If ValorConvertido1 < 0 Then ValorConvertido1 = (65536 - (ValorConvertido1 * (-1)))
            If ValorConvertido1 < 0 Then ValorConvertido1 = (65536 - (ValorConvertido1 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COA2H", ValorConvertido1)

            ValorConvertido2 = (ArrayConvert(1) * 256 + ArrayConvert(0))  'ganho Mult LOW -linear
            If ValorConvertido2 < 0 Then ValorConvertido2 = (65536 - (ValorConvertido2 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COA2L", ValorConvertido2)

        ElseIf iComboCurrentIndex_TipoEq = 1 Then
            'coef C
            FunBln_Convert_FloatTo4Bytes(CSng(txtCoef_c_Aten_RF2.Text), ArrayConvert)
            ' Second degree writes c, b and a under COC2, COB2 and COA2. COD2 and COE2 keep the
            ' zero from the reset.
            ValorConvertido1 = ArrayConvert(3) * 256 + ArrayConvert(2)  'OFFCET D2 - HIGHT
            If ValorConvertido1 < 0 Then ValorConvertido1 = (65536 - (ValorConvertido1 * (-1)))
            If ValorConvertido1 < 0 Then ValorConvertido1 = (65536 - (ValorConvertido1 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COC2H", ValorConvertido1)

            ValorConvertido2 = (ArrayConvert(1) * 256 + ArrayConvert(0))  'OFFCET D1 - LOW
            If ValorConvertido2 < 0 Then ValorConvertido2 = (65536 - (ValorConvertido2 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COC2L", ValorConvertido2)
            'coef B
            FunBln_Convert_FloatTo4Bytes(CSng(txtCoef_b_Aten_RF2.Text), ArrayConvert)
            ValorConvertido1 = ArrayConvert(3) * 256 + ArrayConvert(2)  'OFFCET D2 - HIGHT
            If ValorConvertido1 < 0 Then ValorConvertido1 = (65536 - (ValorConvertido1 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COB2H", ValorConvertido1)

            ValorConvertido2 = (ArrayConvert(1) * 256 + ArrayConvert(0))   'OFFCET D1 - LOW
            If ValorConvertido2 < 0 Then ValorConvertido2 = (65536 - (ValorConvertido2 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COB2L", ValorConvertido2)

            'coef A
            FunBln_Convert_FloatTo4Bytes(CSng(txtCoef_a_Aten_RF2.Text), ArrayConvert)
            ValorConvertido1 = (ArrayConvert(3) * 256 + ArrayConvert(2)) 'ganho Mult HIGH -linear
            If ValorConvertido1 < 0 Then ValorConvertido1 = (65536 - (ValorConvertido1 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COA2H", ValorConvertido1)

            ValorConvertido2 = (ArrayConvert(1) * 256 + ArrayConvert(0))  'ganho Mult LOW -linear
            If ValorConvertido2 < 0 Then ValorConvertido2 = (65536 - (ValorConvertido2 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COA2L", ValorConvertido2)

        ElseIf iComboCurrentIndex_TipoEq = 2 Then  '  Quadratica
            'COEFICIENTE D

            FunBln_Convert_FloatTo4Bytes(CSng(txtCoef_d_Aten_RF2.Text), ArrayConvert)
            ' Index 2 writes d, c, b and a. Only COE2 keeps the zero written at the start.
            ValorConvertido1 = ArrayConvert(3) * 256 + ArrayConvert(2)  'OFFCET D2 - HIGHT
            If ValorConvertido1 < 0 Then ValorConvertido1 = (65536 - (ValorConvertido1 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COD2H", ValorConvertido1)

            ValorConvertido2 = (ArrayConvert(1) * 256 + ArrayConvert(0))   'OFFCET D1 - LOW
            If ValorConvertido2 < 0 Then ValorConvertido2 = (65536 - (ValorConvertido2 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COD2L", ValorConvertido2)


            'COEFICIENTE C
            FunBln_Convert_FloatTo4Bytes(CSng(txtCoef_c_Aten_RF2.Text), ArrayConvert)
            ValorConvertido1 = ArrayConvert(3) * 256 + ArrayConvert(2)  'OFFCET D2 - HIGHT
            If ValorConvertido1 < 0 Then ValorConvertido1 = (65536 - (ValorConvertido1 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COC2H", ValorConvertido1)

            ValorConvertido2 = (ArrayConvert(1) * 256 + ArrayConvert(0))   'OFFCET D1 - LOW
            If ValorConvertido2 < 0 Then ValorConvertido2 = (65536 - (ValorConvertido2 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COC2L", ValorConvertido2)

            'COEFICIENTE B
            FunBln_Convert_FloatTo4Bytes(CSng(txtCoef_b_Aten_RF2.Text), ArrayConvert)
            ValorConvertido1 = (ArrayConvert(3) * 256 + ArrayConvert(2)) 'ganho Mult HIGH -linear
            If ValorConvertido1 < 0 Then ValorConvertido1 = (65536 - (ValorConvertido1 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COB2H", ValorConvertido1)

            ValorConvertido2 = (ArrayConvert(1) * 256 + ArrayConvert(0))  'ganho Mult LOW -linear
            If ValorConvertido2 < 0 Then ValorConvertido2 = (65536 - (ValorConvertido2 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COB2L", ValorConvertido2)

            'COEFICIENTE A
            FunBln_Convert_FloatTo4Bytes(CSng(txtCoef_a_Aten_RF2.Text), ArrayConvert)
            ValorConvertido1 = (ArrayConvert(3) * 256 + ArrayConvert(2)) 'ganho Mult HIGH -linear
            If ValorConvertido1 < 0 Then ValorConvertido1 = (65536 - (ValorConvertido1 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COA2H", ValorConvertido1)

            ValorConvertido2 = (ArrayConvert(1) * 256 + ArrayConvert(0))  'ganho Mult LOW -linear
            If ValorConvertido2 < 0 Then ValorConvertido2 = (65536 - (ValorConvertido2 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COA2L", ValorConvertido2)

        ElseIf iComboCurrentIndex_TipoEq = 3 Then  '  Quadratica

            'coef E
            FunBln_Convert_FloatTo4Bytes(CSng(txtCoef_e_Aten_RF2.Text), ArrayConvert)
            ' Index 3 writes all five RF2 coefficients, e to a, so all ten keys zeroed at the
            ' start are replaced.
            ValorConvertido1 = ArrayConvert(3) * 256 + ArrayConvert(2)  'OFFCET D2 - HIGHT
            If ValorConvertido1 < 0 Then ValorConvertido1 = (65536 - (ValorConvertido1 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COE2H", ValorConvertido1)

            ValorConvertido2 = (ArrayConvert(1) * 256 + ArrayConvert(0))   'OFFCET D1 - LOW
            If ValorConvertido2 < 0 Then ValorConvertido2 = (65536 - (ValorConvertido2 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COE2L", ValorConvertido2)


            'coef D
            FunBln_Convert_FloatTo4Bytes(CSng(txtCoef_d_Aten_RF2.Text), ArrayConvert)
            ValorConvertido1 = ArrayConvert(3) * 256 + ArrayConvert(2)  'OFFCET D2 - HIGHT
            If ValorConvertido1 < 0 Then ValorConvertido1 = (65536 - (ValorConvertido1 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COD2H", ValorConvertido1)

            ValorConvertido2 = (ArrayConvert(1) * 256 + ArrayConvert(0))   'OFFCET D1 - LOW
            If ValorConvertido2 < 0 Then ValorConvertido2 = (65536 - (ValorConvertido2 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COD2L", ValorConvertido2)


            'coef C
            FunBln_Convert_FloatTo4Bytes(CSng(txtCoef_c_Aten_RF2.Text), ArrayConvert)
            ValorConvertido1 = ArrayConvert(3) * 256 + ArrayConvert(2)  'OFFCET D2 - HIGHT
            If ValorConvertido1 < 0 Then ValorConvertido1 = (65536 - (ValorConvertido1 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COC2H", ValorConvertido1)

            ValorConvertido2 = (ArrayConvert(1) * 256 + ArrayConvert(0))   'OFFCET D1 - LOW
            If ValorConvertido2 < 0 Then ValorConvertido2 = (65536 - (ValorConvertido2 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COC2L", ValorConvertido2)


            'coef B
            FunBln_Convert_FloatTo4Bytes(CSng(txtCoef_b_Aten_RF2.Text), ArrayConvert)
            ValorConvertido1 = (ArrayConvert(3) * 256 + ArrayConvert(2)) 'ganho Mult HIGH -linear
            If ValorConvertido1 < 0 Then ValorConvertido1 = (65536 - (ValorConvertido1 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COB2H", ValorConvertido1)

            ValorConvertido2 = (ArrayConvert(1) * 256 + ArrayConvert(0))  'ganho Mult LOW -linear
            If ValorConvertido2 < 0 Then ValorConvertido2 = (65536 - (ValorConvertido2 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COB2L", ValorConvertido2)


            'A
            FunBln_Convert_FloatTo4Bytes(CSng(txtCoef_a_Aten_RF2.Text), ArrayConvert)
            ValorConvertido1 = (ArrayConvert(3) * 256 + ArrayConvert(2)) 'ganho Mult HIGH -linear
            If ValorConvertido1 < 0 Then ValorConvertido1 = (65536 - (ValorConvertido1 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COA2H", ValorConvertido1)

            ValorConvertido2 = (ArrayConvert(1) * 256 + ArrayConvert(0))  'ganho Mult LOW -linear
            If ValorConvertido2 < 0 Then ValorConvertido2 = (65536 - (ValorConvertido2 * (-1)))
            MDBFunInt_UpdateConfigWMT305("COA2L", ValorConvertido2)
        End If

    End Sub

#End Region
End Class
