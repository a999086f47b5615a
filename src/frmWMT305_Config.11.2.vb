' Saves the calibration polynomial of two channels into the WMT305 configuration store, one
' routine per channel, each reading that channel's equation-type combo box, calibration grid and
' coefficient text boxes. Each routine first zeroes all ten coefficient keys of its channel, then
' stores the equation type, then writes coefficients only when the grid's first row with zeros in
' columns 1 and 2 sits at index 2 or later. Each coefficient is turned into four bytes and saved
' as two 16-bit halves: bytes 3 and 2 under a key ending in H, bytes 1 and 0 under a key ending in
' L. Higher equation types write more coefficients, from b and a alone up to e through a, and keys
' the chosen type does not use keep the zero written at the start. The two routines share no
' variables and touch disjoint keys, so either can be called alone or in any order.
Option Compare Text
Imports System.Data.OleDb
Imports MathNet.Numerics.LinearAlgebra
Imports MathNet.Numerics.LinearAlgebra.Double
Partial Public Class frmWMT305_Config
    Inherits System.Windows.Forms.Form

#Region "Calibração"

    ''' <summary>
    ''' Channel 1 routine: writes keys with digit 1 (COA1H to COE1L and TEQ1) from the _DEF controls
    ''' and grid dgViewLinDefasagem_RF1.
    ''' </summary>
    Public Sub Sub_SalvaCoeficientesDEFA()

        ' Limpa Coeificientes 
        MDBFunInt_UpdateConfigWMT305("COA1H", 0.0)
        ' All ten keys are cleared first because the branches below write only the coefficients
        ' their equation type uses; without this, saving a linear equation after a cubic one would
        ' leave the old c and d values stored.
        MDBFunInt_UpdateConfigWMT305("COA1L", 0.0)
        MDBFunInt_UpdateConfigWMT305("COB1H", 0.0)
        MDBFunInt_UpdateConfigWMT305("COB1L", 0.0)
        MDBFunInt_UpdateConfigWMT305("COC1H", 0.0)
        MDBFunInt_UpdateConfigWMT305("COC1L", 0.0)
        MDBFunInt_UpdateConfigWMT305("COD1H", 0.0)
        MDBFunInt_UpdateConfigWMT305("COD1L", 0.0)
        MDBFunInt_UpdateConfigWMT305("COE1H", 0.0)
        MDBFunInt_UpdateConfigWMT305("COE1L", 0.0)

        Dim TipoEQ_Def As Single = 0

        ' Indexes 0 to 3 map to types 0 to 3; an index of -1 (nothing selected) or above 3 matches
        ' no branch, so TipoEQ_Def keeps 0 and the channel is saved and handled as linear.
        If cmbTipoEqLinear_DEF.SelectedIndex = 0 Then
            TipoEQ_Def = 0.0
        ElseIf cmbTipoEqLinear_DEF.SelectedIndex = 1 Then
            TipoEQ_Def = 1.0
        ElseIf cmbTipoEqLinear_DEF.SelectedIndex = 2 Then
            TipoEQ_Def = 2.0
        ElseIf cmbTipoEqLinear_DEF.SelectedIndex = 3 Then
            TipoEQ_Def = 3.0
        End If

        ' TEQ1 is written before the grid check, so the chosen type is stored even when the
        ' coefficients are later left at zero.
        MDBFunInt_UpdateConfigWMT305("TEQ1", TipoEQ_Def)


        ' Stays -1 when the scan finds no row with zeros in both columns.
        Dim intValFreqFinal_DEF = -1

        ' Finds the first row whose columns 1 and 2 both equal 0 and keeps the index of the row
        ' just before it; with data in rows 0 to 3 and zeros in row 4, the result is 3. And does
        ' not short-circuit, so both cells of every visited row are compared.
        For indLin As Integer = 0 To dgViewLinDefasagem_RF1.Rows.Count - 1
            If dgViewLinDefasagem_RF1.Rows(indLin).Cells(1).Value = 0 And dgViewLinDefasagem_RF1.Rows(indLin).Cells(2).Value = 0 Then
                intValFreqFinal_DEF = indLin - 1
                Exit For
            End If
        Next

        ' A value of -1 (no all-zero row, or the all-zero row is row 0) or 0 (the all-zero row is
        ' row 1) takes the empty branch and no coefficient is written, leaving the keys at the
        ' zero stored above. Coefficients are saved only when at least two rows precede the first
        ' all-zero row.
        If intValFreqFinal_DEF = -1 Or intValFreqFinal_DEF = 0 Then

        Else
            ' Canal 1
            Dim mBytesInt() As Byte
            ' High and low halves are reused for every coefficient; mBytesInt starts unallocated
            ' and is indexed 0 to 3 right after each FunBln_Convert_FloatTo4Bytes call, so that
            ' call must fill it with at least four bytes.
            Dim intValorHigh As Int32 = 0
            Dim intValorLow As Int32 = 0

            ' Linear branch: only b and a are written; c, d and e keep their cleared zero.
            If TipoEQ_Def = 0 Then 'Linear

                'Coeficiente b
                FunBln_Convert_FloatTo4Bytes(txtCoef_b_Def.Text, mBytesInt)
                ' The high half joins byte 3 (upper) and byte 2 (lower) into one 16-bit value;
                ' with bytes 0 to 3 equal to &H78, &H56, &H34, &H12, the high half is &H12 * 256 +
                ' &H34 = 4660 (&H1234).
                intValorHigh = mBytesInt(3) * 256 + mBytesInt(2)
                ' A negative result is moved into the 0 to 65535 range by adding 65536, since
                ' 65536 - (x * -1) equals 65536 + x; for example -1 would become 65535.
                If intValorHigh < 0 Then
                    intValorHigh = 65536 - (intValorHigh * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COB1H", intValorHigh)

                ' The low half joins byte 1 (upper) and byte 0 (lower); with the same example
                ' bytes it is &H56 * 256 + &H78 = 22136 (&H5678).
                intValorLow = mBytesInt(1) * 256 + mBytesInt(0)
                If intValorLow < 0 Then
                    intValorLow = 65536 - (intValorLow * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COB1L", intValorLow)


                'Coeficiente a
                FunBln_Convert_FloatTo4Bytes(txtCoef_a_Def.Text, mBytesInt)
                ' Coefficient a goes through the same two-half split and lands in COA1H and COA1L.
                intValorHigh = mBytesInt(3) * 256 + mBytesInt(2)
                If intValorHigh < 0 Then
                    intValorHigh = 65536 - (intValorHigh * -1)
                End If
                If intValorHigh < 0 Then
                    intValorHigh = 65536 - (intValorHigh * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COA1H", intValorHigh)

                intValorLow = mBytesInt(1) * 256 + mBytesInt(0)
                If intValorLow < 0 Then
                    intValorLow = 65536 - (intValorLow * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COA1L", intValorLow)


            ElseIf TipoEQ_Def = 1 Then 'Quadratico


                'Coeficiente c
                FunBln_Convert_FloatTo4Bytes(txtCoef_c_Def.Text, mBytesInt)
                ' Quadratic branch: c, b and a are written, highest coefficient first; d and e
                ' keep their cleared zero.
                intValorHigh = mBytesInt(3) * 256 + mBytesInt(2)
                If intValorHigh < 0 Then
                    intValorHigh = 65536 - (intValorHigh * -1)
                End If
                If intValorHigh < 0 Then
                    intValorHigh = 65536 - (intValorHigh * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COC1H", intValorHigh)

                intValorLow = mBytesInt(1) * 256 + mBytesInt(0)
                If intValorLow < 0 Then
                    intValorLow = 65536 - (intValorLow * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COC1L", intValorLow)


                'Coeficiente b
                FunBln_Convert_FloatTo4Bytes(txtCoef_b_Def.Text, mBytesInt)
                ' b is stored under the same keys as in the linear branch, so the stored layout of
                ' b and a does not depend on the equation type.
                intValorHigh = mBytesInt(3) * 256 + mBytesInt(2)
                If intValorHigh < 0 Then
                    intValorHigh = 65536 - (intValorHigh * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COB1H", intValorHigh)

                intValorLow = mBytesInt(1) * 256 + mBytesInt(0)
                If intValorLow < 0 Then
                    intValorLow = 65536 - (intValorLow * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COB1L", intValorLow)


                'Coeficiente a
                FunBln_Convert_FloatTo4Bytes(txtCoef_a_Def.Text, mBytesInt)
                ' a is written last here, as in every branch of both routines.
                intValorHigh = mBytesInt(3) * 256 + mBytesInt(2)
                If intValorHigh < 0 Then
                    intValorHigh = 65536 - (intValorHigh * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COA1H", intValorHigh)

                intValorLow = mBytesInt(1) * 256 + mBytesInt(0)
                If intValorLow < 0 Then
                    intValorLow = 65536 - (intValorLow * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COA1L", intValorLow)


            ElseIf TipoEQ_Def = 2 Then 'Cubico


                'Coeficiente d
                FunBln_Convert_FloatTo4Bytes(txtCoef_d_Def.Text, mBytesInt)
                ' Cubic branch: d, c, b and a are written; only e keeps its cleared zero.
                intValorHigh = mBytesInt(3) * 256 + mBytesInt(2)
                If intValorHigh < 0 Then
                    intValorHigh = 65536 - (intValorHigh * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COD1H", intValorHigh)

                intValorLow = mBytesInt(1) * 256 + mBytesInt(0)
                If intValorLow < 0 Then
                    intValorLow = 65536 - (intValorLow * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COD1L", intValorLow)


                'Coeficiente c
                FunBln_Convert_FloatTo4Bytes(txtCoef_c_Def.Text, mBytesInt)
                ' c uses the same conversion and high/low split as the other coefficients, into
                ' COC1H and COC1L.
                intValorHigh = mBytesInt(3) * 256 + mBytesInt(2)
                If intValorHigh < 0 Then
                    intValorHigh = 65536 - (intValorHigh * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COC1H", intValorHigh)

                intValorLow = mBytesInt(1) * 256 + mBytesInt(0)
                If intValorLow < 0 Then
                    intValorLow = 65536 - (intValorLow * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COC1L", intValorLow)


                'Coeficiente b
                FunBln_Convert_FloatTo4Bytes(txtCoef_b_Def.Text, mBytesInt)
                intValorHigh = mBytesInt(3) * 256 + mBytesInt(2)
                If intValorHigh < 0 Then
                    intValorHigh = 65536 - (intValorHigh * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COB1H", intValorHigh)

                intValorLow = mBytesInt(1) * 256 + mBytesInt(0)
                If intValorLow < 0 Then
                    intValorLow = 65536 - (intValorLow * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COB1L", intValorLow)


                'Coeficiente a
                FunBln_Convert_FloatTo4Bytes(txtCoef_a_Def.Text, mBytesInt)
                intValorHigh = mBytesInt(3) * 256 + mBytesInt(2)
                If intValorHigh < 0 Then
                    intValorHigh = 65536 - (intValorHigh * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COA1H", intValorHigh)

                intValorLow = mBytesInt(1) * 256 + mBytesInt(0)
                If intValorLow < 0 Then
                    intValorLow = 65536 - (intValorLow * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COA1L", intValorLow)

            ElseIf TipoEQ_Def = 3 Then 'n-esimo

                'Coeficiente e
                FunBln_Convert_FloatTo4Bytes(txtCoef_e_Def.Text, mBytesInt)
                ' Type 3 branch: all five coefficients, e down to a, are written, so every key
                ' cleared at the start is overwritten from its text box.
                intValorHigh = mBytesInt(3) * 256 + mBytesInt(2)
                If intValorHigh < 0 Then
                    intValorHigh = 65536 - (intValorHigh * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COE1H", intValorHigh)


                intValorLow = mBytesInt(1) * 256 + mBytesInt(0)
                If intValorLow < 0 Then
                    intValorLow = 65536 - (intValorLow * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COE1L", intValorLow)

                'Coeficiente d
                FunBln_Convert_FloatTo4Bytes(txtCoef_d_Def.Text, mBytesInt)
                ' d is saved to COD1H and COD1L exactly as in the cubic branch.
                intValorHigh = mBytesInt(3) * 256 + mBytesInt(2)
                If intValorHigh < 0 Then
                    intValorHigh = 65536 - (intValorHigh * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COD1H", intValorHigh)

                intValorLow = mBytesInt(1) * 256 + mBytesInt(0)
                If intValorLow < 0 Then
                    intValorLow = 65536 - (intValorLow * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COD1L", intValorLow)


                'Coeficiente c
                FunBln_Convert_FloatTo4Bytes(txtCoef_c_Def.Text, mBytesInt)
                intValorHigh = mBytesInt(3) * 256 + mBytesInt(2)
                If intValorHigh < 0 Then
                    intValorHigh = 65536 - (intValorHigh * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COC1H", intValorHigh)

                intValorLow = mBytesInt(1) * 256 + mBytesInt(0)
                If intValorLow < 0 Then
                    intValorLow = 65536 - (intValorLow * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COC1L", intValorLow)


                'Coeficiente b
                FunBln_Convert_FloatTo4Bytes(txtCoef_b_Def.Text, mBytesInt)
                intValorHigh = mBytesInt(3) * 256 + mBytesInt(2)
                If intValorHigh < 0 Then
                    intValorHigh = 65536 - (intValorHigh * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COB1H", intValorHigh)

                intValorLow = mBytesInt(1) * 256 + mBytesInt(0)
                If intValorLow < 0 Then
                    intValorLow = 65536 - (intValorLow * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COB1L", intValorLow)


                'Coeficiente a
                FunBln_Convert_FloatTo4Bytes(txtCoef_a_Def.Text, mBytesInt)
                ' Final coefficient for channel 1; after this the routine ends without reading the
                ' grid again or checking what FunBln_Convert_FloatTo4Bytes returned.
                intValorHigh = mBytesInt(3) * 256 + mBytesInt(2)
                If intValorHigh < 0 Then
                    intValorHigh = 65536 - (intValorHigh * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COA1H", intValorHigh)

                intValorLow = mBytesInt(1) * 256 + mBytesInt(0)
                If intValorLow < 0 Then
                    intValorLow = 65536 - (intValorLow * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COA1L", intValorLow)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Channel 2 counterpart of Sub_SalvaCoeficientesDEFA: same steps, same skip rule and same byte
    ''' split, but with keys ending in 2 (COA2H to COE2L and TEQ2), the _DEF_RF2 controls and grid
    ''' dgViewLinDefasagem_RF2; no channel 1 key is touched.
    ''' </summary>
    Public Sub Sub_SalvaCoeficientesDEFA_RF2()

        ' Limpa Coeificientes 
        MDBFunInt_UpdateConfigWMT305("COA2H", 0.0)
        ' As in channel 1, clearing all ten channel 2 keys keeps coefficients of an earlier,
        ' higher-order equation from surviving when a lower order is saved.
        MDBFunInt_UpdateConfigWMT305("COA2L", 0.0)
        MDBFunInt_UpdateConfigWMT305("COB2H", 0.0)
        MDBFunInt_UpdateConfigWMT305("COB2L", 0.0)
        MDBFunInt_UpdateConfigWMT305("COC2H", 0.0)
        MDBFunInt_UpdateConfigWMT305("COC2L", 0.0)
        MDBFunInt_UpdateConfigWMT305("COD2H", 0.0)
        MDBFunInt_UpdateConfigWMT305("COD2L", 0.0)
        MDBFunInt_UpdateConfigWMT305("COE2H", 0.0)
        MDBFunInt_UpdateConfigWMT305("COE2L", 0.0)

        Dim TipoEQ_Def As Single = 0

        ' An unmatched index (-1 or above 3) leaves type 0, so channel 2 is then treated as
        ' linear.
        If cmbTipoEqLinear_DEF_RF2.SelectedIndex = 0 Then
            TipoEQ_Def = 0.0
        ElseIf cmbTipoEqLinear_DEF_RF2.SelectedIndex = 1 Then
            TipoEQ_Def = 1.0
        ElseIf cmbTipoEqLinear_DEF_RF2.SelectedIndex = 2 Then
            TipoEQ_Def = 2.0
        ElseIf cmbTipoEqLinear_DEF_RF2.SelectedIndex = 3 Then
            TipoEQ_Def = 3.0
        End If

        ' TEQ2 is saved whether or not the coefficient writes below take place.
        MDBFunInt_UpdateConfigWMT305("TEQ2", TipoEQ_Def)


        Dim intValFreqFinal_DEF = -1

        ' Same scan on the channel 2 grid; a first all-zero row at index 2 gives 1, the smallest
        ' value that lets the coefficients be written.
        For indLin As Integer = 0 To dgViewLinDefasagem_RF2.Rows.Count - 1
            If dgViewLinDefasagem_RF2.Rows(indLin).Cells(1).Value = 0 And dgViewLinDefasagem_RF2.Rows(indLin).Cells(2).Value = 0 Then
                intValFreqFinal_DEF = indLin - 1
                Exit For
            End If
        Next

        ' -1 or 0 means fewer than two rows precede the first all-zero row (or none exists), so
        ' all channel 2 coefficients remain zero.
        If intValFreqFinal_DEF = -1 Or intValFreqFinal_DEF = 0 Then

        Else
            ' Canal 2
            Dim mBytesInt() As Byte
            Dim intValorHigh As Int32 = 0
            Dim intValorLow As Int32 = 0

            ' Linear branch for channel 2: b goes to COB2H and COB2L, a to COA2H and COA2L.
            If TipoEQ_Def = 0 Then 'Linear

                'Coeficiente b
                FunBln_Convert_FloatTo4Bytes(txtCoef_b_Def_RF2.Text, mBytesInt)
                ' With bytes 3 and 2 both &HFF, the high half is 255 * 256 + 255 = 65535, the top
                ' of the 16-bit range stored per key.
                intValorHigh = mBytesInt(3) * 256 + mBytesInt(2)
                If intValorHigh < 0 Then
                    intValorHigh = 65536 - (intValorHigh * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COB2H", intValorHigh)

                ' Bytes 1 and 0 form the low half the same way; with both zero it is 0.
                intValorLow = mBytesInt(1) * 256 + mBytesInt(0)
                If intValorLow < 0 Then
                    intValorLow = 65536 - (intValorLow * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COB2L", intValorLow)


                'Coeficiente a
                FunBln_Convert_FloatTo4Bytes(txtCoef_a_Def_RF2.Text, mBytesInt)
                intValorHigh = mBytesInt(3) * 256 + mBytesInt(2)
                If intValorHigh < 0 Then
                    intValorHigh = 65536 - (intValorHigh * -1)
                End If
                If intValorHigh < 0 Then
                    intValorHigh = 65536 - (intValorHigh * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COA2H", intValorHigh)

                intValorLow = mBytesInt(1) * 256 + mBytesInt(0)
                If intValorLow < 0 Then
                    intValorLow = 65536 - (intValorLow * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COA2L", intValorLow)


            ElseIf TipoEQ_Def = 1 Then 'Quadratico


                'Coeficiente c
                FunBln_Convert_FloatTo4Bytes(txtCoef_c_Def_RF2.Text, mBytesInt)
                ' Quadratic branch for channel 2: c, b and a are written; d and e stay zero.
                intValorHigh = mBytesInt(3) * 256 + mBytesInt(2)
                If intValorHigh < 0 Then
                    intValorHigh = 65536 - (intValorHigh * -1)
                End If
                If intValorHigh < 0 Then
                    intValorHigh = 65536 - (intValorHigh * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COC2H", intValorHigh)

                intValorLow = mBytesInt(1) * 256 + mBytesInt(0)
                If intValorLow < 0 Then
                    intValorLow = 65536 - (intValorLow * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COC2L", intValorLow)


                'Coeficiente b
                FunBln_Convert_FloatTo4Bytes(txtCoef_b_Def_RF2.Text, mBytesInt)
                ' b again goes to COB2H and COB2L, as in the linear branch.
                intValorHigh = mBytesInt(3) * 256 + mBytesInt(2)
                If intValorHigh < 0 Then
                    intValorHigh = 65536 - (intValorHigh * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COB2H", intValorHigh)

                intValorLow = mBytesInt(1) * 256 + mBytesInt(0)
                If intValorLow < 0 Then
                    intValorLow = 65536 - (intValorLow * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COB2L", intValorLow)


                'Coeficiente a
                FunBln_Convert_FloatTo4Bytes(txtCoef_a_Def_RF2.Text, mBytesInt)
                intValorHigh = mBytesInt(3) * 256 + mBytesInt(2)
                If intValorHigh < 0 Then
                    intValorHigh = 65536 - (intValorHigh * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COA2H", intValorHigh)

                intValorLow = mBytesInt(1) * 256 + mBytesInt(0)
                If intValorLow < 0 Then
                    intValorLow = 65536 - (intValorLow * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COA2L", intValorLow)


            ElseIf TipoEQ_Def = 2 Then 'Cubico


                'Coeficiente d
                FunBln_Convert_FloatTo4Bytes(txtCoef_d_Def_RF2.Text, mBytesInt)
                ' Cubic branch for channel 2: d, c, b and a are written; e stays zero.
                intValorHigh = mBytesInt(3) * 256 + mBytesInt(2)
                If intValorHigh < 0 Then
                    intValorHigh = 65536 - (intValorHigh * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COD2H", intValorHigh)

                intValorLow = mBytesInt(1) * 256 + mBytesInt(0)
                If intValorLow < 0 Then
                    intValorLow = 65536 - (intValorLow * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COD2L", intValorLow)


                'Coeficiente c
                FunBln_Convert_FloatTo4Bytes(txtCoef_c_Def_RF2.Text, mBytesInt)
                ' c for channel 2 is split into COC2H and COC2L.
                intValorHigh = mBytesInt(3) * 256 + mBytesInt(2)
                If intValorHigh < 0 Then
                    intValorHigh = 65536 - (intValorHigh * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COC2H", intValorHigh)

                intValorLow = mBytesInt(1) * 256 + mBytesInt(0)
                If intValorLow < 0 Then
                    intValorLow = 65536 - (intValorLow * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COC2L", intValorLow)


                'Coeficiente b
                FunBln_Convert_FloatTo4Bytes(txtCoef_b_Def_RF2.Text, mBytesInt)
                intValorHigh = mBytesInt(3) * 256 + mBytesInt(2)
                If intValorHigh < 0 Then
                    intValorHigh = 65536 - (intValorHigh * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COB2H", intValorHigh)

                intValorLow = mBytesInt(1) * 256 + mBytesInt(0)
                If intValorLow < 0 Then
                    intValorLow = 65536 - (intValorLow * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COB2L", intValorLow)


                'Coeficiente a
                FunBln_Convert_FloatTo4Bytes(txtCoef_a_Def_RF2.Text, mBytesInt)
                intValorHigh = mBytesInt(3) * 256 + mBytesInt(2)
                If intValorHigh < 0 Then
                    intValorHigh = 65536 - (intValorHigh * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COA2H", intValorHigh)

                intValorLow = mBytesInt(1) * 256 + mBytesInt(0)
                If intValorLow < 0 Then
                    intValorLow = 65536 - (intValorLow * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COA2L", intValorLow)

            ElseIf TipoEQ_Def = 3 Then 'n-esimo

                'Coeficiente e
                FunBln_Convert_FloatTo4Bytes(txtCoef_e_Def_RF2.Text, mBytesInt)
                ' Type 3 branch for channel 2: all five coefficients e down to a overwrite the
                ' cleared keys.
                intValorHigh = mBytesInt(3) * 256 + mBytesInt(2)
                If intValorHigh < 0 Then
                    intValorHigh = 65536 - (intValorHigh * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COE2H", intValorHigh)


                intValorLow = mBytesInt(1) * 256 + mBytesInt(0)
                If intValorLow < 0 Then
                    intValorLow = 65536 - (intValorLow * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COE2L", intValorLow)

                'Coeficiente d
                FunBln_Convert_FloatTo4Bytes(txtCoef_d_Def_RF2.Text, mBytesInt)
                ' d is written to the same keys the cubic branch uses.
                intValorHigh = mBytesInt(3) * 256 + mBytesInt(2)
                If intValorHigh < 0 Then
                    intValorHigh = 65536 - (intValorHigh * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COD2H", intValorHigh)

                intValorLow = mBytesInt(1) * 256 + mBytesInt(0)
                If intValorLow < 0 Then
                    intValorLow = 65536 - (intValorLow * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COD2L", intValorLow)


                'Coeficiente c
                FunBln_Convert_FloatTo4Bytes(txtCoef_c_Def_RF2.Text, mBytesInt)
                intValorHigh = mBytesInt(3) * 256 + mBytesInt(2)
                If intValorHigh < 0 Then
                    intValorHigh = 65536 - (intValorHigh * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COC2H", intValorHigh)

                intValorLow = mBytesInt(1) * 256 + mBytesInt(0)
                If intValorLow < 0 Then
                    intValorLow = 65536 - (intValorLow * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COC2L", intValorLow)


                'Coeficiente b
                FunBln_Convert_FloatTo4Bytes(txtCoef_b_Def_RF2.Text, mBytesInt)
                intValorHigh = mBytesInt(3) * 256 + mBytesInt(2)
                If intValorHigh < 0 Then
                    intValorHigh = 65536 - (intValorHigh * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COB2H", intValorHigh)

                intValorLow = mBytesInt(1) * 256 + mBytesInt(0)
                If intValorLow < 0 Then
                    intValorLow = 65536 - (intValorLow * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COB2L", intValorLow)


                'Coeficiente a
                FunBln_Convert_FloatTo4Bytes(txtCoef_a_Def_RF2.Text, mBytesInt)
                ' a closes this branch, as in every other branch of both routines.
                intValorHigh = mBytesInt(3) * 256 + mBytesInt(2)
                If intValorHigh < 0 Then
                    intValorHigh = 65536 - (intValorHigh * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COA2H", intValorHigh)

                intValorLow = mBytesInt(1) * 256 + mBytesInt(0)
                If intValorLow < 0 Then
                    intValorLow = 65536 - (intValorLow * -1)
                End If
                MDBFunInt_UpdateConfigWMT305("COA2L", intValorLow)

            End If

        End If

    End Sub

#End Region

End Class
