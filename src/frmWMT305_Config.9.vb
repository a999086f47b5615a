' Two routines save the polynomial coefficients for two calibration curves into the WMT305
' configuration store through MDBFunInt_UpdateConfigWMT305. Sub_SalvaCoeficientesATEN_RF2 uses the
' _Aten_RF2 boxes and the dgViewAtenuacao_RF2 grid, with keys ending in 2H/2L and TEQ2.
' Sub_SalvaCoeficientesDEFA uses the _Def boxes and the dgViewLinDefasagem_RF1 grid, with keys
' ending in 1H/1L and TEQ1. Both follow the same steps: check the boxes, clear all ten coefficient
' words, store the equation order, stop unless the grid has at least two filled rows before an
' all-zero row, then split each coefficient the order needs into a high and a low 16-bit word.
' Option Compare Text makes string comparisons in this file case-insensitive.
Option Compare Text

Imports System.Data.OleDb
Imports DevExpress.DXperience.Demos
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraTab
Imports MathNet.Numerics
Imports Nevron.Chart
Imports Nevron.Chart.Windows
Imports Nevron.GraphicsCore
Imports System.Math
Imports System.Reflection.Emit
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors
Imports DevExpress.Data

Partial Public Class frmWMT305_Config
    Inherits System.Windows.Forms.Form

