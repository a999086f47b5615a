' Loads the calibration polynomial saved for the current equipment from Trab.mdb into the form's
' _DEF equation-type combo box and _Def coefficient text boxes. The value under mnemonic TEQ1
' picks both the combo entry and how many coefficients are read: type 0 reads b and a, and each
' higher type adds one more, up to e for type 3. Each coefficient is stored as two 16-bit words in
' rows whose mnemonics end in H and L. The two words are split into four bytes and converted to a
' float before the value goes into its text box. RegressaoDefasagem runs only after every read
' succeeds; any exception skips it and shows one error message.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class frmWMT305_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The order is fixed: the type is read first because it decides which coefficient rows are
    ''' queried, and RegressaoDefasagem runs last so it sees the combo and text boxes already
    ''' filled.
    ''' </summary>
    Public Sub Sub_AtualizaCoeficientes_DEF()

        ' The single Try covers the table lookup, every query, each byte conversion and the final
        ' regression call, so the first failure stops all later steps.
        Try

            Dim intID_Equip As Integer
            Dim strNomeTabelaEquipto As String = ""
            ' The equipment name returned here becomes the prefix of the config table, so
            ' equipment "X" is read from table [X_Config] in every query below.
            Call Mod_Comm.Sub_GetIDandNomeEqui(intID_Equip, strNomeTabelaEquipto)


            Dim strSql As String = ""
            Dim sngTipoEquacao1 As Single = 0


            ' The table name is joined into the SQL inside square brackets, which lets names that
            ' contain spaces still form a valid table reference.
            strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'TEQ1' "
            strSql = strSql & ";"
            ' The whole method treats -1 from this lookup as "no usable type", as the test below
            ' shows.
            sngTipoEquacao1 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            ' Types 0 to 3 map directly to combo indices 0 to 3. Any other value that is not -1,
            ' such as 4, leaves the combo selection unchanged.
            If (sngTipoEquacao1 <> -1) Then
                If sngTipoEquacao1 = 0 Then
                    cmbTipoEqLinear_DEF.SelectedIndex = 0
                ElseIf sngTipoEquacao1 = 1 Then
                    cmbTipoEqLinear_DEF.SelectedIndex = 1
                ElseIf sngTipoEquacao1 = 2 Then
                    cmbTipoEqLinear_DEF.SelectedIndex = 2
                ElseIf sngTipoEquacao1 = 3 Then
                    cmbTipoEqLinear_DEF.SelectedIndex = 3
                End If

            Else
                ' With -1 the combo falls back to index 0, but the If below compares against 0,
                ' not the combo, so no coefficients are loaded and the text boxes keep their old
                ' contents.
                cmbTipoEqLinear_DEF.SelectedIndex = 0
            End If

            ' These two variables are reused scratch values: sngCoef_b_1 always holds the H word
            ' and sngCoef_a_1 the L word of whichever coefficient is being read, whatever its
            ' letter.
            Dim sngCoef_a_1 As Single = 0
            Dim sngCoef_b_1 As Single = 0

            ' Despite its prefix this is a Single, and it receives each converted coefficient in
            ' turn.
            Dim intValorEquat1 As Single = 0


            ' Each branch fills only its own coefficients, highest letter first. Type 0 writes b
            ' and a and leaves the c, d and e boxes as they were.
            If sngTipoEquacao1 = 0 Then

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COB1H' "
                strSql = strSql & ";"
                sngCoef_b_1 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COB1L' "
                strSql = strSql & ";"
                sngCoef_a_1 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                ' The bytes go low word first and low byte first: {L Mod 256, L \ 256, H Mod 256,
                ' H \ 256}. For example, L = 4660 and H = 513 give {52, 18, 1, 2}. With Option
                ' Strict Off each Single result is narrowed to Byte implicitly. A word above 65535
                ' makes \ 256 exceed 255, which overflows and ends up in the Catch.
                Call FunBln_Convert_4BytesToFloat(New Byte() {(sngCoef_a_1 Mod 256), (sngCoef_a_1 \ 256), (sngCoef_b_1 Mod 256), (sngCoef_b_1 \ 256)}, intValorEquat1)

                ' The Single is assigned straight to Text, so it is shown in the current culture's
                ' default number format.
                txtCoef_b_Def.Text = intValorEquat1

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COA1H' "
                strSql = strSql & ";"
                sngCoef_b_1 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COA1L' "
                strSql = strSql & ";"
                sngCoef_a_1 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                Call FunBln_Convert_4BytesToFloat(New Byte() {(sngCoef_a_1 Mod 256), (sngCoef_a_1 \ 256), (sngCoef_b_1 Mod 256), (sngCoef_b_1 \ 256)}, intValorEquat1)

                txtCoef_a_Def.Text = intValorEquat1

            ElseIf sngTipoEquacao1 = 1 Then

                ' Type 1 adds coefficient c before repeating the b and a reads used by type 0.
                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COC1H' "
                strSql = strSql & ";"
                sngCoef_b_1 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COC1L' "
                strSql = strSql & ";"
                sngCoef_a_1 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                Call FunBln_Convert_4BytesToFloat(New Byte() {(sngCoef_a_1 Mod 256), (sngCoef_a_1 \ 256), (sngCoef_b_1 Mod 256), (sngCoef_b_1 \ 256)}, intValorEquat1)

                txtCoef_c_Def.Text = intValorEquat1


                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COB1H' "
                strSql = strSql & ";"
                sngCoef_b_1 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COB1L' "
                strSql = strSql & ";"
                sngCoef_a_1 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                Call FunBln_Convert_4BytesToFloat(New Byte() {(sngCoef_a_1 Mod 256), (sngCoef_a_1 \ 256), (sngCoef_b_1 Mod 256), (sngCoef_b_1 \ 256)}, intValorEquat1)

                txtCoef_b_Def.Text = intValorEquat1

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COA1H' "
                strSql = strSql & ";"
                sngCoef_b_1 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COA1L' "
                strSql = strSql & ";"
                sngCoef_a_1 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                Call FunBln_Convert_4BytesToFloat(New Byte() {(sngCoef_a_1 Mod 256), (sngCoef_a_1 \ 256), (sngCoef_b_1 Mod 256), (sngCoef_b_1 \ 256)}, intValorEquat1)

                txtCoef_a_Def.Text = intValorEquat1

            ElseIf sngTipoEquacao1 = 2 Then

                ' Type 2 adds d, then repeats the c, b and a reads of type 1 in the same order.
                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COD1H' "
                strSql = strSql & ";"
                sngCoef_b_1 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COD1L' "
                strSql = strSql & ";"
                sngCoef_a_1 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                Call FunBln_Convert_4BytesToFloat(New Byte() {(sngCoef_a_1 Mod 256), (sngCoef_a_1 \ 256), (sngCoef_b_1 Mod 256), (sngCoef_b_1 \ 256)}, intValorEquat1)

                txtCoef_d_Def.Text = intValorEquat1


                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COC1H' "
                strSql = strSql & ";"
                sngCoef_b_1 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COC1L' "
                strSql = strSql & ";"
                sngCoef_a_1 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                Call FunBln_Convert_4BytesToFloat(New Byte() {(sngCoef_a_1 Mod 256), (sngCoef_a_1 \ 256), (sngCoef_b_1 Mod 256), (sngCoef_b_1 \ 256)}, intValorEquat1)

                txtCoef_c_Def.Text = intValorEquat1


                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COB1H' "
                strSql = strSql & ";"
                sngCoef_b_1 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COB1L' "
                strSql = strSql & ";"
                sngCoef_a_1 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                Call FunBln_Convert_4BytesToFloat(New Byte() {(sngCoef_a_1 Mod 256), (sngCoef_a_1 \ 256), (sngCoef_b_1 Mod 256), (sngCoef_b_1 \ 256)}, intValorEquat1)

                txtCoef_b_Def.Text = intValorEquat1

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COA1H' "
                strSql = strSql & ";"
                sngCoef_b_1 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COA1L' "
                strSql = strSql & ";"
                sngCoef_a_1 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                Call FunBln_Convert_4BytesToFloat(New Byte() {(sngCoef_a_1 Mod 256), (sngCoef_a_1 \ 256), (sngCoef_b_1 Mod 256), (sngCoef_b_1 \ 256)}, intValorEquat1)

                txtCoef_a_Def.Text = intValorEquat1
            ElseIf sngTipoEquacao1 = 3 Then

                ' Type 3 is the largest case and reads all five coefficients, from e down to a.
                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COE1H' "
                strSql = strSql & ";"
                sngCoef_b_1 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COE1L' "
                strSql = strSql & ";"
                sngCoef_a_1 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                Call FunBln_Convert_4BytesToFloat(New Byte() {(sngCoef_a_1 Mod 256), (sngCoef_a_1 \ 256), (sngCoef_b_1 Mod 256), (sngCoef_b_1 \ 256)}, intValorEquat1)

                txtCoef_e_Def.Text = intValorEquat1


                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COD1H' "
                strSql = strSql & ";"
                sngCoef_b_1 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COD1L' "
                strSql = strSql & ";"
                sngCoef_a_1 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                Call FunBln_Convert_4BytesToFloat(New Byte() {(sngCoef_a_1 Mod 256), (sngCoef_a_1 \ 256), (sngCoef_b_1 Mod 256), (sngCoef_b_1 \ 256)}, intValorEquat1)

                ' Except for the row names and the target text box, each coefficient read repeats
                ' the same pattern, so a change to storage or byte order must be made in every
                ' block.
                txtCoef_d_Def.Text = intValorEquat1

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COC1H' "
                strSql = strSql & ";"
                sngCoef_b_1 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COC1L' "
                strSql = strSql & ";"
                sngCoef_a_1 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                Call FunBln_Convert_4BytesToFloat(New Byte() {(sngCoef_a_1 Mod 256), (sngCoef_a_1 \ 256), (sngCoef_b_1 Mod 256), (sngCoef_b_1 \ 256)}, intValorEquat1)

                txtCoef_c_Def.Text = intValorEquat1


                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COB1H' "
                strSql = strSql & ";"
                sngCoef_b_1 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COB1L' "
                strSql = strSql & ";"
                sngCoef_a_1 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                Call FunBln_Convert_4BytesToFloat(New Byte() {(sngCoef_a_1 Mod 256), (sngCoef_a_1 \ 256), (sngCoef_b_1 Mod 256), (sngCoef_b_1 \ 256)}, intValorEquat1)

                txtCoef_b_Def.Text = intValorEquat1

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COA1H' "
                strSql = strSql & ";"
                sngCoef_b_1 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                strSql = "SELECT * FROM [" & strNomeTabelaEquipto & "_Config] WHERE Mnemonico = 'COA1L' "
                strSql = strSql & ";"
                sngCoef_a_1 = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")

                Call FunBln_Convert_4BytesToFloat(New Byte() {(sngCoef_a_1 Mod 256), (sngCoef_a_1 \ 256), (sngCoef_b_1 Mod 256), (sngCoef_b_1 \ 256)}, intValorEquat1)

                txtCoef_a_Def.Text = intValorEquat1
            End If


            ' This call is reached only when all reads and conversions above succeed, even when no
            ' branch ran because the type was -1 or out of range.
            RegressaoDefasagem()

        Catch ex As Exception


            ' The exception is not rethrown or logged, so callers never learn of the failure, and
            ' any text boxes filled before the error keep their new values.
            MsgBox("Erro nos Coeficientes do Polinômio.", MsgBoxStyle.Critical)

        End Try


    End Sub

End Class
