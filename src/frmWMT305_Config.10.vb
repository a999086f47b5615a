' Saves and loads polynomial equalization settings for the equipment configuration.
' Sub_SalvaCoeficientesDEFA_RF2 takes the RF2 phase-lag type from a combo index and the
' coefficients from text boxes. It splits each coefficient's four bytes into two 16-bit words and
' writes them by mnemonic through MDBFunInt_UpdateConfigWMT305. Sub_AtualizaCoeficientes_ATEN does
' the reverse for the attenuation set: it reads TEQ1 and the COx1H/COx1L words from the
' equipment's _Config table in Trab.mdb, rebuilds each float, fills the boxes and calls
' RegressaoAtenuacao. In both, type 0 uses A and B, and each higher type adds the next letter, up
' to A through E for type 3.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.Management


Partial Public Class frmWMT305_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the phase-lag equalization type under TEQ2 and its coefficients as high/low word pairs
    ''' under COx2H/COx2L. All ten coefficient words are zeroed first, so words the chosen type does
    ''' not use stay 0 and nothing from an earlier, higher-order save is left behind. The zeroing
    ''' and the TEQ2 write come before the grid check, so they persist even when the method returns
    ''' early there. The boxes the type reads are checked as numeric first, so empty or
    ''' non-numeric text shows a message and leaves every stored word as it was.
    ''' </summary>
    Public Sub Sub_SalvaCoeficientesDEFA_RF2()
        ' Confere as caixas lidas para o grau escolhido antes de zerar os coeficientes
        If Not FunBln_CoeficientesNumericos(Me.cmbTipoEqLinear_DEF_RF2, Me.txtCoef_a_Def_RF2, Me.txtCoef_b_Def_RF2, Me.txtCoef_c_Def_RF2, Me.txtCoef_d_Def_RF2, Me.txtCoef_e_Def_RF2) Then Exit Sub

        '.........................................................................
        'FAZ O RESET DOS COEFICIENTES DE DEFASAGEM
        '.........................................................................
        If (MDBFunInt_UpdateConfigWMT305("COA2H", 0)) > 0 Then
        Else
        End If
        ' Each update's result is compared with 0, but both branches are empty everywhere in this
        ' method. A failing write is therefore not reported and does not stop the writes that
        ' follow it.
        If (MDBFunInt_UpdateConfigWMT305("COA2L", 0)) > 0 Then
        Else
        End If
        If (MDBFunInt_UpdateConfigWMT305("COB2H", 0)) > 0 Then
        Else
        End If
        If (MDBFunInt_UpdateConfigWMT305("COB2L", 0)) > 0 Then
        Else
        End If
        If (MDBFunInt_UpdateConfigWMT305("COC2H", 0)) > 0 Then
        Else
        End If
        If (MDBFunInt_UpdateConfigWMT305("COC2L", 0)) > 0 Then
        Else
        End If
        If (MDBFunInt_UpdateConfigWMT305("COD2H", 0)) > 0 Then
        Else
        End If
        If (MDBFunInt_UpdateConfigWMT305("COD2L", 0)) > 0 Then
        Else
        End If
        If (MDBFunInt_UpdateConfigWMT305("COE2H", 0)) > 0 Then
        Else
        End If
        If (MDBFunInt_UpdateConfigWMT305("COE2L", 0)) > 0 Then
        Else
        End If

        '.........................................................................
        'DECLARACAO DE VARIAVEIS
        '.........................................................................
        Dim SSPAMaxMinLin As Single = 0

        '.........................................................................
        'PEGA TIPO EQUALIZAÇÃO 
        '.........................................................................
        If cmbTipoEqLinear_DEF_RF2.SelectedIndex = 0 Then
            ' SelectedIndex maps one to one onto the stored type, 0 to 3. Any other index, such as
            ' -1 when nothing is selected, matches no branch and keeps the initial 0. TEQ2 is then
            ' stored as 0 and the two-coefficient branch below runs.
            SSPAMaxMinLin = 0
        ElseIf cmbTipoEqLinear_DEF_RF2.SelectedIndex = 1 Then
            SSPAMaxMinLin = 1
        ElseIf cmbTipoEqLinear_DEF_RF2.SelectedIndex = 2 Then
            SSPAMaxMinLin = 2
        ElseIf cmbTipoEqLinear_DEF_RF2.SelectedIndex = 3 Then
            SSPAMaxMinLin = 3
        End If

        '.........................................................................
        'FUNCAO ESCREVE TIPO DE EQUALIZAÇÃO  
        '.........................................................................
        If MDBFunInt_UpdateConfigWMT305("TEQ2", SSPAMaxMinLin) > 0 Then
        Else
        End If

        ' -1 stands for "no usable curve". The scan below replaces it only when it finds a row
        ' whose columns 1 and 2 both hold 0.
        Dim LinhaDGview As Integer = -1
        Dim i As Integer = 0

        'ACHA A QUANTIDADE DE LINHAS COM DADOS (PONTOS DA CURVA) 
        For i = 0 To dgViewLinDefasagem_RF2.Rows.Count - 1
            ' Rows are read in order until the first row where both cells equal 0, and the point
            ' count is that row's index minus one. Example: the first zero row at index 4 gives
            ' LinhaDGview = 3. And does not short-circuit, so both cells are read on every row.
            ' With Option Strict Off, each cell's Object value is compared with 0 late-bound.
            If dgViewLinDefasagem_RF2.Rows(i).Cells(1).Value = 0 And dgViewLinDefasagem_RF2.Rows(i).Cells(2).Value = 0 Then
                LinhaDGview = i - 1
                Exit For
            End If
        Next

        ' The method stops if no all-zero row was found, leaving the marker at -1. It also stops
        ' if that row is at index 0 or 1, which gives -1 or 0. Coefficients are written only when
        ' the zero row is at index 2 or later. On either exit, the zeroed words and the new TEQ2
        ' value stay stored.
        If LinhaDGview = -1 Or LinhaDGview = 0 Then
            Exit Sub
        End If

        '******************************  DEFASAGEM *****************************************************
        Dim Coeficiente_FLT As Single = 0
        ' Each use passes this array to FunBln_Convert_FloatTo4Bytes and then reads its four bytes
        ' as two 16-bit words. The same array is reused for every coefficient.
        Dim TempVetBytes() As Byte
        ' High and Low are built from byte pairs as Byte * 256 + Byte, which is evaluated as
        ' Integer, so each lies in 0 to 65535.
        Dim High As Integer = 0
        Dim Low As Integer = 0

        '.........................................................................
        'VERIFICA TIPO EQUALIZAÇÃO: 
        'REESCREVE COEFICIENTES DE DEFASAGEM
        '.........................................................................
        If SSPAMaxMinLin = 0 Then

            '----------------------------COEF. B -------------------------------
            Coeficiente_FLT = CSng(txtCoef_b_Def_RF2.Text)

            ' Exactly one branch runs, because SSPAMaxMinLin can only be 0 to 3 here. Type 0
            ' writes two coefficients, B then A, and every type writes from its highest letter
            ' down to A. There is no Try in this method, so an exception from CSng or a database
            ' call goes to the caller and the words already written stay in place.
            FunBln_Convert_FloatTo4Bytes(Coeficiente_FLT, TempVetBytes)

            ' Bytes 3 and 2 form the high word. Example: bytes {0, 0, 128, 63} give High = 63 *
            ' 256 + 128 = 16256.
            High = CInt(TempVetBytes(3) * 256 + TempVetBytes(2))
            If High < 0 Then High = 65536 - (High * -1)
            If MDBFunInt_UpdateConfigWMT305("COB2H", High) > 0 Then
            Else
            End If

            ' Bytes 1 and 0 form the low word; the same example gives Low = 0 * 256 + 0 = 0. The
            ' load routine below rebuilds bytes in this layout: low word in bytes 0 and 1, high
            ' word in bytes 2 and 3.
            Low = CInt(TempVetBytes(1) * 256 + TempVetBytes(0))
            If Low < 0 Then Low = 65536 - (Low * -1)
            If MDBFunInt_UpdateConfigWMT305("COB2L", Low) > 0 Then
            Else
            End If
            '------------------------------------------------------------------------------------------------

            '----------------------------COEF. A -------------------------------
            Coeficiente_FLT = CSng(txtCoef_a_Def_RF2.Text)

            ' In every branch A is the last coefficient written; its text box is converted only
            ' after the higher letters have been stored.
            FunBln_Convert_FloatTo4Bytes(Coeficiente_FLT, TempVetBytes)

            High = CInt(TempVetBytes(3) * 256 + TempVetBytes(2))
            If High < 0 Then High = 65536 - (High * -1)
            If High < 0 Then High = 65536 - (High * -1)
            If MDBFunInt_UpdateConfigWMT305("COA2H", High) > 0 Then
            Else
            End If

            Low = CInt(TempVetBytes(1) * 256 + TempVetBytes(0))
            If Low < 0 Then Low = 65536 - (Low * -1)
            If MDBFunInt_UpdateConfigWMT305("COA2L", Low) > 0 Then
            Else
            End If
            '------------------------------------------------------------------------------------------------


        ElseIf SSPAMaxMinLin = 1 Then

            '----------------------------COEF. C -------------------------------
            Coeficiente_FLT = CSng(txtCoef_c_Def_RF2.Text)

            ' Type 1 stores three coefficients: C, B and A. The D and E words keep the 0 written
            ' at the start.
            FunBln_Convert_FloatTo4Bytes(Coeficiente_FLT, TempVetBytes)

            High = CInt(TempVetBytes(3) * 256 + TempVetBytes(2))
            If High < 0 Then High = 65536 - (High * -1)
            If High < 0 Then High = 65536 - (High * -1)
            If MDBFunInt_UpdateConfigWMT305("COC2H", High) > 0 Then
            Else
            End If

            Low = CInt(TempVetBytes(1) * 256 + TempVetBytes(0))
            If Low < 0 Then Low = 65536 - (Low * -1)
            If MDBFunInt_UpdateConfigWMT305("COC2L", Low) > 0 Then
            Else
            End If
            '------------------------------------------------------------------------------------------------

            '----------------------------COEF. B -------------------------------
            Coeficiente_FLT = CSng(txtCoef_b_Def_RF2.Text)

            FunBln_Convert_FloatTo4Bytes(Coeficiente_FLT, TempVetBytes)

            High = CInt(TempVetBytes(3) * 256 + TempVetBytes(2))
            If High < 0 Then High = 65536 - (High * -1)
            ' The H word is written before its L word in every pair, so a failure between the two
            ' calls leaves a pair with a new high half and a zero low half.
            If MDBFunInt_UpdateConfigWMT305("COB2H", High) > 0 Then
            Else
            End If

            Low = CInt(TempVetBytes(1) * 256 + TempVetBytes(0))
            If Low < 0 Then Low = 65536 - (Low * -1)
            If MDBFunInt_UpdateConfigWMT305("COB2L", Low) > 0 Then
            Else
            End If
            '------------------------------------------------------------------------------------------------

            '----------------------------COEF. A -------------------------------
            Coeficiente_FLT = CSng(txtCoef_a_Def_RF2.Text)

            FunBln_Convert_FloatTo4Bytes(Coeficiente_FLT, TempVetBytes)

            High = CInt(TempVetBytes(3) * 256 + TempVetBytes(2))
            If High < 0 Then High = 65536 - (High * -1)
            If MDBFunInt_UpdateConfigWMT305("COA2H", High) > 0 Then
            Else
            End If

            Low = CInt(TempVetBytes(1) * 256 + TempVetBytes(0))
            If Low < 0 Then Low = 65536 - (Low * -1)
            If MDBFunInt_UpdateConfigWMT305("COA2L", Low) > 0 Then
            Else
            End If
            '-------------------------------------------------------------------------------------------------


        ElseIf SSPAMaxMinLin = 2 Then

            '----------------------------COEF. D -------------------------------
            Coeficiente_FLT = CSng(txtCoef_d_Def_RF2.Text)

            ' Type 2 stores D, C, B and A; only the two E words keep their reset value of 0.
            FunBln_Convert_FloatTo4Bytes(Coeficiente_FLT, TempVetBytes)

            High = CInt(TempVetBytes(3) * 256 + TempVetBytes(2))
            If High < 0 Then High = 65536 - (High * -1)
            If MDBFunInt_UpdateConfigWMT305("COD2H", High) > 0 Then
            Else
            End If

            Low = CInt(TempVetBytes(1) * 256 + TempVetBytes(0))
            If Low < 0 Then Low = 65536 - (Low * -1)
            If MDBFunInt_UpdateConfigWMT305("COD2L", Low) > 0 Then
            Else
            End If
            '------------------------------------------------------------------------------------------------

            '----------------------------COEF. C -------------------------------
            Coeficiente_FLT = CSng(txtCoef_c_Def_RF2.Text)

            FunBln_Convert_FloatTo4Bytes(Coeficiente_FLT, TempVetBytes)

            High = CInt(TempVetBytes(3) * 256 + TempVetBytes(2))
            If High < 0 Then High = 65536 - (High * -1)
            If MDBFunInt_UpdateConfigWMT305("COC2H", High) > 0 Then
            Else
            End If

            Low = CInt(TempVetBytes(1) * 256 + TempVetBytes(0))
            If Low < 0 Then Low = 65536 - (Low * -1)
            If MDBFunInt_UpdateConfigWMT305("COC2L", Low) > 0 Then
            Else
            End If
            '------------------------------------------------------------------------------------------------

            '----------------------------COEF. B -------------------------------
            Coeficiente_FLT = CSng(txtCoef_b_Def_RF2.Text)

            FunBln_Convert_FloatTo4Bytes(Coeficiente_FLT, TempVetBytes)

            ' The byte positions never change with the coefficient letter; only the text box and
            ' the mnemonic pair differ between blocks.
            High = CInt(TempVetBytes(3) * 256 + TempVetBytes(2))
            If High < 0 Then High = 65536 - (High * -1)
            If MDBFunInt_UpdateConfigWMT305("COB2H", High) > 0 Then
            Else
            End If

            Low = CInt(TempVetBytes(1) * 256 + TempVetBytes(0))
            If Low < 0 Then Low = 65536 - (Low * -1)
            If MDBFunInt_UpdateConfigWMT305("COB2L", Low) > 0 Then
            Else
            End If
            '------------------------------------------------------------------------------------------------

            '----------------------------COEF. A -------------------------------
            Coeficiente_FLT = CSng(txtCoef_a_Def_RF2.Text)

            FunBln_Convert_FloatTo4Bytes(Coeficiente_FLT, TempVetBytes)

            High = CInt(TempVetBytes(3) * 256 + TempVetBytes(2))
            If High < 0 Then High = 65536 - (High * -1)
            If MDBFunInt_UpdateConfigWMT305("COA2H", High) > 0 Then
            Else
            End If

            Low = CInt(TempVetBytes(1) * 256 + TempVetBytes(0))
            If Low < 0 Then Low = 65536 - (Low * -1)
            If MDBFunInt_UpdateConfigWMT305("COA2L", Low) > 0 Then
            Else
            End If
            '------------------------------------------------------------------------------------------------


        ElseIf SSPAMaxMinLin = 3 Then
            '----------------------------COEF. E -------------------------------
            Coeficiente_FLT = CSng(txtCoef_e_Def_RF2.Text)

            ' Type 3 stores all five coefficients, E down to A, so it rewrites every word that was
            ' zeroed at the start.
            FunBln_Convert_FloatTo4Bytes(Coeficiente_FLT, TempVetBytes)

            High = CInt(TempVetBytes(3) * 256 + TempVetBytes(2))
            If High < 0 Then High = 65536 - (High * -1)
            If MDBFunInt_UpdateConfigWMT305("COE2H", High) > 0 Then
            Else
            End If

            Low = CInt(TempVetBytes(1) * 256 + TempVetBytes(0))
            If Low < 0 Then Low = 65536 - (Low * -1)
            If MDBFunInt_UpdateConfigWMT305("COE2L", Low) > 0 Then
            Else
            End If
            '------------------------------------------------------------------------------------------------

            '----------------------------COEF. D -------------------------------
            Coeficiente_FLT = CSng(txtCoef_d_Def_RF2.Text)

            FunBln_Convert_FloatTo4Bytes(Coeficiente_FLT, TempVetBytes)

            High = CInt(TempVetBytes(3) * 256 + TempVetBytes(2))
            If High < 0 Then High = 65536 - (High * -1)
            If MDBFunInt_UpdateConfigWMT305("COD2H", High) > 0 Then
            Else
            End If

            Low = CInt(TempVetBytes(1) * 256 + TempVetBytes(0))
            If Low < 0 Then Low = 65536 - (Low * -1)
            If MDBFunInt_UpdateConfigWMT305("COD2L", Low) > 0 Then
            Else
            End If
            '------------------------------------------------------------------------------------------------

            '----------------------------COEF. C -------------------------------
            Coeficiente_FLT = CSng(txtCoef_c_Def_RF2.Text)

            ' The C pair is rewritten in the type-3 branch after D and E, reading the same
            ' txtCoef_c_Def_RF2 box the lower types use.
            FunBln_Convert_FloatTo4Bytes(Coeficiente_FLT, TempVetBytes)

            High = CInt(TempVetBytes(3) * 256 + TempVetBytes(2))
            If High < 0 Then High = 65536 - (High * -1)
            If MDBFunInt_UpdateConfigWMT305("COC2H", High) > 0 Then
            Else
            End If

            Low = CInt(TempVetBytes(1) * 256 + TempVetBytes(0))
            If Low < 0 Then Low = 65536 - (Low * -1)
            If MDBFunInt_UpdateConfigWMT305("COC2L", Low) > 0 Then
            Else
            End If
            '------------------------------------------------------------------------------------------------

            '----------------------------COEF. B -------------------------------
            Coeficiente_FLT = CSng(txtCoef_b_Def_RF2.Text)

            FunBln_Convert_FloatTo4Bytes(Coeficiente_FLT, TempVetBytes)

            High = CInt(TempVetBytes(3) * 256 + TempVetBytes(2))
            If High < 0 Then High = 65536 - (High * -1)
            If MDBFunInt_UpdateConfigWMT305("COB2H", High) > 0 Then
            Else
            End If

            Low = CInt(TempVetBytes(1) * 256 + TempVetBytes(0))
            If Low < 0 Then Low = 65536 - (Low * -1)
            If MDBFunInt_UpdateConfigWMT305("COB2L", Low) > 0 Then
            Else
            End If
            '------------------------------------------------------------------------------------------------

            '----------------------------COEF. A -------------------------------
            Coeficiente_FLT = CSng(txtCoef_a_Def_RF2.Text)

            FunBln_Convert_FloatTo4Bytes(Coeficiente_FLT, TempVetBytes)

            High = CInt(TempVetBytes(3) * 256 + TempVetBytes(2))
            If High < 0 Then High = 65536 - (High * -1)
            If MDBFunInt_UpdateConfigWMT305("COA2H", High) > 0 Then
            Else
            End If

            Low = CInt(TempVetBytes(1) * 256 + TempVetBytes(0))
            If Low < 0 Then Low = 65536 - (Low * -1)
            ' Once the A pair is written, the chosen type's words hold the new values. Words for
            ' letters beyond the type's range stay 0.
            If MDBFunInt_UpdateConfigWMT305("COA2L", Low) > 0 Then
            Else
            End If
            '------------------------------------------------------------------------------------------------

        End If


    End Sub

    ''' <summary>
    ''' Fills the attenuation combo and coefficient boxes from the stored TEQ1 type and the
    ''' COx1H/COx1L word pairs, then calls RegressaoAtenuacao.
    ''' </summary>
    Public Sub Sub_AtualizaCoeficientes_ATEN()

        ' The Try covers the whole load, including RegressaoAtenuacao. Any exception from a
        ' lookup, a byte conversion or that call ends in the same message box. Boxes not reached
        ' before the failure keep their earlier text.
        Try

            '/////////////////////////////////////////////////////////////////////
            '------------- Acha Nome do Equipamento ------------------------------
            Dim IDEQUi As Integer = 0
            Dim NomeEquipamento As String = ""
            ' NomeEquipamento is read after this call to form the table name, the equipment name
            ' followed by _Config.
            Sub_GetIDandNomeEqui(IDEQUi, NomeEquipamento)
            ' Removing ']' stops the name from ending the bracketed table identifier early in the
            ' SQL text built below; other characters pass through unchanged.
            NomeEquipamento = Replace(NomeEquipamento, "]", "")

            Dim sSql As String = ""
            Dim SSPAMaxMinLin As Single = 0
            ' Every query selects the row whose Mnemonico matches in that table of Trab.mdb under
            ' gstrAppPathDB. MDBFunSng_GetValueFromConfig returns the value as a Single, and the
            ' code below reads -1 as "no type stored".
            sSql = "SELECT * FROM [" & NomeEquipamento & "_Config] WHERE Mnemonico = 'TEQ1' ;"
            SSPAMaxMinLin = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

            '..........................................................................
            'CONFIRA TIPO EQUALIZAÇÃO E MOSTRA NO COMBO
            '..........................................................................
            If SSPAMaxMinLin <> -1 Then
                ' Stored types 0 to 3 select the matching combo entry. Any other value except -1,
                ' such as 4 or 1.5, leaves the combo's current selection as it was.
                If SSPAMaxMinLin = 0 Then
                    cmbTipoEqLinear_ATEN.SelectedIndex = 0
                ElseIf SSPAMaxMinLin = 1 Then
                    cmbTipoEqLinear_ATEN.SelectedIndex = 1
                ElseIf SSPAMaxMinLin = 2 Then
                    cmbTipoEqLinear_ATEN.SelectedIndex = 2
                ElseIf SSPAMaxMinLin = 3 Then
                    cmbTipoEqLinear_ATEN.SelectedIndex = 3
                End If
            Else
                ' The combo shows entry 0 here, but SSPAMaxMinLin stays -1. No branch below runs,
                ' and the coefficient boxes keep their previous text.
                cmbTipoEqLinear_ATEN.SelectedIndex = 0
            End If

            Dim Coeficiente_FLT As Single = 0
            Dim TempVetBytes() As Byte
            ' These take MDBFunSng_GetValueFromConfig's Single directly. Mod keeps a Single
            ' result, and \ divides as whole numbers.
            Dim High As Single = 0
            Dim Low As Single = 0
            Dim Value As Single = 0

            '----------------------------------------------------------------
            'VERIFICA TIPO EQUALIZAÇÃO: 
            'REESCREVE COEFICIENTES DE ATENUACAO
            '----------------------------------------------------------------
            If SSPAMaxMinLin = 0 Then

                '-------------------------------------- COEF. B --------------------
                sSql = "SELECT * FROM [" & NomeEquipamento & "_Config] WHERE Mnemonico = 'COB1H' ;"
                ' Type 0 loads B and A. Each higher type adds one more coefficient at the front,
                ' in the same highest-letter-first order the save routine writes.
                High = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

                sSql = "SELECT * FROM [" & NomeEquipamento & "_Config] WHERE Mnemonico = 'COB1L' ;"
                Low = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

                ' ReDim gives a fresh four-byte array for each coefficient before it is filled.
                ReDim TempVetBytes(3)

                ' Low fills bytes 0 and 1 and High fills bytes 2 and 3. Example: High 16256 and
                ' Low 0 give bytes {0, 0, 128, 63}. CByte raises OverflowException for any word
                ' outside 0 to 65535, for example -1, since Mod keeps the sign, or 65536, since \
                ' gives 256. The Catch then shows the message.
                TempVetBytes(0) = CByte(Low Mod 256)
                TempVetBytes(1) = CByte(Low \ 256)
                TempVetBytes(2) = CByte(High Mod 256)
                TempVetBytes(3) = CByte(High \ 256)

                ' Value is passed to FunBln_Convert_4BytesToFloat and then assigned to Text.
                ' Option Strict Off allows this implicit Single-to-String conversion, which uses
                ' the current culture's number format.
                FunBln_Convert_4BytesToFloat(TempVetBytes, Value)
                txtCoef_b_Aten.Text = Value
                '---------------------------------------------------------------------------


                '-------------------------------------- COEF. A --------------------
                sSql = "SELECT * FROM [" & NomeEquipamento & "_Config] WHERE Mnemonico = 'COA1H' ;"
                ' In every branch A is read last, after B, in the same order as the save.
                High = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

                sSql = "SELECT * FROM [" & NomeEquipamento & "_Config] WHERE Mnemonico = 'COA1L' ;"
                Low = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

                ReDim TempVetBytes(3)

                TempVetBytes(0) = CByte(Low Mod 256)
                TempVetBytes(1) = CByte(Low \ 256)
                TempVetBytes(2) = CByte(High Mod 256)
                TempVetBytes(3) = CByte(High \ 256)

                FunBln_Convert_4BytesToFloat(TempVetBytes, Value)
                txtCoef_a_Aten.Text = Value
                '---------------------------------------------------------------------------


            ElseIf SSPAMaxMinLin = 1 Then

                '-------------------------------------- COEF. C -------------------- 
                sSql = "SELECT * FROM [" & NomeEquipamento & "_Config] WHERE Mnemonico = 'COC1H' ;"
                ' Type 1 loads C, B and A. The D and E boxes are not touched, so they keep
                ' whatever text they showed before.
                High = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

                sSql = "SELECT * FROM [" & NomeEquipamento & "_Config] WHERE Mnemonico = 'COC1L' ;"
                Low = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

                ReDim TempVetBytes(3)

                TempVetBytes(0) = CByte(Low Mod 256)
                TempVetBytes(1) = CByte(Low \ 256)
                TempVetBytes(2) = CByte(High Mod 256)
                TempVetBytes(3) = CByte(High \ 256)

                FunBln_Convert_4BytesToFloat(TempVetBytes, Value)
                txtCoef_c_Aten.Text = Value
                '---------------------------------------------------------------------------

                '-------------------------------------- COEF. B -------------------- 
                sSql = "SELECT * FROM [" & NomeEquipamento & "_Config] WHERE Mnemonico = 'COB1H' ;"
                High = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

                sSql = "SELECT * FROM [" & NomeEquipamento & "_Config] WHERE Mnemonico = 'COB1L' ;"
                Low = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

                ReDim TempVetBytes(3)

                TempVetBytes(0) = CByte(Low Mod 256)
                TempVetBytes(1) = CByte(Low \ 256)
                TempVetBytes(2) = CByte(High Mod 256)
                TempVetBytes(3) = CByte(High \ 256)

                FunBln_Convert_4BytesToFloat(TempVetBytes, Value)
                txtCoef_b_Aten.Text = Value
                '---------------------------------------------------------------------------

                '-------------------------------------- COEF. A -------------------- 
                sSql = "SELECT * FROM [" & NomeEquipamento & "_Config] WHERE Mnemonico = 'COA1H' ;"
                High = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

                sSql = "SELECT * FROM [" & NomeEquipamento & "_Config] WHERE Mnemonico = 'COA1L' ;"
                Low = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

                ReDim TempVetBytes(3)

                TempVetBytes(0) = CByte(Low Mod 256)
                TempVetBytes(1) = CByte(Low \ 256)
                TempVetBytes(2) = CByte(High Mod 256)
                TempVetBytes(3) = CByte(High \ 256)

                FunBln_Convert_4BytesToFloat(TempVetBytes, Value)
                txtCoef_a_Aten.Text = Value
                '---------------------------------------------------------------------------


            ElseIf SSPAMaxMinLin = 2 Then

                '-------------------------------------- COEF. D -------------------- 
                sSql = "SELECT * FROM [" & NomeEquipamento & "_Config] WHERE Mnemonico = 'COD1H' ;"
                ' Type 2 loads D, C, B and A into their boxes; the E box keeps its earlier text.
                High = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

                sSql = "SELECT * FROM [" & NomeEquipamento & "_Config] WHERE Mnemonico = 'COD1L' ;"
                Low = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

                ReDim TempVetBytes(3)

                TempVetBytes(0) = CByte(Low Mod 256)
                TempVetBytes(1) = CByte(Low \ 256)
                TempVetBytes(2) = CByte(High Mod 256)
                TempVetBytes(3) = CByte(High \ 256)

                FunBln_Convert_4BytesToFloat(TempVetBytes, Value)
                txtCoef_d_Aten.Text = Value
                '---------------------------------------------------------------------------

                '-------------------------------------- COEF. C -------------------- 
                sSql = "SELECT * FROM [" & NomeEquipamento & "_Config] WHERE Mnemonico = 'COC1H' ;"
                High = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

                sSql = "SELECT * FROM [" & NomeEquipamento & "_Config] WHERE Mnemonico = 'COC1L' ;"
                Low = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

                ReDim TempVetBytes(3)

                ' The four-byte rebuild is the same for each pair; only the mnemonics and the
                ' target box differ.
                TempVetBytes(0) = CByte(Low Mod 256)
                TempVetBytes(1) = CByte(Low \ 256)
                TempVetBytes(2) = CByte(High Mod 256)
                TempVetBytes(3) = CByte(High \ 256)

                FunBln_Convert_4BytesToFloat(TempVetBytes, Value)
                txtCoef_c_Aten.Text = Value
                '---------------------------------------------------------------------------

                '-------------------------------------- COEF. B -------------------- 
                sSql = "SELECT * FROM [" & NomeEquipamento & "_Config] WHERE Mnemonico = 'COB1H' ;"
                High = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

                sSql = "SELECT * FROM [" & NomeEquipamento & "_Config] WHERE Mnemonico = 'COB1L' ;"
                Low = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

                ReDim TempVetBytes(3)

                TempVetBytes(0) = CByte(Low Mod 256)
                TempVetBytes(1) = CByte(Low \ 256)
                TempVetBytes(2) = CByte(High Mod 256)
                TempVetBytes(3) = CByte(High \ 256)

                FunBln_Convert_4BytesToFloat(TempVetBytes, Value)
                txtCoef_b_Aten.Text = Value
                '---------------------------------------------------------------------------

                '-------------------------------------- COEF. A -------------------- 
                sSql = "SELECT * FROM [" & NomeEquipamento & "_Config] WHERE Mnemonico = 'COA1H' ;"
                High = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

                sSql = "SELECT * FROM [" & NomeEquipamento & "_Config] WHERE Mnemonico = 'COA1L' ;"
                Low = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

                ReDim TempVetBytes(3)

                TempVetBytes(0) = CByte(Low Mod 256)
                TempVetBytes(1) = CByte(Low \ 256)
                TempVetBytes(2) = CByte(High Mod 256)
                TempVetBytes(3) = CByte(High \ 256)

                FunBln_Convert_4BytesToFloat(TempVetBytes, Value)
                txtCoef_a_Aten.Text = Value
                '---------------------------------------------------------------------------

            ElseIf SSPAMaxMinLin = 3 Then

                '-------------------------------------- COEF. E --------------------
                sSql = "SELECT * FROM [" & NomeEquipamento & "_Config] WHERE Mnemonico = 'COE1H' ;"
                ' Type 3 is the only case that refreshes all five boxes, E down to A.
                High = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

                sSql = "SELECT * FROM [" & NomeEquipamento & "_Config] WHERE Mnemonico = 'COE1L' ;"
                Low = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

                ReDim TempVetBytes(3)

                TempVetBytes(0) = CByte(Low Mod 256)
                TempVetBytes(1) = CByte(Low \ 256)
                TempVetBytes(2) = CByte(High Mod 256)
                TempVetBytes(3) = CByte(High \ 256)

                FunBln_Convert_4BytesToFloat(TempVetBytes, Value)
                txtCoef_e_Aten.Text = Value
                '---------------------------------------------------------------------------

                '-------------------------------------- COEF. D -------------------- 
                sSql = "SELECT * FROM [" & NomeEquipamento & "_Config] WHERE Mnemonico = 'COD1H' ;"
                High = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

                sSql = "SELECT * FROM [" & NomeEquipamento & "_Config] WHERE Mnemonico = 'COD1L' ;"
                Low = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

                ReDim TempVetBytes(3)

                TempVetBytes(0) = CByte(Low Mod 256)
                TempVetBytes(1) = CByte(Low \ 256)
                TempVetBytes(2) = CByte(High Mod 256)
                TempVetBytes(3) = CByte(High \ 256)

                FunBln_Convert_4BytesToFloat(TempVetBytes, Value)
                txtCoef_d_Aten.Text = Value
                '---------------------------------------------------------------------------

                '-------------------------------------- COEF. C -------------------- 
                sSql = "SELECT * FROM [" & NomeEquipamento & "_Config] WHERE Mnemonico = 'COC1H' ;"
                ' The C pair is read here after E and D. If an earlier pair overflowed in CByte,
                ' this read is never reached and the C box keeps its old text.
                High = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

                sSql = "SELECT * FROM [" & NomeEquipamento & "_Config] WHERE Mnemonico = 'COC1L' ;"
                Low = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

                ReDim TempVetBytes(3)

                TempVetBytes(0) = CByte(Low Mod 256)
                TempVetBytes(1) = CByte(Low \ 256)
                TempVetBytes(2) = CByte(High Mod 256)
                TempVetBytes(3) = CByte(High \ 256)

                FunBln_Convert_4BytesToFloat(TempVetBytes, Value)
                txtCoef_c_Aten.Text = Value
                '---------------------------------------------------------------------------


                '-------------------------------------- COEF. B -------------------- 
                sSql = "SELECT * FROM [" & NomeEquipamento & "_Config] WHERE Mnemonico = 'COB1H' ;"
                High = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

                sSql = "SELECT * FROM [" & NomeEquipamento & "_Config] WHERE Mnemonico = 'COB1L' ;"
                Low = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

                ReDim TempVetBytes(3)

                TempVetBytes(0) = CByte(Low Mod 256)
                TempVetBytes(1) = CByte(Low \ 256)
                TempVetBytes(2) = CByte(High Mod 256)
                TempVetBytes(3) = CByte(High \ 256)

                FunBln_Convert_4BytesToFloat(TempVetBytes, Value)
                txtCoef_b_Aten.Text = Value
                '---------------------------------------------------------------------------

                '-------------------------------------- COEF. A -------------------- 
                sSql = "SELECT * FROM [" & NomeEquipamento & "_Config] WHERE Mnemonico = 'COA1H' ;"
                High = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

                sSql = "SELECT * FROM [" & NomeEquipamento & "_Config] WHERE Mnemonico = 'COA1L' ;"
                Low = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", sSql, "Mnemonico")

                ReDim TempVetBytes(3)

                TempVetBytes(0) = CByte(Low Mod 256)
                TempVetBytes(1) = CByte(Low \ 256)
                TempVetBytes(2) = CByte(High Mod 256)
                TempVetBytes(3) = CByte(High \ 256)

                FunBln_Convert_4BytesToFloat(TempVetBytes, Value)
                txtCoef_a_Aten.Text = Value
                '---------------------------------------------------------------------------
            End If

            ' Every path that reaches this point without an exception runs RegressaoAtenuacao.
            ' That includes a stored type of -1 or out of range, where no box was refreshed.
            RegressaoAtenuacao()

        Catch ex As Exception
            ' Style 16 shows the critical icon with an OK button. The text is the same whichever
            ' step failed, and the exception's own message is not shown.
            MsgBox("Erro nos Coeficientes do Polinômio.", 16)
        End Try
    End Sub


End Class