#Region "SALVA ARQUIVO DE CONFIGURAÇÃO COEF-ATEN"
    ''' <summary>
    ''' Saves the attenuation coefficients for the second set. The store holds each coefficient a to
    ''' e as two integer keys, high word and low word, plus the equation order under TEQ2. Nothing
    ''' is returned, and the routine continues whatever each update call returns. If the numeric
    ''' check fails, nothing is written. Once that check passes, the zero reset and the TEQ2 write
    ''' always happen, even when the grid check below ends the routine early.
    ''' </summary>
    Public Sub Sub_SalvaCoeficientesATEN_RF2()
        ' Confere as caixas lidas para o grau escolhido antes de zerar os coeficientes
        If Not FunBln_CoeficientesNumericos(Me.cmbTipoEqLinear_ATEN_RF2, Me.txtCoef_a_Aten_RF2, Me.txtCoef_b_Aten_RF2, Me.txtCoef_c_Aten_RF2, Me.txtCoef_d_Aten_RF2, Me.txtCoef_e_Aten_RF2) Then Exit Sub

        'Atualiza os valores de Offset do grafico
        '*******************************************************
        If MDBFunInt_UpdateConfigWMT305("COA2H", 0) > 0 Then
        Else
        End If
        ' Every coefficient word is cleared first, both high and low for a to e. Only the words
        ' that the chosen order needs are written again later. This reset is what leaves the rest
        ' at zero.
        If MDBFunInt_UpdateConfigWMT305("COA2L", 0) > 0 Then
        Else
        End If
        If MDBFunInt_UpdateConfigWMT305("COB2H", 0) > 0 Then
        Else
        End If
        If MDBFunInt_UpdateConfigWMT305("COB2L", 0) > 0 Then
        Else
        End If
        If MDBFunInt_UpdateConfigWMT305("COC2H", 0) > 0 Then
        Else
        End If
        If MDBFunInt_UpdateConfigWMT305("COC2L", 0) > 0 Then
        Else
        End If

        ' The d and e words are cleared even when the chosen order will not use them. Saving a
        ' lower order after a higher one therefore leaves no old d or e words behind.
        If MDBFunInt_UpdateConfigWMT305("COD2H", 0) > 0 Then
        Else
        End If
        If MDBFunInt_UpdateConfigWMT305("COD2L", 0) > 0 Then
        Else
        End If
        If MDBFunInt_UpdateConfigWMT305("COE2H", 0) > 0 Then
        Else
        End If
        If MDBFunInt_UpdateConfigWMT305("COE2L", 0) > 0 Then
        Else
        End If

        'VARREDOR DE COEFICIENTES LINEARES
        '*******************************************************
        Dim ValorTempCoef As Single = 0
        ' The loop counter below is used only for the grid scan.
        Dim intFOR As Integer

        ' Combo indexes 0 to 3 map to orders 0 to 3 one to one. Any other index, such as -1 when
        ' nothing is selected, keeps the starting 0. That case is stored and saved as order 0,
        ' which writes only b and a.
        If (cmbTipoEqLinear_ATEN_RF2.SelectedIndex = 0) Then

            ValorTempCoef = 0

        ElseIf (cmbTipoEqLinear_ATEN_RF2.SelectedIndex = 1) Then

            ValorTempCoef = 1

        ElseIf (cmbTipoEqLinear_ATEN_RF2.SelectedIndex = 2) Then

            ValorTempCoef = 2

        ElseIf (cmbTipoEqLinear_ATEN_RF2.SelectedIndex = 3) Then

            ValorTempCoef = 3

        End If

        'Atualiza TIPO DE EQUAÇÃO
        '*******************************************************
        If MDBFunInt_UpdateConfigWMT305("TEQ2", ValorTempCoef) > 0 Then
        Else
        End If

        Dim ValorTempLinAtenuacao_Real_ATEN_RF2 As Integer = -1   'Tem que ter Offsetpara y > 0. Tratamento esta na rotina.
        ' The loop stops at the first row whose cells 1 and 2 are both zero.
        ' ValorTempLinAtenuacao_Real_ATEN_RF2 then holds the index of the last filled row before
        ' it. Example: rows 0 to 3 filled and row 4 zero gives 4 - 1 = 3. If no row is all zero,
        ' the loop runs to the end and the value stays -1.
        For intFOR = 0 To dgViewAtenuacao_RF2.Rows.Count - 1

            ' Only columns 1 and 2 decide whether a row is empty, and column 0 is ignored. The
            ' cell values are Objects compared with 0 through late binding. Because the operator
            ' is And rather than AndAlso, both cells are read on every row.
            If (dgViewAtenuacao_RF2.Rows.Item(intFOR).Cells(1).Value = 0) And (dgViewAtenuacao_RF2.Rows.Item(intFOR).Cells(2).Value = 0) Then

                ValorTempLinAtenuacao_Real_ATEN_RF2 = intFOR - 1
                Exit For

            End If
        Next
        ' The routine needs at least two filled rows ahead of the first all-zero row. Example: row
        ' 0 filled and row 1 zero gives 1 - 1 = 0, so it exits here. Leaving at this point keeps
        ' the coefficients zeroed by the reset, while the TEQ2 order has already been stored.
        If (ValorTempLinAtenuacao_Real_ATEN_RF2 = -1) Or (ValorTempLinAtenuacao_Real_ATEN_RF2 = 0) Then
            Exit Sub
        End If

        '*******************************************************

        Dim SinglRealTemp As Single = 0
        ' The conversion routine fills this array, and each block below reads indexes 0 to 3 from
        ' it. It must therefore hold at least four bytes after every call.
        Dim ByteRealTemp() As Byte
        ' Each value is a 16-bit word made from two bytes. Since each byte is 0 to 255, a word
        ' ranges from 0 up to 255 * 256 + 255 = 65535.
        Dim valueHB As Integer = 0, valueLB As Integer = 0


        ' Each text box is turned into a Single by Visual Basic's implicit string conversion,
        ' which uses the current culture. The boxes were checked as numeric before the reset,
        ' so empty or non-numeric text leaves the stored words unchanged. Order 0 writes b and a. Order 1 adds c, order 2 adds
        ' d, and order 3 adds e. The words of an unused coefficient keep the zero from the reset
        ' at the top.
        If (ValorTempCoef = 0) Then

            '   b.x
            'COMEÇO*******************************************************
            '--------------------------------------
            SinglRealTemp = Me.txtCoef_b_Aten_RF2.Text
            ' At order 0 only b and a are written, so the stored equation has just those two
            ' terms.
            FunBln_Convert_FloatTo4Bytes(SinglRealTemp, ByteRealTemp)


            ' Byte 3 is the upper byte and byte 2 the lower byte of the high word. Example: byte 3
            ' = 18 and byte 2 = 52 give 18 * 256 + 52 = 4660.
            valueHB = ByteRealTemp(3) * 256 + ByteRealTemp(2)
            If valueHB < 0 Then
                valueHB = 65536 - (valueHB * (-1))
            End If

            ' The high word goes to the key ending in H and the low word to the key ending in L. A
            ' reader of the store must join them in that same pairing to rebuild the four bytes.
            If MDBFunInt_UpdateConfigWMT305("COB2H", valueHB) > 0 Then
            Else
            End If

            ' The low word is built the same way from bytes 1 and 0. Example: byte 1 = 0 and byte
            ' 0 = 7 give 0 * 256 + 7 = 7.
            valueLB = ByteRealTemp(1) * 256 + ByteRealTemp(0)
            If valueLB < 0 Then
                valueLB = 65536 - (valueLB * (-1))
            End If

            If MDBFunInt_UpdateConfigWMT305("COB2L", valueLB) > 0 Then
            Else
            End If

            '  a
            '--------------------------------------
            SinglRealTemp = Me.txtCoef_a_Aten_RF2.Text
            ' The same array is reused for a, and the conversion call refills it. The bytes of b
            ' have already been stored by this point.
            Call FunBln_Convert_FloatTo4Bytes(SinglRealTemp, ByteRealTemp)

            valueHB = ByteRealTemp(3) * 256 + ByteRealTemp(2)
            If valueHB < 0 Then
                valueHB = 65536 - (valueHB * (-1))
            End If
            If valueHB < 0 Then
                valueHB = 65536 - (valueHB * (-1))
            End If


            ' This is the high word of coefficient a, built from bytes 3 and 2 of its conversion.
            If MDBFunInt_UpdateConfigWMT305("COA2H", valueHB) > 0 Then
            Else
            End If

            valueLB = ByteRealTemp(1) * 256 + ByteRealTemp(0)
            If valueLB < 0 Then
                valueLB = 65536 - (valueLB * (-1))
            End If

            ' The low word of a closes the order-0 path. The c, d and e keys still hold the zero
            ' from the reset.
            If MDBFunInt_UpdateConfigWMT305("COA2L", valueLB) > 0 Then
            Else
            End If
            'FIM*******************************************************

        ElseIf (ValorTempCoef = 1) Then

            '   c.x.x
            'COMEÇO *******************************************************
            '--------------------------------------
            SinglRealTemp = Me.txtCoef_c_Aten_RF2.Text
            ' Order 1 adds c ahead of b and a. Coefficients are written from the highest term
            ' down, each as its high word then its low word.
            Call FunBln_Convert_FloatTo4Bytes(SinglRealTemp, ByteRealTemp)


            valueHB = ByteRealTemp(3) * 256 + ByteRealTemp(2)
            If valueHB < 0 Then
                valueHB = 65536 - (valueHB * (-1))
            End If
            If valueHB < 0 Then
                valueHB = 65536 - (valueHB * (-1))
            End If

            ' The high word of c is stored under COC2H. COC2L follows with bytes 1 and 0.
            If MDBFunInt_UpdateConfigWMT305("COC2H", valueHB) > 0 Then
            Else
            End If

            valueLB = ByteRealTemp(1) * 256 + ByteRealTemp(0)
            If valueLB < 0 Then
                valueLB = 65536 - (valueLB * (-1))
            End If

            If MDBFunInt_UpdateConfigWMT305("COC2L", valueLB) > 0 Then
            Else
            End If

            '   b.x
            '--------------------------------------
            SinglRealTemp = Me.txtCoef_b_Aten_RF2.Text
            ' From here b and a are written exactly as in the order-0 path. Only c is new at this
            ' order.
            Call FunBln_Convert_FloatTo4Bytes(SinglRealTemp, ByteRealTemp)

            valueHB = ByteRealTemp(3) * 256 + ByteRealTemp(2)
            If valueHB < 0 Then
                valueHB = 65536 - (valueHB * (-1))
            End If


            If MDBFunInt_UpdateConfigWMT305("COB2H", valueHB) > 0 Then
            Else
            End If

            valueLB = ByteRealTemp(1) * 256 + ByteRealTemp(0)
            If valueLB < 0 Then
                valueLB = 65536 - (valueLB * (-1))
            End If

            If MDBFunInt_UpdateConfigWMT305("COB2L", valueLB) > 0 Then
            Else
            End If

            '   a
            '--------------------------------------
            SinglRealTemp = Me.txtCoef_a_Aten_RF2.Text
            ' Coefficient a is always the last one written, whatever order is chosen.
            Call FunBln_Convert_FloatTo4Bytes(SinglRealTemp, ByteRealTemp)

            valueHB = ByteRealTemp(3) * 256 + ByteRealTemp(2)
            If valueHB < 0 Then
                valueHB = 65536 - (valueHB * (-1))
            End If


            If MDBFunInt_UpdateConfigWMT305("COA2H", valueHB) > 0 Then
            Else
            End If

            valueLB = ByteRealTemp(1) * 256 + ByteRealTemp(0)
            If valueLB < 0 Then
                valueLB = 65536 - (valueLB * (-1))
            End If

            ' After this write, order 1 has set c, b and a. The d and e keys stay at zero.
            If MDBFunInt_UpdateConfigWMT305("COA2L", valueLB) > 0 Then
            Else
            End If

            'FIM *******************************************************

        ElseIf (ValorTempCoef = 2) Then

            '   d.x.x.x
            'COMEÇO*******************************************************
            '--------------------------------------
            SinglRealTemp = Me.txtCoef_d_Aten_RF2.Text
            ' Order 2 starts with d, then continues down through c, b and a.
            Call FunBln_Convert_FloatTo4Bytes(SinglRealTemp, ByteRealTemp)


            valueHB = ByteRealTemp(3) * 256 + ByteRealTemp(2)
            If valueHB < 0 Then
                valueHB = 65536 - (valueHB * (-1))
            End If


            ' COD2H takes bytes 3 and 2 of d, combined as byte 3 * 256 + byte 2.
            If MDBFunInt_UpdateConfigWMT305("COD2H", valueHB) > 0 Then
            Else
            End If

            valueLB = ByteRealTemp(1) * 256 + ByteRealTemp(0)
            If valueLB < 0 Then
                valueLB = 65536 - (valueLB * (-1))
            End If

            If MDBFunInt_UpdateConfigWMT305("COD2L", valueLB) > 0 Then
            Else
            End If

            '   c.x.x
            '--------------------------------------
            SinglRealTemp = Me.txtCoef_c_Aten_RF2.Text
            ' The array is refilled for c, so the bytes of d are no longer held here.
            Call FunBln_Convert_FloatTo4Bytes(SinglRealTemp, ByteRealTemp)

            valueHB = ByteRealTemp(3) * 256 + ByteRealTemp(2)
            If valueHB < 0 Then
                valueHB = 65536 - (valueHB * (-1))
            End If


            If MDBFunInt_UpdateConfigWMT305("COC2H", valueHB) > 0 Then
            Else
            End If

            valueLB = ByteRealTemp(1) * 256 + ByteRealTemp(0)
            If valueLB < 0 Then
                valueLB = 65536 - (valueLB * (-1))
            End If

            If MDBFunInt_UpdateConfigWMT305("COC2L", valueLB) > 0 Then
            Else
            End If

            '   b.x
            '--------------------------------------
            SinglRealTemp = Me.txtCoef_b_Aten_RF2.Text
            ' At order 2, b is written just as at the lower orders.
            Call FunBln_Convert_FloatTo4Bytes(SinglRealTemp, ByteRealTemp)

            valueHB = ByteRealTemp(3) * 256 + ByteRealTemp(2)
            If valueHB < 0 Then
                valueHB = 65536 - (valueHB * (-1))
            End If


            If MDBFunInt_UpdateConfigWMT305("COB2H", valueHB) > 0 Then
            Else
            End If

            valueLB = ByteRealTemp(1) * 256 + ByteRealTemp(0)
            If valueLB < 0 Then
                valueLB = 65536 - (valueLB * (-1))
            End If

            If MDBFunInt_UpdateConfigWMT305("COB2L", valueLB) > 0 Then
            Else
            End If

            '   a
            '--------------------------------------
            SinglRealTemp = Me.txtCoef_a_Aten_RF2.Text
            ' At order 2, a is written last; only e remains at zero.
            Call FunBln_Convert_FloatTo4Bytes(SinglRealTemp, ByteRealTemp)

            valueHB = ByteRealTemp(3) * 256 + ByteRealTemp(2)
            If valueHB < 0 Then
                valueHB = 65536 - (valueHB * (-1))
            End If


            If MDBFunInt_UpdateConfigWMT305("COA2H", valueHB) > 0 Then
            Else
            End If

            valueLB = ByteRealTemp(1) * 256 + ByteRealTemp(0)
            If valueLB < 0 Then
                valueLB = 65536 - (valueLB * (-1))
            End If

            If MDBFunInt_UpdateConfigWMT305("COA2L", valueLB) > 0 Then
            Else
            End If

            'FIM*******************************************************

        ElseIf (ValorTempCoef = 3) Then

            '   e.x.x.x.x
            'COMEÇO*******************************************************
            '--------------------------------------
            SinglRealTemp = Me.txtCoef_e_Aten_RF2.Text
            ' Order 3 is the highest the combo maps. It writes all five coefficients, e first.
            Call FunBln_Convert_FloatTo4Bytes(SinglRealTemp, ByteRealTemp)


            valueHB = ByteRealTemp(3) * 256 + ByteRealTemp(2)
            If valueHB < 0 Then
                valueHB = 65536 - (valueHB * (-1))
            End If


            ' COE2H and COE2L are written only on this path. At every lower order they keep the
            ' zero from the reset.
            If MDBFunInt_UpdateConfigWMT305("COE2H", valueHB) > 0 Then
            Else
            End If

            valueLB = ByteRealTemp(1) * 256 + ByteRealTemp(0)
            If valueLB < 0 Then
                valueLB = 65536 - (valueLB * (-1))
            End If

            If MDBFunInt_UpdateConfigWMT305("COE2L", valueLB) > 0 Then
            Else
            End If

            '   d.x.x.x
            '--------------------------------------
            SinglRealTemp = Me.txtCoef_d_Aten_RF2.Text
            ' d comes next at order 3, with the same word split as in the order-2 path.
            Call FunBln_Convert_FloatTo4Bytes(SinglRealTemp, ByteRealTemp)

            valueHB = ByteRealTemp(3) * 256 + ByteRealTemp(2)
            If valueHB < 0 Then
                valueHB = 65536 - (valueHB * (-1))
            End If


            If MDBFunInt_UpdateConfigWMT305("COD2H", valueHB) > 0 Then
            Else
            End If

            valueLB = ByteRealTemp(1) * 256 + ByteRealTemp(0)
            If valueLB < 0 Then
                valueLB = 65536 - (valueLB * (-1))
            End If

            If MDBFunInt_UpdateConfigWMT305("COD2L", valueLB) > 0 Then
            Else
            End If

            '   c.x.x
            '--------------------------------------
            SinglRealTemp = Me.txtCoef_c_Aten_RF2.Text
            ' c is converted and split the same way as at orders 1 and 2.
            Call FunBln_Convert_FloatTo4Bytes(SinglRealTemp, ByteRealTemp)

            valueHB = ByteRealTemp(3) * 256 + ByteRealTemp(2)
            If valueHB < 0 Then
                valueHB = 65536 - (valueHB * (-1))
            End If


            If MDBFunInt_UpdateConfigWMT305("COC2H", valueHB) > 0 Then
            Else
            End If

            valueLB = ByteRealTemp(1) * 256 + ByteRealTemp(0)
            If valueLB < 0 Then
                valueLB = 65536 - (valueLB * (-1))
            End If

            If MDBFunInt_UpdateConfigWMT305("COC2L", valueLB) > 0 Then
            Else
            End If

            '   b.x
            '--------------------------------------
            SinglRealTemp = Me.txtCoef_b_Aten_RF2.Text
            ' b follows, the same as at every order.
            Call FunBln_Convert_FloatTo4Bytes(SinglRealTemp, ByteRealTemp)

            valueHB = ByteRealTemp(3) * 256 + ByteRealTemp(2)
            If valueHB < 0 Then
                valueHB = 65536 - (valueHB * (-1))
            End If


            If MDBFunInt_UpdateConfigWMT305("COB2H", valueHB) > 0 Then
            Else
            End If

            valueLB = ByteRealTemp(1) * 256 + ByteRealTemp(0)
            If valueLB < 0 Then
                valueLB = 65536 - (valueLB * (-1))
            End If

            If MDBFunInt_UpdateConfigWMT305("COB2L", valueLB) > 0 Then
            Else
            End If

            '   a
            '--------------------------------------
            SinglRealTemp = Me.txtCoef_a_Aten_RF2.Text
            ' a is the final pair at order 3. After it, all ten coefficient words hold values
            ' taken from the boxes.
            Call FunBln_Convert_FloatTo4Bytes(SinglRealTemp, ByteRealTemp)

            valueHB = ByteRealTemp(3) * 256 + ByteRealTemp(2)
            If valueHB < 0 Then
                valueHB = 65536 - (valueHB * (-1))
            End If


            If MDBFunInt_UpdateConfigWMT305("COA2H", valueHB) > 0 Then
            Else
            End If

            valueLB = ByteRealTemp(1) * 256 + ByteRealTemp(0)
            If valueLB < 0 Then
                valueLB = 65536 - (valueLB * (-1))
            End If

            ' This is the last write of the routine, and nothing is stored after the coefficient
            ' words.
            If MDBFunInt_UpdateConfigWMT305("COA2L", valueLB) > 0 Then
            Else
            End If

            'FIM*******************************************************

        End If


    End Sub
#End Region

#Region "SALVA ARQUIVO DE CONFIGURAÇÃO COEF-DEFA"
    ''' <summary>
    ''' Saves the coefficients for the first set, using the _Def boxes, the dgViewLinDefasagem_RF1
    ''' grid, TEQ1 and keys ending in 1H/1L. The steps and their order match the second-set routine.
    ''' A failed check stops everything, while a short grid stops only after the reset and the TEQ1
    ''' write.
    ''' </summary>
    Public Sub Sub_SalvaCoeficientesDEFA()
        ' Confere as caixas lidas para o grau escolhido antes de zerar os coeficientes
        If Not FunBln_CoeficientesNumericos(Me.cmbTipoEqLinear_DEF, Me.txtCoef_a_Def, Me.txtCoef_b_Def, Me.txtCoef_c_Def, Me.txtCoef_d_Def, Me.txtCoef_e_Def) Then Exit Sub

        'Atualiza os valores de Offset do grafico
        '*******************************************************
        If MDBFunInt_UpdateConfigWMT305("COA1H", 0) > 0 Then
        Else
        End If
        ' Both words of each coefficient are cleared so that any term the chosen order skips reads
        ' back as zero.
        If MDBFunInt_UpdateConfigWMT305("COA1L", 0) > 0 Then
        Else
        End If
        If MDBFunInt_UpdateConfigWMT305("COB1H", 0) > 0 Then
        Else
        End If
        If MDBFunInt_UpdateConfigWMT305("COB1L", 0) > 0 Then
        Else
        End If
        If MDBFunInt_UpdateConfigWMT305("COC1H", 0) > 0 Then
        Else
        End If
        If MDBFunInt_UpdateConfigWMT305("COC1L", 0) > 0 Then
        Else
        End If
        If MDBFunInt_UpdateConfigWMT305("COD1H", 0) > 0 Then
        Else
        End If
        If MDBFunInt_UpdateConfigWMT305("COD1L", 0) > 0 Then
        Else
        End If

        ' The e words are cleared here too. Only the order-3 path writes them again.
        If MDBFunInt_UpdateConfigWMT305("COE1H", 0) > 0 Then
        Else
        End If
        If MDBFunInt_UpdateConfigWMT305("COE1L", 0) > 0 Then
        Else
        End If

        'VARREDOR DE COEFICIENTES LINEARES
        '*******************************************************
        Dim ValorTempCoef As Single = 0
        Dim intFOR As Integer

        ' Indexes 0 to 3 become orders 0 to 3. No selection, index -1, falls through and keeps
        ' order 0.
        If (cmbTipoEqLinear_DEF.SelectedIndex = 0) Then

            ValorTempCoef = 0

        ElseIf (cmbTipoEqLinear_DEF.SelectedIndex = 1) Then

            ValorTempCoef = 1

        ElseIf (cmbTipoEqLinear_DEF.SelectedIndex = 2) Then

            ValorTempCoef = 2

        ElseIf (cmbTipoEqLinear_DEF.SelectedIndex = 3) Then

            ValorTempCoef = 3

        End If

        'Atualiza TIPO DE EQUAÇÃO
        '*******************************************************
        If MDBFunInt_UpdateConfigWMT305("TEQ1", ValorTempCoef) > 0 Then
        Else
        End If


        Dim ValorTempLinDefasagem_Real_DEFA_RF1 As Integer = -1   'Tem que ter Offsetpara y > 0. Tratamento esta na rotina.
        ' The scan looks for the first row whose columns 1 and 2 are both zero and keeps the index
        ' of the row before it. Example: rows 0 to 2 filled and row 3 zero gives 2. If no row is
        ' all zero, the value stays -1.
        For intFOR = 0 To dgViewLinDefasagem_RF1.Rows.Count - 1

            ' Both cells are compared with 0 through late binding, and the non-short-circuit And
            ' reads both on every row.
            If (dgViewLinDefasagem_RF1.Rows.Item(intFOR).Cells(1).Value = 0) And (dgViewLinDefasagem_RF1.Rows.Item(intFOR).Cells(2).Value = 0) Then

                ValorTempLinDefasagem_Real_DEFA_RF1 = intFOR - 1
                Exit For

            End If
        Next
        ' The routine exits when fewer than two filled rows come before the first zero row, or
        ' when no zero row exists. Example: an all-zero row 0 gives -1 and exits. In either case
        ' the coefficient keys stay zeroed, but TEQ1 is already saved.
        If (ValorTempLinDefasagem_Real_DEFA_RF1 = -1) Or (ValorTempLinDefasagem_Real_DEFA_RF1 = 0) Then
            Exit Sub
        End If


        '*******************************************************

        Dim SinglRealTemp As Single = 0
        ' This array is refilled by each conversion call below, and indexes 0 to 3 are read after
        ' every call.
        Dim ByteRealTemp() As Byte
        Dim valueHB As Integer = 0, valueLB As Integer = 0

        ' Text from the _Def boxes converts to Single with the current culture; it was checked as
        ' numeric before the reset, so nothing is written for bad input. Order 0 writes b and a, and each
        ' higher order adds one more coefficient, up to e at order 3.
        If (ValorTempCoef = 0) Then

            '   b.x
            'COMEÇO*******************************************************
            '--------------------------------------
            SinglRealTemp = Me.txtCoef_b_Def.Text
            ' Order 0 stores b then a, each split into two words.
            Call FunBln_Convert_FloatTo4Bytes(SinglRealTemp, ByteRealTemp)


            ' The high word joins bytes 3 and 2. Example: 65 and 32 give 65 * 256 + 32 = 16672.
            valueHB = ByteRealTemp(3) * 256 + ByteRealTemp(2)
            If valueHB < 0 Then
                valueHB = 65536 - (valueHB * (-1))
            End If


            If MDBFunInt_UpdateConfigWMT305("COB1H", valueHB) > 0 Then
            Else
            End If

            ' The low word joins bytes 1 and 0, so together the two words cover all four bytes.
            valueLB = ByteRealTemp(1) * 256 + ByteRealTemp(0)
            If valueLB < 0 Then
                valueLB = 65536 - (valueLB * (-1))
            End If

            If MDBFunInt_UpdateConfigWMT305("COB1L", valueLB) > 0 Then
            Else
            End If

            '   a
            '--------------------------------------
            SinglRealTemp = Me.txtCoef_a_Def.Text
            ' The array is refilled with the bytes of a, and b has already been stored.
            Call FunBln_Convert_FloatTo4Bytes(SinglRealTemp, ByteRealTemp)

            valueHB = ByteRealTemp(3) * 256 + ByteRealTemp(2)
            If valueHB < 0 Then
                valueHB = 65536 - (valueHB * (-1))
            End If
            If valueHB < 0 Then
                valueHB = 65536 - (valueHB * (-1))
            End If


            ' The high word of a goes to COA1H.
            If MDBFunInt_UpdateConfigWMT305("COA1H", valueHB) > 0 Then
            Else
            End If

            valueLB = ByteRealTemp(1) * 256 + ByteRealTemp(0)
            If valueLB < 0 Then
                valueLB = 65536 - (valueLB * (-1))
            End If

            If MDBFunInt_UpdateConfigWMT305("COA1L", valueLB) > 0 Then
            Else
            End If
            'FIM*******************************************************

        ElseIf (ValorTempCoef = 1) Then

            '   c.x.x
            'COMEÇO *******************************************************
            '--------------------------------------
            SinglRealTemp = Me.txtCoef_c_Def.Text
            ' Order 1 writes c first, then b and a. The d and e keys stay zero from the reset.
            Call FunBln_Convert_FloatTo4Bytes(SinglRealTemp, ByteRealTemp)


            valueHB = ByteRealTemp(3) * 256 + ByteRealTemp(2)
            If valueHB < 0 Then
                valueHB = 65536 - (valueHB * (-1))
            End If
            If valueHB < 0 Then
                valueHB = 65536 - (valueHB * (-1))
            End If

            ' COC1H holds the upper two bytes of c, and COC1L the lower two.
            If MDBFunInt_UpdateConfigWMT305("COC1H", valueHB) > 0 Then
            Else
            End If

            valueLB = ByteRealTemp(1) * 256 + ByteRealTemp(0)
            If valueLB < 0 Then
                valueLB = 65536 - (valueLB * (-1))
            End If

            If MDBFunInt_UpdateConfigWMT305("COC1L", valueLB) > 0 Then
            Else
            End If

            '   b.x
            '--------------------------------------
            SinglRealTemp = Me.txtCoef_b_Def.Text
            ' b is written the same way as in the order-0 path.
            Call FunBln_Convert_FloatTo4Bytes(SinglRealTemp, ByteRealTemp)

            valueHB = ByteRealTemp(3) * 256 + ByteRealTemp(2)
            If valueHB < 0 Then
                valueHB = 65536 - (valueHB * (-1))
            End If


            If MDBFunInt_UpdateConfigWMT305("COB1H", valueHB) > 0 Then
            Else
            End If

            valueLB = ByteRealTemp(1) * 256 + ByteRealTemp(0)
            If valueLB < 0 Then
                valueLB = 65536 - (valueLB * (-1))
            End If

            If MDBFunInt_UpdateConfigWMT305("COB1L", valueLB) > 0 Then
            Else
            End If

            '   a
            '--------------------------------------
            SinglRealTemp = Me.txtCoef_a_Def.Text
            ' At order 1, a is the last coefficient written.
            Call FunBln_Convert_FloatTo4Bytes(SinglRealTemp, ByteRealTemp)

            valueHB = ByteRealTemp(3) * 256 + ByteRealTemp(2)
            If valueHB < 0 Then
                valueHB = 65536 - (valueHB * (-1))
            End If


            If MDBFunInt_UpdateConfigWMT305("COA1H", valueHB) > 0 Then
            Else
            End If

            valueLB = ByteRealTemp(1) * 256 + ByteRealTemp(0)
            If valueLB < 0 Then
                valueLB = 65536 - (valueLB * (-1))
            End If

            If MDBFunInt_UpdateConfigWMT305("COA1L", valueLB) > 0 Then
            Else
            End If

            'FIM *******************************************************

        ElseIf (ValorTempCoef = 2) Then

            '   d.x.x.x
            'COMEÇO*******************************************************
            '--------------------------------------
            SinglRealTemp = Me.txtCoef_d_Def.Text
            ' Order 2 begins with d and works down to a.
            Call FunBln_Convert_FloatTo4Bytes(SinglRealTemp, ByteRealTemp)


            valueHB = ByteRealTemp(3) * 256 + ByteRealTemp(2)
            If valueHB < 0 Then
                valueHB = 65536 - (valueHB * (-1))
            End If


            ' The high word of d goes to COD1H, built as byte 3 * 256 + byte 2.
            If MDBFunInt_UpdateConfigWMT305("COD1H", valueHB) > 0 Then
            Else
            End If

            valueLB = ByteRealTemp(1) * 256 + ByteRealTemp(0)
            If valueLB < 0 Then
                valueLB = 65536 - (valueLB * (-1))
            End If

            If MDBFunInt_UpdateConfigWMT305("COD1L", valueLB) > 0 Then
            Else
            End If

            '   c.x.x
            '--------------------------------------
            SinglRealTemp = Me.txtCoef_c_Def.Text
            ' c is reconverted here and follows the same word split.
            Call FunBln_Convert_FloatTo4Bytes(SinglRealTemp, ByteRealTemp)

            valueHB = ByteRealTemp(3) * 256 + ByteRealTemp(2)
            If valueHB < 0 Then
                valueHB = 65536 - (valueHB * (-1))
            End If


            If MDBFunInt_UpdateConfigWMT305("COC1H", valueHB) > 0 Then
            Else
            End If

            valueLB = ByteRealTemp(1) * 256 + ByteRealTemp(0)
            If valueLB < 0 Then
                valueLB = 65536 - (valueLB * (-1))
            End If

            If MDBFunInt_UpdateConfigWMT305("COC1L", valueLB) > 0 Then
            Else
            End If

            '   b.x
            '--------------------------------------
            SinglRealTemp = Me.txtCoef_b_Def.Text
            ' b, as at every order.
            Call FunBln_Convert_FloatTo4Bytes(SinglRealTemp, ByteRealTemp)

            valueHB = ByteRealTemp(3) * 256 + ByteRealTemp(2)
            If valueHB < 0 Then
                valueHB = 65536 - (valueHB * (-1))
            End If


            If MDBFunInt_UpdateConfigWMT305("COB1H", valueHB) > 0 Then
            Else
            End If

            valueLB = ByteRealTemp(1) * 256 + ByteRealTemp(0)
            If valueLB < 0 Then
                valueLB = 65536 - (valueLB * (-1))
            End If

            If MDBFunInt_UpdateConfigWMT305("COB1L", valueLB) > 0 Then
            Else
            End If

            '   a
            '--------------------------------------
            SinglRealTemp = Me.txtCoef_a_Def.Text
            ' a closes the order-2 path, and e stays zero.
            Call FunBln_Convert_FloatTo4Bytes(SinglRealTemp, ByteRealTemp)

            valueHB = ByteRealTemp(3) * 256 + ByteRealTemp(2)
            If valueHB < 0 Then
                valueHB = 65536 - (valueHB * (-1))
            End If


            If MDBFunInt_UpdateConfigWMT305("COA1H", valueHB) > 0 Then
            Else
            End If

            valueLB = ByteRealTemp(1) * 256 + ByteRealTemp(0)
            If valueLB < 0 Then
                valueLB = 65536 - (valueLB * (-1))
            End If

            If MDBFunInt_UpdateConfigWMT305("COA1L", valueLB) > 0 Then
            Else
            End If

            'FIM*******************************************************

        ElseIf (ValorTempCoef = 3) Then

            '   e.x.x.x.x
            'COMEÇO*******************************************************
            '--------------------------------------
            SinglRealTemp = Me.txtCoef_e_Def.Text
            ' Order 3 writes e, d, c, b and a, so every coefficient key takes a value from the
            ' boxes.
            Call FunBln_Convert_FloatTo4Bytes(SinglRealTemp, ByteRealTemp)


            valueHB = ByteRealTemp(3) * 256 + ByteRealTemp(2)
            If valueHB < 0 Then
                valueHB = 65536 - (valueHB * (-1))
            End If


            ' COE1H is written only at order 3. Lower orders rely on the reset for e.
            If MDBFunInt_UpdateConfigWMT305("COE1H", valueHB) > 0 Then
            Else
            End If

            valueLB = ByteRealTemp(1) * 256 + ByteRealTemp(0)
            If valueLB < 0 Then
                valueLB = 65536 - (valueLB * (-1))
            End If

            If MDBFunInt_UpdateConfigWMT305("COE1L", valueLB) > 0 Then
            Else
            End If

            '   d.x.x.x
            '--------------------------------------
            SinglRealTemp = Me.txtCoef_d_Def.Text
            ' d follows e at order 3.
            Call FunBln_Convert_FloatTo4Bytes(SinglRealTemp, ByteRealTemp)

            valueHB = ByteRealTemp(3) * 256 + ByteRealTemp(2)
            If valueHB < 0 Then
                valueHB = 65536 - (valueHB * (-1))
            End If


            If MDBFunInt_UpdateConfigWMT305("COD1H", valueHB) > 0 Then
            Else
            End If

            valueLB = ByteRealTemp(1) * 256 + ByteRealTemp(0)
            If valueLB < 0 Then
                valueLB = 65536 - (valueLB * (-1))
            End If

            If MDBFunInt_UpdateConfigWMT305("COD1L", valueLB) > 0 Then
            Else
            End If

            '   c.x.x
            '--------------------------------------
            SinglRealTemp = Me.txtCoef_c_Def.Text
            ' c is converted and split as at orders 1 and 2.
            Call FunBln_Convert_FloatTo4Bytes(SinglRealTemp, ByteRealTemp)

            valueHB = ByteRealTemp(3) * 256 + ByteRealTemp(2)
            If valueHB < 0 Then
                valueHB = 65536 - (valueHB * (-1))
            End If


            If MDBFunInt_UpdateConfigWMT305("COC1H", valueHB) > 0 Then
            Else
            End If

            valueLB = ByteRealTemp(1) * 256 + ByteRealTemp(0)
            If valueLB < 0 Then
                valueLB = 65536 - (valueLB * (-1))
            End If

            If MDBFunInt_UpdateConfigWMT305("COC1L", valueLB) > 0 Then
            Else
            End If

            '   b.x
            '--------------------------------------
            SinglRealTemp = Me.txtCoef_b_Def.Text
            ' b follows, the same at all orders.
            Call FunBln_Convert_FloatTo4Bytes(SinglRealTemp, ByteRealTemp)

            valueHB = ByteRealTemp(3) * 256 + ByteRealTemp(2)
            If valueHB < 0 Then
                valueHB = 65536 - (valueHB * (-1))
            End If


            If MDBFunInt_UpdateConfigWMT305("COB1H", valueHB) > 0 Then
            Else
            End If

            valueLB = ByteRealTemp(1) * 256 + ByteRealTemp(0)
            If valueLB < 0 Then
                valueLB = 65536 - (valueLB * (-1))
            End If

            If MDBFunInt_UpdateConfigWMT305("COB1L", valueLB) > 0 Then
            Else
            End If

            '   a
            '--------------------------------------
            SinglRealTemp = Me.txtCoef_a_Def.Text
            ' The last coefficient, a, is converted here.
            Call FunBln_Convert_FloatTo4Bytes(SinglRealTemp, ByteRealTemp)

            valueHB = ByteRealTemp(3) * 256 + ByteRealTemp(2)
            If valueHB < 0 Then
                valueHB = 65536 - (valueHB * (-1))
            End If


            If MDBFunInt_UpdateConfigWMT305("COA1H", valueHB) > 0 Then
            Else
            End If

            valueLB = ByteRealTemp(1) * 256 + ByteRealTemp(0)
            If valueLB < 0 Then
                valueLB = 65536 - (valueLB * (-1))
            End If

            ' COA1L is the final write of the first-set save.
            If MDBFunInt_UpdateConfigWMT305("COA1L", valueLB) > 0 Then
            Else
            End If

            'FIM*******************************************************

        End If


    End Sub
#End Region

End Class
