' Fills this form's coefficient fields from the equipment's configuration table in Trab.mdb, with
' one routine for each group: ATEN_RF2, DEF and DEF_RF2. Each routine first gets the equipment
' name and reads a TEQ row to learn the equation type, which also sets the group's combo box. It
' then reads as many high/low word pairs as that type needs, packs each pair into four bytes and
' turns them into a Single through FunBln_Convert_4BytesToFloat. That Single goes into a text box.
' Only after the boxes are filled does the routine call its regression routine; an exception at
' any step skips that call and shows one generic error message. DEF reads the mnemonics ending in
' 1, and both RF2 groups read those ending in 2.
Imports VB = Microsoft.VisualBasic

Partial Public Class frmWMT305_Config
    Inherits System.Windows.Forms.Form

#Region "Subrotinas e Funcoes"


    ''' <summary>
    ''' Refreshes the ATEN_RF2 controls in a fixed order. It reads the equation type from TEQ2,
    ''' mirrors it in cmbTipoEqLinear_ATEN_RF2, then loads the coefficients from the highest degree
    ''' that type uses down to A, and finally runs RegressaoAtenuacao_RF2. The text boxes are
    ''' written one by one, so a failure partway through leaves the earlier boxes already updated.
    ''' </summary>
    Public Sub Sub_AtualizaCoeficientes_ATEN_RF2()
        Try
            'Busca ID do Equipamento
            Dim lngIDEq As Integer
            Dim strNomeEqui As String = ""
            ' Both arguments come back by reference. Only the name is used here: it is spliced
            ' into the table name, so a table called "<name>_Config" must exist for the queries
            ' below to find anything. The square brackets keep the name valid even if it contains
            ' spaces.
            Call Sub_GetIDandNomeEqui(lngIDEq, strNomeEqui)

            Dim strQuery As String
            strQuery = ""

            Dim sngTipoEqa As Single
            sngTipoEqa = 0

            'TIPO DA EQUACAO DA REGRESSAO
            strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'TEQ2' ;"
            ' gstrAppPathDB is joined directly to the file name, so it must already end with a
            ' path separator. The result is a Single, and the check below treats -1 as "no usable
            ' value".
            sngTipoEqa = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")

            ' The stored type maps one-to-one onto the combo index, so the combo's items must stay
            ' ordered by type 0 to 3. A stored value outside -1..3 leaves the combo on whatever
            ' index it already had.
            If (sngTipoEqa <> -1) Then
                If sngTipoEqa = 0 Then
                    cmbTipoEqLinear_ATEN_RF2.SelectedIndex = 0
                ElseIf sngTipoEqa = 1 Then
                    cmbTipoEqLinear_ATEN_RF2.SelectedIndex = 1
                ElseIf sngTipoEqa = 2 Then
                    cmbTipoEqLinear_ATEN_RF2.SelectedIndex = 2
                ElseIf sngTipoEqa = 3 Then
                    cmbTipoEqLinear_ATEN_RF2.SelectedIndex = 3
                End If
            Else
                ' When TEQ2 gives -1, the combo falls back to index 0, but none of the coefficient
                ' branches below match -1. In that case the text boxes keep their previous
                ' contents.
                cmbTipoEqLinear_ATEN_RF2.SelectedIndex = 0 'default
            End If

            '------------------------------------------------------------------

            'Leitura dos Coeficientes do Polinomio:
            '"X" é o MSB e "Y" é o LSB.
            'f(x)=A+B(x)+C(x2)+D(x3)+E(x4)+F(x5)
            'f(y)=m8(y8)+...+m1y+m0
            Dim sngAuxA As Single = 0
            ' Scratch buffer for one coefficient. It is re-created as four elements (indexes 0 to
            ' 3) before each use.
            Dim bytCoefAuxH() As Byte
            ' High word of the current coefficient, read from the "...H" row. It is held as a
            ' Single, which stores whole numbers exactly up to 16,777,216, so any 16-bit word
            ' arrives unchanged.
            Dim sngAuxH As Single = 0
            ' Low word of the current coefficient, read from the matching "...L" row.
            Dim sngAuxL As Single = 0
            ' Receives the decoded coefficient by reference from FunBln_Convert_4BytesToFloat. It
            ' is reused for every coefficient in the routine.
            Dim sngAuxCoefa As Single = 0


            ' Each equation type loads one more coefficient than the type before it. Type 0 loads
            ' B and A, type 1 adds C, type 2 adds D and type 3 adds E, so type n fills n+2 boxes.
            ' Boxes for degrees above the chosen type are not touched, so after switching from
            ' type 3 to type 0 the C, D and E boxes still show their old text.
            If sngTipoEqa = 0 Then
                'Coef X1
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COB2H' ;"
                ' Each coefficient is stored in two rows, a high word (suffix H) and a low word
                ' (suffix L). Both rows must be read before the bytes can be built.
                sngAuxH = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COB2L' ;"
                ' The low word is read second, but it supplies the first two bytes of the buffer.
                sngAuxL = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                ' ReDim gives a fresh zeroed array, so no byte from the previous coefficient can
                ' leak into this one.
                ReDim bytCoefAuxH(3)
                ' Byte 0 is the low byte of the low word. For example, L = 4660 gives 4660 Mod 256
                ' = 52. The value is rounded because the assignment to Byte needs a whole number.
                bytCoefAuxH(0) = Math.Round(sngAuxL Mod 256)
                ' Byte 1 is the high byte of the low word. With L = 4660, integer division gives
                ' 4660 \ 256 = 18. Any L above 65535 makes this exceed 255, which throws an
                ' overflow and lands in the Catch.
                bytCoefAuxH(1) = Math.Round(sngAuxL \ 256)
                ' Bytes 2 and 3 come from the high word in the same low-then-high order. The
                ' buffer therefore runs from the least significant byte of L to the most
                ' significant byte of H.
                bytCoefAuxH(2) = Math.Round(sngAuxH Mod 256)
                ' If a lookup returned -1, as the TEQ check anticipates, the Mod step above gives
                ' -1. Since -1 cannot be stored in a Byte, the assignment throws and the whole
                ' refresh stops at the Catch.
                bytCoefAuxH(3) = Math.Round(sngAuxH \ 256)
                ' The decoded value comes back through the second, by-reference argument. Any
                ' return value is discarded by Call.
                Call FunBln_Convert_4BytesToFloat(bytCoefAuxH, sngAuxCoefa)
                ' Assigning the Single to Text converts it with the current culture, so the
                ' decimal separator follows the machine's regional settings.
                txtCoef_b_Aten_RF2.Text = sngAuxCoefa

                'Coef X0
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COA2H' ;"
                ' Coefficient A, the constant term, uses the COA2 pair and is always loaded last,
                ' whatever the type.
                sngAuxH = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COA2L' ;"
                sngAuxL = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                ReDim bytCoefAuxH(3)
                bytCoefAuxH(0) = Math.Round(sngAuxL Mod 256)
                bytCoefAuxH(1) = Math.Round(sngAuxL \ 256)
                bytCoefAuxH(2) = Math.Round(sngAuxH Mod 256)
                bytCoefAuxH(3) = Math.Round(sngAuxH \ 256)
                ' Same packing as for B: the COA2L word fills bytes 0 and 1, and the COA2H word
                ' fills bytes 2 and 3.
                Call FunBln_Convert_4BytesToFloat(bytCoefAuxH, sngAuxCoefa)
                txtCoef_a_Aten_RF2.Text = sngAuxCoefa

            ElseIf sngTipoEqa = 1 Then
                'Coef X2
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COC2H' ;"
                ' Type 1 starts with the squared term from the COC2 pair, then repeats the B and A
                ' reads of type 0.
                sngAuxH = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COC2L' ;"
                sngAuxL = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                ReDim bytCoefAuxH(3)
                bytCoefAuxH(0) = Math.Round(sngAuxL Mod 256)
                bytCoefAuxH(1) = Math.Round(sngAuxL \ 256)
                bytCoefAuxH(2) = Math.Round(sngAuxH Mod 256)
                bytCoefAuxH(3) = Math.Round(sngAuxH \ 256)
                Call FunBln_Convert_4BytesToFloat(bytCoefAuxH, sngAuxCoefa)
                ' For type 1 only the C, B and A boxes are refreshed. Any D or E text left from a
                ' previous type stays as it was.
                txtCoef_c_Aten_RF2.Text = sngAuxCoefa

                'Coef X1
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COB2H' ;"
                sngAuxH = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COB2L' ;"
                sngAuxL = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                ReDim bytCoefAuxH(3)
                bytCoefAuxH(0) = Math.Round(sngAuxL Mod 256)
                bytCoefAuxH(1) = Math.Round(sngAuxL \ 256)
                bytCoefAuxH(2) = Math.Round(sngAuxH Mod 256)
                bytCoefAuxH(3) = Math.Round(sngAuxH \ 256)
                Call FunBln_Convert_4BytesToFloat(bytCoefAuxH, sngAuxCoefa)
                txtCoef_b_Aten_RF2.Text = sngAuxCoefa

                'Coef X0
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COA2H' ;"
                sngAuxH = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COA2L' ;"
                sngAuxL = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                ReDim bytCoefAuxH(3)
                bytCoefAuxH(0) = Math.Round(sngAuxL Mod 256)
                bytCoefAuxH(1) = Math.Round(sngAuxL \ 256)
                bytCoefAuxH(2) = Math.Round(sngAuxH Mod 256)
                bytCoefAuxH(3) = Math.Round(sngAuxH \ 256)
                Call FunBln_Convert_4BytesToFloat(bytCoefAuxH, sngAuxCoefa)
                txtCoef_a_Aten_RF2.Text = sngAuxCoefa

            ElseIf sngTipoEqa = 2 Then
                'Coef X3
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COD2H' ;"
                ' Type 2 adds the cubic term from the COD2 pair ahead of C, B and A.
                sngAuxH = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COD2L' ;"
                sngAuxL = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                ReDim bytCoefAuxH(3)
                bytCoefAuxH(0) = Math.Round(sngAuxL Mod 256)
                bytCoefAuxH(1) = Math.Round(sngAuxL \ 256)
                bytCoefAuxH(2) = Math.Round(sngAuxH Mod 256)
                bytCoefAuxH(3) = Math.Round(sngAuxH \ 256)
                Call FunBln_Convert_4BytesToFloat(bytCoefAuxH, sngAuxCoefa)
                ' The D box is written only by types 2 and 3.
                txtCoef_d_Aten_RF2.Text = sngAuxCoefa

                'Coef X2
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COC2H' ;"
                sngAuxH = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COC2L' ;"
                sngAuxL = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                ReDim bytCoefAuxH(3)
                bytCoefAuxH(0) = Math.Round(sngAuxL Mod 256)
                bytCoefAuxH(1) = Math.Round(sngAuxL \ 256)
                bytCoefAuxH(2) = Math.Round(sngAuxH Mod 256)
                bytCoefAuxH(3) = Math.Round(sngAuxH \ 256)
                Call FunBln_Convert_4BytesToFloat(bytCoefAuxH, sngAuxCoefa)
                txtCoef_c_Aten_RF2.Text = sngAuxCoefa

                'Coef X1
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COB2H' ;"
                sngAuxH = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COB2L' ;"
                sngAuxL = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                ReDim bytCoefAuxH(3)
                bytCoefAuxH(0) = Math.Round(sngAuxL Mod 256)
                bytCoefAuxH(1) = Math.Round(sngAuxL \ 256)
                bytCoefAuxH(2) = Math.Round(sngAuxH Mod 256)
                bytCoefAuxH(3) = Math.Round(sngAuxH \ 256)
                Call FunBln_Convert_4BytesToFloat(bytCoefAuxH, sngAuxCoefa)
                txtCoef_b_Aten_RF2.Text = sngAuxCoefa

                'Coef X0
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COA2H' ;"
                sngAuxH = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COA2L' ;"
                sngAuxL = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                ReDim bytCoefAuxH(3)
                bytCoefAuxH(0) = Math.Round(sngAuxL Mod 256)
                bytCoefAuxH(1) = Math.Round(sngAuxL \ 256)
                bytCoefAuxH(2) = Math.Round(sngAuxH Mod 256)
                bytCoefAuxH(3) = Math.Round(sngAuxH \ 256)
                Call FunBln_Convert_4BytesToFloat(bytCoefAuxH, sngAuxCoefa)
                txtCoef_a_Aten_RF2.Text = sngAuxCoefa

            ElseIf sngTipoEqa = 3 Then
                'Coef X4
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COE2H' ;"
                ' Type 3 is the largest case here and reads five pairs, from COE2 down to COA2.
                ' That is ten database lookups in total.
                sngAuxH = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COE2L' ;"
                sngAuxL = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                ReDim bytCoefAuxH(3)
                bytCoefAuxH(0) = Math.Round(sngAuxL Mod 256)
                bytCoefAuxH(1) = Math.Round(sngAuxL \ 256)
                bytCoefAuxH(2) = Math.Round(sngAuxH Mod 256)
                bytCoefAuxH(3) = Math.Round(sngAuxH \ 256)
                Call FunBln_Convert_4BytesToFloat(bytCoefAuxH, sngAuxCoefa)
                ' The E box is written only when the stored type is 3.
                txtCoef_e_Aten_RF2.Text = sngAuxCoefa

                'Coef X3
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COD2H' ;"
                sngAuxH = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COD2L' ;"
                sngAuxL = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                ReDim bytCoefAuxH(3)
                bytCoefAuxH(0) = Math.Round(sngAuxL Mod 256)
                bytCoefAuxH(1) = Math.Round(sngAuxL \ 256)
                bytCoefAuxH(2) = Math.Round(sngAuxH Mod 256)
                bytCoefAuxH(3) = Math.Round(sngAuxH \ 256)
                Call FunBln_Convert_4BytesToFloat(bytCoefAuxH, sngAuxCoefa)
                txtCoef_d_Aten_RF2.Text = sngAuxCoefa

                'Coef X2
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COC2H' ;"
                sngAuxH = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COC2L' ;"
                sngAuxL = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                ReDim bytCoefAuxH(3)
                bytCoefAuxH(0) = Math.Round(sngAuxL Mod 256)
                bytCoefAuxH(1) = Math.Round(sngAuxL \ 256)
                bytCoefAuxH(2) = Math.Round(sngAuxH Mod 256)
                bytCoefAuxH(3) = Math.Round(sngAuxH \ 256)
                Call FunBln_Convert_4BytesToFloat(bytCoefAuxH, sngAuxCoefa)
                txtCoef_c_Aten_RF2.Text = sngAuxCoefa

                'Coef X1
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COB2H' ;"
                sngAuxH = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COB2L' ;"
                sngAuxL = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                ReDim bytCoefAuxH(3)
                bytCoefAuxH(0) = Math.Round(sngAuxL Mod 256)
                bytCoefAuxH(1) = Math.Round(sngAuxL \ 256)
                bytCoefAuxH(2) = Math.Round(sngAuxH Mod 256)
                bytCoefAuxH(3) = Math.Round(sngAuxH \ 256)
                Call FunBln_Convert_4BytesToFloat(bytCoefAuxH, sngAuxCoefa)
                txtCoef_b_Aten_RF2.Text = sngAuxCoefa

                'Coef X0
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COA2H' ;"
                sngAuxH = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COA2L' ;"
                sngAuxL = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                ReDim bytCoefAuxH(3)
                bytCoefAuxH(0) = Math.Round(sngAuxL Mod 256)
                bytCoefAuxH(1) = Math.Round(sngAuxL \ 256)
                bytCoefAuxH(2) = Math.Round(sngAuxH Mod 256)
                bytCoefAuxH(3) = Math.Round(sngAuxH \ 256)
                Call FunBln_Convert_4BytesToFloat(bytCoefAuxH, sngAuxCoefa)
                ' A is always the last box written, so if A shows a fresh value, every coefficient
                ' of the chosen type has been decoded.
                txtCoef_a_Aten_RF2.Text = sngAuxCoefa
            End If

            '---------------------------------------------------------------------------------------------
            'Regressao da Atenuacao
            '---------------------------------------------------------------------------------------------

            Call RegressaoAtenuacao_RF2()

        Catch ex As Exception
            ' This handler catches exceptions from the lookups, from byte overflow during packing,
            ' from the conversion and from RegressaoAtenuacao_RF2. The exception details are not
            ' shown, and boxes written before the failure keep their new values.
            MsgBox("Erro nos Coeficientes do Polinômio.", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Same sequence as the ATEN_RF2 routine, applied to the DEF group. It reads TEQ1 and the
    ''' mnemonics ending in 1, fills the *_Def boxes and cmbTipoEqLinear_DEF, and finishes with
    ''' RegressaoDefasagem.
    ''' </summary>
    Public Sub Sub_AtualizaCoeficientes_DEF()
        Try
            'Busca ID do Equipamento
            Dim lngIDEq As Integer
            Dim strNomeEqui As String = ""
            ' Only the equipment name from this call is used, to build the "<name>_Config" table
            ' name for every query below.
            Call Sub_GetIDandNomeEqui(lngIDEq, strNomeEqui)

            Dim strQuery As String
            strQuery = ""

            Dim sngTipoEqa As Single
            sngTipoEqa = 0

            'TIPO DA EQUACAO DA REGRESSAO
            strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'TEQ1' ;"
            ' This lookup reads TEQ1 instead of TEQ2, and that choice decides which set of
            ' coefficient rows is read.
            sngTipoEqa = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")

            ' A value of -1 selects combo index 0 while skipping every coefficient branch. A type
            ' outside 0..3 skips both steps.
            If (sngTipoEqa <> -1) Then
                If sngTipoEqa = 0 Then
                    cmbTipoEqLinear_DEF.SelectedIndex = 0
                ElseIf sngTipoEqa = 1 Then
                    cmbTipoEqLinear_DEF.SelectedIndex = 1
                ElseIf sngTipoEqa = 2 Then
                    cmbTipoEqLinear_DEF.SelectedIndex = 2
                ElseIf sngTipoEqa = 3 Then
                    cmbTipoEqLinear_DEF.SelectedIndex = 3
                End If
            Else
                ' This default only affects the combo, since the coefficient branches test the raw
                ' stored value rather than the combo index.
                cmbTipoEqLinear_DEF.SelectedIndex = 0 'default
            End If

            '------------------------------------------------------------------

            'Leitura dos Coeficientes do Polinomio:
            '"X" é o MSB e "Y" é o LSB.
            'f(x)=A+B(x)+C(x2)+D(x3)+E(x4)+F(x5)
            'f(y)=m8(y8)+...+m1y+m0
            Dim sngAuxA As Single = 0
            ' A new four-byte array is allocated for each coefficient through ReDim, exactly as in
            ' the ATEN_RF2 routine.
            Dim bytCoefAuxH() As Byte
            Dim sngAuxH As Single = 0
            Dim sngAuxL As Single = 0
            Dim sngAuxCoefa As Single = 0

            ' The branches follow the same ladder as the RF2 group. Type 0 fills B and A, and each
            ' higher type adds the next coefficient (C, then D, then E) before them.
            If sngTipoEqa = 0 Then
                'Coef X1
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COB1H' ;"
                ' The COB1H row gives the high word of B for the DEF group.
                sngAuxH = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COB1L' ;"
                ' The COB1L row gives the low word, which becomes bytes 0 and 1.
                sngAuxL = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                ReDim bytCoefAuxH(3)
                ' The low byte of L goes first. For example, L = 513 gives 513 Mod 256 = 1.
                bytCoefAuxH(0) = Math.Round(sngAuxL Mod 256)
                ' The high byte of L follows. With L = 513, 513 \ 256 = 2, so the buffer starts
                ' {1, 2, ...}.
                bytCoefAuxH(1) = Math.Round(sngAuxL \ 256)
                bytCoefAuxH(2) = Math.Round(sngAuxH Mod 256)
                ' A high word of 65536 or more makes this quotient exceed 255. That throws, and
                ' the Catch reports the generic coefficient error.
                bytCoefAuxH(3) = Math.Round(sngAuxH \ 256)
                ' The four bytes are handed over in the order L low, L high, H low, H high. The
                ' decoded value returns in sngAuxCoefa.
                Call FunBln_Convert_4BytesToFloat(bytCoefAuxH, sngAuxCoefa)
                ' Text is set through an implicit Single-to-String conversion that uses the
                ' current culture.
                txtCoef_b_Def.Text = sngAuxCoefa

                'Coef X0
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COA1H' ;"
                sngAuxH = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COA1L' ;"
                sngAuxL = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                ReDim bytCoefAuxH(3)
                bytCoefAuxH(0) = Math.Round(sngAuxL Mod 256)
                bytCoefAuxH(1) = Math.Round(sngAuxL \ 256)
                bytCoefAuxH(2) = Math.Round(sngAuxH Mod 256)
                bytCoefAuxH(3) = Math.Round(sngAuxH \ 256)
                Call FunBln_Convert_4BytesToFloat(bytCoefAuxH, sngAuxCoefa)
                txtCoef_a_Def.Text = sngAuxCoefa

            ElseIf sngTipoEqa = 1 Then
                'Coef X2
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COC1H' ;"
                ' Type 1 reads the COC1 pair for C before moving on to the linear terms.
                sngAuxH = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COC1L' ;"
                sngAuxL = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                ReDim bytCoefAuxH(3)
                bytCoefAuxH(0) = Math.Round(sngAuxL Mod 256)
                bytCoefAuxH(1) = Math.Round(sngAuxL \ 256)
                bytCoefAuxH(2) = Math.Round(sngAuxH Mod 256)
                bytCoefAuxH(3) = Math.Round(sngAuxH \ 256)
                Call FunBln_Convert_4BytesToFloat(bytCoefAuxH, sngAuxCoefa)
                txtCoef_c_Def.Text = sngAuxCoefa

                'Coef X1
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COB1H' ;"
                sngAuxH = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COB1L' ;"
                sngAuxL = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                ReDim bytCoefAuxH(3)
                bytCoefAuxH(0) = Math.Round(sngAuxL Mod 256)
                bytCoefAuxH(1) = Math.Round(sngAuxL \ 256)
                bytCoefAuxH(2) = Math.Round(sngAuxH Mod 256)
                bytCoefAuxH(3) = Math.Round(sngAuxH \ 256)
                Call FunBln_Convert_4BytesToFloat(bytCoefAuxH, sngAuxCoefa)
                txtCoef_b_Def.Text = sngAuxCoefa

                'Coef X0
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COA1H' ;"
                sngAuxH = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COA1L' ;"
                sngAuxL = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                ReDim bytCoefAuxH(3)
                bytCoefAuxH(0) = Math.Round(sngAuxL Mod 256)
                bytCoefAuxH(1) = Math.Round(sngAuxL \ 256)
                bytCoefAuxH(2) = Math.Round(sngAuxH Mod 256)
                bytCoefAuxH(3) = Math.Round(sngAuxH \ 256)
                Call FunBln_Convert_4BytesToFloat(bytCoefAuxH, sngAuxCoefa)
                txtCoef_a_Def.Text = sngAuxCoefa

            ElseIf sngTipoEqa = 2 Then
                'Coef X3
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COD1H' ;"
                ' Type 2 begins at D with the COD1 pair and works down through C, B and A.
                sngAuxH = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COD1L' ;"
                sngAuxL = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                ReDim bytCoefAuxH(3)
                bytCoefAuxH(0) = Math.Round(sngAuxL Mod 256)
                bytCoefAuxH(1) = Math.Round(sngAuxL \ 256)
                bytCoefAuxH(2) = Math.Round(sngAuxH Mod 256)
                bytCoefAuxH(3) = Math.Round(sngAuxH \ 256)
                Call FunBln_Convert_4BytesToFloat(bytCoefAuxH, sngAuxCoefa)
                txtCoef_d_Def.Text = sngAuxCoefa

                'Coef X2
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COC1H' ;"
                sngAuxH = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COC1L' ;"
                sngAuxL = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                ReDim bytCoefAuxH(3)
                bytCoefAuxH(0) = Math.Round(sngAuxL Mod 256)
                bytCoefAuxH(1) = Math.Round(sngAuxL \ 256)
                bytCoefAuxH(2) = Math.Round(sngAuxH Mod 256)
                bytCoefAuxH(3) = Math.Round(sngAuxH \ 256)
                Call FunBln_Convert_4BytesToFloat(bytCoefAuxH, sngAuxCoefa)
                txtCoef_c_Def.Text = sngAuxCoefa

                'Coef X1
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COB1H' ;"
                sngAuxH = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COB1L' ;"
                sngAuxL = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                ReDim bytCoefAuxH(3)
                bytCoefAuxH(0) = Math.Round(sngAuxL Mod 256)
                bytCoefAuxH(1) = Math.Round(sngAuxL \ 256)
                bytCoefAuxH(2) = Math.Round(sngAuxH Mod 256)
                bytCoefAuxH(3) = Math.Round(sngAuxH \ 256)
                Call FunBln_Convert_4BytesToFloat(bytCoefAuxH, sngAuxCoefa)
                txtCoef_b_Def.Text = sngAuxCoefa

                'Coef X0
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COA1H' ;"
                sngAuxH = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COA1L' ;"
                sngAuxL = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                ReDim bytCoefAuxH(3)
                bytCoefAuxH(0) = Math.Round(sngAuxL Mod 256)
                bytCoefAuxH(1) = Math.Round(sngAuxL \ 256)
                bytCoefAuxH(2) = Math.Round(sngAuxH Mod 256)
                bytCoefAuxH(3) = Math.Round(sngAuxH \ 256)
                Call FunBln_Convert_4BytesToFloat(bytCoefAuxH, sngAuxCoefa)
                txtCoef_a_Def.Text = sngAuxCoefa

            ElseIf sngTipoEqa = 3 Then
                'Coef X4
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COE1H' ;"
                ' Type 3 begins at E with the COE1 pair. It is the only branch that writes
                ' txtCoef_e_Def.
                sngAuxH = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COE1L' ;"
                sngAuxL = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                ReDim bytCoefAuxH(3)
                bytCoefAuxH(0) = Math.Round(sngAuxL Mod 256)
                bytCoefAuxH(1) = Math.Round(sngAuxL \ 256)
                bytCoefAuxH(2) = Math.Round(sngAuxH Mod 256)
                bytCoefAuxH(3) = Math.Round(sngAuxH \ 256)
                Call FunBln_Convert_4BytesToFloat(bytCoefAuxH, sngAuxCoefa)
                ' The E box is refreshed only here, so for lower types it keeps whatever it showed
                ' before.
                txtCoef_e_Def.Text = sngAuxCoefa

                'Coef X3
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COD1H' ;"
                sngAuxH = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COD1L' ;"
                sngAuxL = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                ReDim bytCoefAuxH(3)
                bytCoefAuxH(0) = Math.Round(sngAuxL Mod 256)
                bytCoefAuxH(1) = Math.Round(sngAuxL \ 256)
                bytCoefAuxH(2) = Math.Round(sngAuxH Mod 256)
                bytCoefAuxH(3) = Math.Round(sngAuxH \ 256)
                Call FunBln_Convert_4BytesToFloat(bytCoefAuxH, sngAuxCoefa)
                txtCoef_d_Def.Text = sngAuxCoefa

                'Coef X2
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COC1H' ;"
                sngAuxH = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COC1L' ;"
                sngAuxL = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                ReDim bytCoefAuxH(3)
                bytCoefAuxH(0) = Math.Round(sngAuxL Mod 256)
                bytCoefAuxH(1) = Math.Round(sngAuxL \ 256)
                bytCoefAuxH(2) = Math.Round(sngAuxH Mod 256)
                bytCoefAuxH(3) = Math.Round(sngAuxH \ 256)
                Call FunBln_Convert_4BytesToFloat(bytCoefAuxH, sngAuxCoefa)
                txtCoef_c_Def.Text = sngAuxCoefa

                'Coef X1
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COB1H' ;"
                sngAuxH = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COB1L' ;"
                sngAuxL = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                ReDim bytCoefAuxH(3)
                bytCoefAuxH(0) = Math.Round(sngAuxL Mod 256)
                bytCoefAuxH(1) = Math.Round(sngAuxL \ 256)
                bytCoefAuxH(2) = Math.Round(sngAuxH Mod 256)
                bytCoefAuxH(3) = Math.Round(sngAuxH \ 256)
                Call FunBln_Convert_4BytesToFloat(bytCoefAuxH, sngAuxCoefa)
                txtCoef_b_Def.Text = sngAuxCoefa

                'Coef X0
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COA1H' ;"
                sngAuxH = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                strQuery = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'COA1L' ;"
                sngAuxL = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")
                ReDim bytCoefAuxH(3)
                bytCoefAuxH(0) = Math.Round(sngAuxL Mod 256)
                bytCoefAuxH(1) = Math.Round(sngAuxL \ 256)
                bytCoefAuxH(2) = Math.Round(sngAuxH Mod 256)
                bytCoefAuxH(3) = Math.Round(sngAuxH \ 256)
                Call FunBln_Convert_4BytesToFloat(bytCoefAuxH, sngAuxCoefa)
                ' Once A is written, every box the stored type needs has been filled, and the
                ' regression step runs next.
                txtCoef_a_Def.Text = sngAuxCoefa
            End If

            '---------------------------------------------------------------------------------------------
            'Regressao da Defasagem
            '---------------------------------------------------------------------------------------------
            Call RegressaoDefasagem()

        Catch ex As Exception
            ' Any exception in the lookups, packing, conversion or RegressaoDefasagem ends here
            ' with one fixed message. The coefficients loaded up to that point remain in their
            ' boxes.
            MsgBox("Erro nos Coeficientes do Polinômio.", MsgBoxStyle.Critical)
        End Try
    End Sub


    ''' <summary>
    ''' Loads the DEF_RF2 group from TEQ2 and the COA2 to COE2 pairs, fills the *_Def_RF2 boxes,
    ''' then runs RegressaoDefasagem_RF2. The flow matches the routines above, but each four-byte
    ''' buffer is built inline instead of through ReDim and Math.Round.
    ''' </summary>
    Public Sub Sub_AtualizaCoeficientes_DEF_RF2()

        Try

            Dim intID_Equip As Integer
            Dim strNomeTabelaEquipto As String = ""
            ' This is the same helper the other routines call, here named through Mod_Comm. Only
            ' the returned name is used, to address "<name>_Config".
            Call Mod_Comm.Sub_GetIDandNomeEqui(intID_Equip, strNomeTabelaEquipto)


            Dim strSql As String = ""
            Dim sngTipoEquacao2 As Single = 0

            ' The query is built in two steps, but the result matches the single-line queries
            ' above, with the semicolon appended on the next line.
            strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'TEQ2' "
            strSql = strSql & ";"
            ' -1 from this lookup is taken to mean no stored type, as the check below shows.
            sngTipoEquacao2 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            ' Index 0..3 mirrors the stored type directly. A value outside -1..3 leaves the combo
            ' on its current item.
            If (sngTipoEquacao2 <> -1) Then
                If sngTipoEquacao2 = 0 Then
                    cmbTipoEqLinear_DEF_RF2.SelectedIndex = 0
                ElseIf sngTipoEquacao2 = 1 Then
                    cmbTipoEqLinear_DEF_RF2.SelectedIndex = 1
                ElseIf sngTipoEquacao2 = 2 Then
                    cmbTipoEqLinear_DEF_RF2.SelectedIndex = 2
                ElseIf sngTipoEquacao2 = 3 Then
                    cmbTipoEqLinear_DEF_RF2.SelectedIndex = 3
                End If

            Else
                ' The default applies to the combo only. With -1, none of the coefficient branches
                ' below run.
                cmbTipoEqLinear_DEF_RF2.SelectedIndex = 0
            End If


            ' In the lookups below, sngCoef_b_2 always holds the H word and sngCoef_a_2 always
            ' holds the L word, whichever coefficient is being read.
            Dim sngCoef_a_2 As Single = 0
            Dim sngCoef_b_2 As Single = 0

            ' Despite its prefix, this is a Single. It receives each decoded coefficient by
            ' reference and is then written to a box.
            Dim intValorEquat2 As Single = 0


            ' The same type ladder as the other routines: type 0 fills B and A, and types 1, 2 and
            ' 3 add C, then D, then E ahead of them.
            If sngTipoEquacao2 = 0 Then

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COB2H' "
                strSql = strSql & ";"
                ' The H word of B goes into sngCoef_b_2.
                sngCoef_b_2 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COB2L' "
                strSql = strSql & ";"
                ' The L word of B goes into sngCoef_a_2. It supplies the first two bytes of the
                ' array below.
                sngCoef_a_2 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                ' Each Single element is converted to Byte when the array is built, with rounding
                ' half to even. Math.Round in the other routines rounds the same way, so both
                ' forms give identical bytes. For example, L = 4660 gives {52, 18, ...}. A
                ' negative or over-range word throws here and goes to the Catch.
                Call FunBln_Convert_4BytesToFloat(New Byte() {(sngCoef_a_2 Mod 256), (sngCoef_a_2 \ 256), (sngCoef_b_2 Mod 256), (sngCoef_b_2 \ 256)}, intValorEquat2)

                ' The decoded value goes to the B box in the current culture's number format.
                txtCoef_b_Def_RF2.Text = intValorEquat2

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COA2H' "
                strSql = strSql & ";"
                ' The variables are reused for A. sngCoef_b_2 now holds the COA2H word.
                sngCoef_b_2 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COA2L' "
                strSql = strSql & ";"
                ' sngCoef_a_2 now holds the COA2L word, which fills bytes 0 and 1.
                sngCoef_a_2 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                Call FunBln_Convert_4BytesToFloat(New Byte() {(sngCoef_a_2 Mod 256), (sngCoef_a_2 \ 256), (sngCoef_b_2 Mod 256), (sngCoef_b_2 \ 256)}, intValorEquat2)

                ' A is written last in the type 0 branch.
                txtCoef_a_Def_RF2.Text = intValorEquat2

            ElseIf sngTipoEquacao2 = 1 Then

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COC2H' "
                strSql = strSql & ";"
                ' Type 1 starts with the C pair. Its H word again lands in sngCoef_b_2.
                sngCoef_b_2 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COC2L' "
                strSql = strSql & ";"
                sngCoef_a_2 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                Call FunBln_Convert_4BytesToFloat(New Byte() {(sngCoef_a_2 Mod 256), (sngCoef_a_2 \ 256), (sngCoef_b_2 Mod 256), (sngCoef_b_2 \ 256)}, intValorEquat2)

                ' Only types 1 to 3 write the C box.
                txtCoef_c_Def_RF2.Text = intValorEquat2


                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COB2H' "
                strSql = strSql & ";"
                sngCoef_b_2 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COB2L' "
                strSql = strSql & ";"
                sngCoef_a_2 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                Call FunBln_Convert_4BytesToFloat(New Byte() {(sngCoef_a_2 Mod 256), (sngCoef_a_2 \ 256), (sngCoef_b_2 Mod 256), (sngCoef_b_2 \ 256)}, intValorEquat2)

                txtCoef_b_Def_RF2.Text = intValorEquat2

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COA2H' "
                strSql = strSql & ";"
                sngCoef_b_2 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COA2L' "
                strSql = strSql & ";"
                sngCoef_a_2 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                Call FunBln_Convert_4BytesToFloat(New Byte() {(sngCoef_a_2 Mod 256), (sngCoef_a_2 \ 256), (sngCoef_b_2 Mod 256), (sngCoef_b_2 \ 256)}, intValorEquat2)

                txtCoef_a_Def_RF2.Text = intValorEquat2

            ElseIf sngTipoEquacao2 = 2 Then
                ' Type 2 adds the D pair before C, B and A, for eight lookups in total.
                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COD2H' "
                strSql = strSql & ";"
                sngCoef_b_2 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COD2L' "
                strSql = strSql & ";"
                sngCoef_a_2 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                Call FunBln_Convert_4BytesToFloat(New Byte() {(sngCoef_a_2 Mod 256), (sngCoef_a_2 \ 256), (sngCoef_b_2 Mod 256), (sngCoef_b_2 \ 256)}, intValorEquat2)

                ' The D box is written only by types 2 and 3.
                txtCoef_d_Def_RF2.Text = intValorEquat2


                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COC2H' "
                strSql = strSql & ";"
                sngCoef_b_2 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COC2L' "
                strSql = strSql & ";"
                sngCoef_a_2 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                Call FunBln_Convert_4BytesToFloat(New Byte() {(sngCoef_a_2 Mod 256), (sngCoef_a_2 \ 256), (sngCoef_b_2 Mod 256), (sngCoef_b_2 \ 256)}, intValorEquat2)

                txtCoef_c_Def_RF2.Text = intValorEquat2

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COB2H' "
                strSql = strSql & ";"
                sngCoef_b_2 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COB2L' "
                strSql = strSql & ";"
                sngCoef_a_2 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                Call FunBln_Convert_4BytesToFloat(New Byte() {(sngCoef_a_2 Mod 256), (sngCoef_a_2 \ 256), (sngCoef_b_2 Mod 256), (sngCoef_b_2 \ 256)}, intValorEquat2)

                txtCoef_b_Def_RF2.Text = intValorEquat2

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COA2H' "
                strSql = strSql & ";"
                sngCoef_b_2 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COA2L' "
                strSql = strSql & ";"
                sngCoef_a_2 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                Call FunBln_Convert_4BytesToFloat(New Byte() {(sngCoef_a_2 Mod 256), (sngCoef_a_2 \ 256), (sngCoef_b_2 Mod 256), (sngCoef_b_2 \ 256)}, intValorEquat2)

                txtCoef_a_Def_RF2.Text = intValorEquat2

            ElseIf sngTipoEquacao2 = 3 Then

                ' Type 3 reads all five pairs, starting with E. That makes ten lookups plus the
                ' TEQ2 read.
                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COE2H' "
                strSql = strSql & ";"
                sngCoef_b_2 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COE2L' "
                strSql = strSql & ";"
                sngCoef_a_2 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                Call FunBln_Convert_4BytesToFloat(New Byte() {(sngCoef_a_2 Mod 256), (sngCoef_a_2 \ 256), (sngCoef_b_2 Mod 256), (sngCoef_b_2 \ 256)}, intValorEquat2)

                ' This is the only place the E box of this group is written.
                txtCoef_e_Def_RF2.Text = intValorEquat2


                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COD2H' "
                strSql = strSql & ";"
                sngCoef_b_2 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COD2L' "
                strSql = strSql & ";"
                sngCoef_a_2 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                Call FunBln_Convert_4BytesToFloat(New Byte() {(sngCoef_a_2 Mod 256), (sngCoef_a_2 \ 256), (sngCoef_b_2 Mod 256), (sngCoef_b_2 \ 256)}, intValorEquat2)

                txtCoef_d_Def_RF2.Text = intValorEquat2

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COC2H' "
                strSql = strSql & ";"
                sngCoef_b_2 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COC2L' "
                strSql = strSql & ";"
                sngCoef_a_2 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                Call FunBln_Convert_4BytesToFloat(New Byte() {(sngCoef_a_2 Mod 256), (sngCoef_a_2 \ 256), (sngCoef_b_2 Mod 256), (sngCoef_b_2 \ 256)}, intValorEquat2)

                txtCoef_c_Def_RF2.Text = intValorEquat2


                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COB2H' "
                strSql = strSql & ";"
                sngCoef_b_2 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COB2L' "
                strSql = strSql & ";"
                sngCoef_a_2 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                Call FunBln_Convert_4BytesToFloat(New Byte() {(sngCoef_a_2 Mod 256), (sngCoef_a_2 \ 256), (sngCoef_b_2 Mod 256), (sngCoef_b_2 \ 256)}, intValorEquat2)

                txtCoef_b_Def_RF2.Text = intValorEquat2

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COA2H' "
                strSql = strSql & ";"
                sngCoef_b_2 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COA2L' "
                strSql = strSql & ";"
                sngCoef_a_2 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                Call FunBln_Convert_4BytesToFloat(New Byte() {(sngCoef_a_2 Mod 256), (sngCoef_a_2 \ 256), (sngCoef_b_2 Mod 256), (sngCoef_b_2 \ 256)}, intValorEquat2)

                ' A is the final coefficient for every type, so the whole group is current when
                ' execution reaches the regression call.
                txtCoef_a_Def_RF2.Text = intValorEquat2
            End If

            ' This runs only if every lookup and conversion above succeeded, because any exception
            ' jumps past it to the Catch.
            RegressaoDefasagem_RF2()

        Catch ex As Exception


            ' One fixed message covers all failures, including those raised inside
            ' RegressaoDefasagem_RF2. Boxes updated before the failure keep their new text.
            MsgBox("Erro nos Coeficientes do Polinômio.", MsgBoxStyle.Critical)

        End Try


    End Sub

    Private Sub txtCoef_c_Aten_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCoef_c_Aten.TextChanged

    End Sub
#End Region 'Subrotinas e Funções


End Class
