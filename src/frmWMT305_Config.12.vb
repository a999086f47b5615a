' Loads the attenuation calibration polynomial for two channels, the primary one and RF2, from the
' selected equipment's configuration table in Trab.mdb into this form's controls. Each method
' first reads the equation type stored under TEQ1 or TEQ2 and selects the matching entry in its
' type combo box. It then reads only the coefficients that type uses, from E down to A. Every
' coefficient is stored as a high word and a low word under mnemonics ending in H and L; the two
' words are split into four bytes and passed to FunBln_Convert_4BytesToFloat, and the rebuilt
' Single is shown in a text box. After the text boxes are filled, each method calls its own
' regression routine, and neither method depends on the other having run.
Partial Public Class frmWMT305_Config
    Inherits System.Windows.Forms.Form

#Region "MODBUS Function"

    'W_Conf - Atenuacao (Alinhamento Tabela Calibracao)
    Public Sub Sub_AtualizaCoeficientes_ATEN()
        ' Fills the primary attenuation controls. The equation type sets how many coefficients are
        ' read: type 0 reads B and A, type 1 adds C, type 2 adds D and type 3 adds E, and the
        ' higher-order coefficient is always read first. Any exception inside, whether from a
        ' database read, the byte conversion or the regression call, ends the method at the shared
        ' Catch with one generic message. Controls already updated before the failure keep their
        ' new values.
        Try
            Dim intIDEqui As Integer = 0
            Dim strNomeEqui As String = ""
            ' The equipment name obtained here chooses the table that every query below reads. The
            ' table name is the equipment name followed by _Config, wrapped in square brackets.
            Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)
            ' Every "]" is removed from the name because each query wraps the table name in [ ]. A
            ' closing bracket left inside the name would end that identifier early.
            strNomeEqui = Replace(strNomeEqui, "]", "")

            Dim Query As String = ""
            ' Held as a Single because that is what the configuration reader returns. The checks
            ' below compare it to whole numbers exactly, so a stored value such as 1.5 matches
            ' none of them.
            Dim sngTipoEquation As Single = 0

            'W_Conf - TEQ #
            Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'TEQ1' ;"
            ' All reads in this method go to the same file, Trab.mdb, in the application's
            ' database folder. A result of -1 is handled as its own case below. Any other value
            ' outside 0 to 3 leaves the combo box selection unchanged and matches no coefficient
            ' branch, so nothing further is loaded.
            sngTipoEquation = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
            ' The type number maps one to one onto the combo box index; for example, a stored 2
            ' selects index 2.
            If sngTipoEquation <> -1 Then
                If sngTipoEquation = 0 Then
                    cmbTipoEqLinear_ATEN.SelectedIndex = 0
                ElseIf sngTipoEquation = 1 Then
                    cmbTipoEqLinear_ATEN.SelectedIndex = 1
                ElseIf sngTipoEquation = 2 Then
                    cmbTipoEqLinear_ATEN.SelectedIndex = 2
                ElseIf sngTipoEquation = 3 Then
                    cmbTipoEqLinear_ATEN.SelectedIndex = 3
                End If
            Else
                ' On -1 the combo box falls back to index 0, but sngTipoEquation stays -1. Every
                ' coefficient branch below is therefore skipped, the text boxes keep what they
                ' showed before, and RegressaoAtenuacao still runs.
                cmbTipoEqLinear_ATEN.SelectedIndex = 0
            End If

            ' These three values are reused for every coefficient. Each H/L pair overwrites the
            ' previous one, so sngCoef only ever holds the coefficient rebuilt last.
            Dim sngCoefAux1_H As Single = 0
            Dim sngCoefAux1_L As Single = 0
            Dim sngCoef As Single = 0


            ' Type 0 uses two coefficients, B and A. Each higher type reads one more, up to five
            ' for type 3.
            If sngTipoEquation = 0 Then

                'W_Conf - COB1 (Coeficiente B)
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COB1H' ;"
                ' Both words of a coefficient must be read before the conversion. The byte array
                ' takes its two low bytes from the L word and its two high bytes from the H word.
                sngCoefAux1_H = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COB1L' ;"
                sngCoefAux1_L = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                ' Byte order is L low, L high, H low, H high. For example, L = 4660 and H = 16256
                ' give 4660 Mod 256 = 52, 4660 \ 256 = 18, 16256 Mod 256 = 128 and 16256 \ 256 =
                ' 63, so the array is {52, 18, 128, 63}. Every element must fit in a byte, so a
                ' word outside 0 to 65535, including -1, raises an overflow that lands in the
                ' Catch.
                FunBln_Convert_4BytesToFloat(New Byte() {sngCoefAux1_L Mod 256, sngCoefAux1_L \ 256, sngCoefAux1_H Mod 256, sngCoefAux1_H \ 256}, sngCoef)
                ' The Single is written to the text box through an implicit conversion to a
                ' string.
                txtCoef_b_Aten.Text = sngCoef

                'W_Conf - COA1 (Coeficiente A)
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COA1H' ;"
                sngCoefAux1_H = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COA1L' ;"
                sngCoefAux1_L = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                FunBln_Convert_4BytesToFloat(New Byte() {sngCoefAux1_L Mod 256, sngCoefAux1_L \ 256, sngCoefAux1_H Mod 256, sngCoefAux1_H \ 256}, sngCoef)
                ' Coefficient A is the last one read in every branch, so it is the final value
                ' left in sngCoef before the regression call.
                txtCoef_a_Aten.Text = sngCoef

            ElseIf sngTipoEquation = 1 Then

                'W_Conf - COC1 (Coeficiente C)
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COC1H' ;"
                ' For type 1, C is read ahead of B and A, using the same H/L rebuild as the type 0
                ' blocks.
                sngCoefAux1_H = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COC1L' ;"
                sngCoefAux1_L = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                FunBln_Convert_4BytesToFloat(New Byte() {sngCoefAux1_L Mod 256, sngCoefAux1_L \ 256, sngCoefAux1_H Mod 256, sngCoefAux1_H \ 256}, sngCoef)
                txtCoef_c_Aten.Text = sngCoef

                'W_Conf - COB1 (Coeficiente B)
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COB1H' ;"
                sngCoefAux1_H = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COB1L' ;"
                sngCoefAux1_L = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                FunBln_Convert_4BytesToFloat(New Byte() {sngCoefAux1_L Mod 256, sngCoefAux1_L \ 256, sngCoefAux1_H Mod 256, sngCoefAux1_H \ 256}, sngCoef)
                txtCoef_b_Aten.Text = sngCoef

                'W_Conf - COA1 (Coeficiente A)
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COA1H' ;"
                sngCoefAux1_H = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COA1L' ;"
                sngCoefAux1_L = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                FunBln_Convert_4BytesToFloat(New Byte() {sngCoefAux1_L Mod 256, sngCoefAux1_L \ 256, sngCoefAux1_H Mod 256, sngCoefAux1_H \ 256}, sngCoef)
                txtCoef_a_Aten.Text = sngCoef

            ElseIf sngTipoEquation = 2 Then

                'W_Conf - COD1 (Coeficiente D)
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COD1H' ;"
                ' Type 2 reads D, C, B and A. The blocks for C, B and A repeat those of type 1
                ' line for line, so a change to one coefficient's mnemonic or text box has to be
                ' made in every branch that reads it.
                sngCoefAux1_H = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COD1L' ;"
                sngCoefAux1_L = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                FunBln_Convert_4BytesToFloat(New Byte() {sngCoefAux1_L Mod 256, sngCoefAux1_L \ 256, sngCoefAux1_H Mod 256, sngCoefAux1_H \ 256}, sngCoef)
                txtCoef_d_Aten.Text = sngCoef

                'W_Conf - COC1 (Coeficiente C)
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COC1H' ;"
                sngCoefAux1_H = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COC1L' ;"
                sngCoefAux1_L = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                FunBln_Convert_4BytesToFloat(New Byte() {sngCoefAux1_L Mod 256, sngCoefAux1_L \ 256, sngCoefAux1_H Mod 256, sngCoefAux1_H \ 256}, sngCoef)
                txtCoef_c_Aten.Text = sngCoef

                'W_Conf - COB1 (Coeficiente B)
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COB1H' ;"
                sngCoefAux1_H = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COB1L' ;"
                sngCoefAux1_L = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                FunBln_Convert_4BytesToFloat(New Byte() {sngCoefAux1_L Mod 256, sngCoefAux1_L \ 256, sngCoefAux1_H Mod 256, sngCoefAux1_H \ 256}, sngCoef)
                txtCoef_b_Aten.Text = sngCoef

                'W_Conf - COA1 (Coeficiente A)
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COA1H' ;"
                sngCoefAux1_H = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COA1L' ;"
                sngCoefAux1_L = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                FunBln_Convert_4BytesToFloat(New Byte() {sngCoefAux1_L Mod 256, sngCoefAux1_L \ 256, sngCoefAux1_H Mod 256, sngCoefAux1_H \ 256}, sngCoef)
                txtCoef_a_Aten.Text = sngCoef

            ElseIf sngTipoEquation = 3 Then

                'W_Conf - COE1 (Coeficiente E)
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COE1H' ;"
                ' Type 3 is the only branch that fills the E text box. It reads all five
                ' coefficients, from E down to A.
                sngCoefAux1_H = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COE1L' ;"
                sngCoefAux1_L = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                FunBln_Convert_4BytesToFloat(New Byte() {sngCoefAux1_L Mod 256, sngCoefAux1_L \ 256, sngCoefAux1_H Mod 256, sngCoefAux1_H \ 256}, sngCoef)
                txtCoef_e_Aten.Text = sngCoef

                'W_Conf - COD1 (Coeficiente D)
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COD1H' ;"
                sngCoefAux1_H = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COD1L' ;"
                sngCoefAux1_L = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                FunBln_Convert_4BytesToFloat(New Byte() {sngCoefAux1_L Mod 256, sngCoefAux1_L \ 256, sngCoefAux1_H Mod 256, sngCoefAux1_H \ 256}, sngCoef)
                txtCoef_d_Aten.Text = sngCoef

                'W_Conf - COC1 (Coeficiente C)
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COC1H' ;"
                sngCoefAux1_H = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COC1L' ;"
                sngCoefAux1_L = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                FunBln_Convert_4BytesToFloat(New Byte() {sngCoefAux1_L Mod 256, sngCoefAux1_L \ 256, sngCoefAux1_H Mod 256, sngCoefAux1_H \ 256}, sngCoef)
                txtCoef_c_Aten.Text = sngCoef

                'W_Conf - COB1 (Coeficiente B)
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COB1H' ;"
                sngCoefAux1_H = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COB1L' ;"
                sngCoefAux1_L = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                FunBln_Convert_4BytesToFloat(New Byte() {sngCoefAux1_L Mod 256, sngCoefAux1_L \ 256, sngCoefAux1_H Mod 256, sngCoefAux1_H \ 256}, sngCoef)
                txtCoef_b_Aten.Text = sngCoef

                'W_Conf - COA1 (Coeficiente A)
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COA1H' ;"
                sngCoefAux1_H = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COA1L' ;"
                sngCoefAux1_L = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                FunBln_Convert_4BytesToFloat(New Byte() {sngCoefAux1_L Mod 256, sngCoefAux1_L \ 256, sngCoefAux1_H Mod 256, sngCoefAux1_H \ 256}, sngCoef)
                txtCoef_a_Aten.Text = sngCoef

            End If

            ' The regression is called after every branch, including when no branch matched. It
            ' sits inside the Try, so an error it raises produces the same coefficient message.
            Call RegressaoAtenuacao()

        Catch ex As Exception
            ' The message is the only sign of failure. The exception itself is dropped and the
            ' method returns normally to its caller.
            MsgBox("Erro nos Coeficientes do Polinômio.", MsgBoxStyle.Critical)
        End Try
    End Sub


    ''' <summary>
    ''' Same steps as Sub_AtualizaCoeficientes_ATEN, but for the RF2 channel. The mnemonics end in 2
    ''' instead of 1 (TEQ2, COB2H, COA2L and so on), the results go to the _RF2 controls, and
    ''' RegressaoAtenuacao_RF2 runs at the end. The two methods share no code beyond the helpers
    ''' they call, so any change to the branch logic or the byte order in one must be mirrored in
    ''' the other.
    ''' </summary>
    Public Sub Sub_AtualizaCoeficientes_ATEN_RF2()
        Try
            Dim intIDEqui As Integer = 0
            Dim strNomeEqui As String = ""
            Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)
            ' As in the primary channel, any "]" is removed so the name cannot end the bracketed
            ' table identifier in the queries below early.
            strNomeEqui = Replace(strNomeEqui, "]", "")

            Dim Query As String = ""
            Dim sngTipoEquation As Single = 0

            'W_Conf - TEQ #
            Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'TEQ2' ;"
            ' TEQ2 holds the RF2 equation type. As with TEQ1, -1 sets the combo box to index 0 and
            ' skips every coefficient branch, and any other value outside 0 to 3 changes neither
            ' the combo box nor the text boxes.
            sngTipoEquation = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
            If sngTipoEquation <> -1 Then
                If sngTipoEquation = 0 Then
                    cmbTipoEqLinear_ATEN_RF2.SelectedIndex = 0
                ElseIf sngTipoEquation = 1 Then
                    cmbTipoEqLinear_ATEN_RF2.SelectedIndex = 1
                ElseIf sngTipoEquation = 2 Then
                    cmbTipoEqLinear_ATEN_RF2.SelectedIndex = 2
                ElseIf sngTipoEquation = 3 Then
                    cmbTipoEqLinear_ATEN_RF2.SelectedIndex = 3
                End If
            Else
                cmbTipoEqLinear_ATEN_RF2.SelectedIndex = 0
            End If

            ' These values are scratch values overwritten by each coefficient in turn, as in the
            ' primary channel.
            Dim sngCoefAux1_H As Single = 0
            Dim sngCoefAux1_L As Single = 0
            Dim sngCoef As Single = 0



            ' The branches mirror the primary channel: type 0 reads B and A, and each higher type
            ' adds one leading coefficient.
            If sngTipoEquation = 0 Then

                'W_Conf - COB2 (Coeficiente B)
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COB2H' ;"
                sngCoefAux1_H = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COB2L' ;"
                sngCoefAux1_L = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                ' The byte layout is the same as the primary channel, low word first, so the same
                ' 0 to 65535 range applies to both stored words. A value outside that range sends
                ' control to the Catch.
                FunBln_Convert_4BytesToFloat(New Byte() {sngCoefAux1_L Mod 256, sngCoefAux1_L \ 256, sngCoefAux1_H Mod 256, sngCoefAux1_H \ 256}, sngCoef)
                txtCoef_b_Aten_RF2.Text = sngCoef

                'W_Conf - COA2 (Coeficiente A)
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COA2H' ;"
                sngCoefAux1_H = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COA2L' ;"
                sngCoefAux1_L = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                FunBln_Convert_4BytesToFloat(New Byte() {sngCoefAux1_L Mod 256, sngCoefAux1_L \ 256, sngCoefAux1_H Mod 256, sngCoefAux1_H \ 256}, sngCoef)
                txtCoef_a_Aten_RF2.Text = sngCoef

            ElseIf sngTipoEquation = 1 Then

                'W_Conf - COC2 (Coeficiente C)
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COC2H' ;"
                ' For type 1, C is added ahead of B and A, written to the RF2 text box for C.
                sngCoefAux1_H = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COC2L' ;"
                sngCoefAux1_L = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                FunBln_Convert_4BytesToFloat(New Byte() {sngCoefAux1_L Mod 256, sngCoefAux1_L \ 256, sngCoefAux1_H Mod 256, sngCoefAux1_H \ 256}, sngCoef)
                txtCoef_c_Aten_RF2.Text = sngCoef

                'W_Conf - COB2 (Coeficiente B)
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COB2H' ;"
                sngCoefAux1_H = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COB2L' ;"
                sngCoefAux1_L = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                FunBln_Convert_4BytesToFloat(New Byte() {sngCoefAux1_L Mod 256, sngCoefAux1_L \ 256, sngCoefAux1_H Mod 256, sngCoefAux1_H \ 256}, sngCoef)
                txtCoef_b_Aten_RF2.Text = sngCoef

                'W_Conf - COA2 (Coeficiente A)
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COA2H' ;"
                sngCoefAux1_H = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COA2L' ;"
                sngCoefAux1_L = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                FunBln_Convert_4BytesToFloat(New Byte() {sngCoefAux1_L Mod 256, sngCoefAux1_L \ 256, sngCoefAux1_H Mod 256, sngCoefAux1_H \ 256}, sngCoef)
                txtCoef_a_Aten_RF2.Text = sngCoef

            ElseIf sngTipoEquation = 2 Then

                'W_Conf - COD2 (Coeficiente D)
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COD2H' ;"
                ' Type 2 reads D, C, B and A into the RF2 text boxes, in descending order.
                sngCoefAux1_H = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COD2L' ;"
                sngCoefAux1_L = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                FunBln_Convert_4BytesToFloat(New Byte() {sngCoefAux1_L Mod 256, sngCoefAux1_L \ 256, sngCoefAux1_H Mod 256, sngCoefAux1_H \ 256}, sngCoef)
                txtCoef_d_Aten_RF2.Text = sngCoef

                'W_Conf - COC2 (Coeficiente C)
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COC2H' ;"
                sngCoefAux1_H = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COC2L' ;"
                sngCoefAux1_L = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                FunBln_Convert_4BytesToFloat(New Byte() {sngCoefAux1_L Mod 256, sngCoefAux1_L \ 256, sngCoefAux1_H Mod 256, sngCoefAux1_H \ 256}, sngCoef)
                txtCoef_c_Aten_RF2.Text = sngCoef

                'W_Conf - COB2 (Coeficiente B)
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COB2H' ;"
                sngCoefAux1_H = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COB2L' ;"
                sngCoefAux1_L = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                FunBln_Convert_4BytesToFloat(New Byte() {sngCoefAux1_L Mod 256, sngCoefAux1_L \ 256, sngCoefAux1_H Mod 256, sngCoefAux1_H \ 256}, sngCoef)
                txtCoef_b_Aten_RF2.Text = sngCoef

                'W_Conf - COA2 (Coeficiente A)
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COA2H' ;"
                sngCoefAux1_H = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COA2L' ;"
                sngCoefAux1_L = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                FunBln_Convert_4BytesToFloat(New Byte() {sngCoefAux1_L Mod 256, sngCoefAux1_L \ 256, sngCoefAux1_H Mod 256, sngCoefAux1_H \ 256}, sngCoef)
                txtCoef_a_Aten_RF2.Text = sngCoef

            ElseIf sngTipoEquation = 3 Then

                'W_Conf - COE2 (Coeficiente E)
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COE2H' ;"
                ' Only type 3 fills txtCoef_e_Aten_RF2. It reads all five RF2 coefficients, from E
                ' down to A.
                sngCoefAux1_H = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COE2L' ;"
                sngCoefAux1_L = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                FunBln_Convert_4BytesToFloat(New Byte() {sngCoefAux1_L Mod 256, sngCoefAux1_L \ 256, sngCoefAux1_H Mod 256, sngCoefAux1_H \ 256}, sngCoef)
                txtCoef_e_Aten_RF2.Text = sngCoef

                'W_Conf - COD2 (Coeficiente D)
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COD2H' ;"
                sngCoefAux1_H = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COD2L' ;"
                sngCoefAux1_L = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                FunBln_Convert_4BytesToFloat(New Byte() {sngCoefAux1_L Mod 256, sngCoefAux1_L \ 256, sngCoefAux1_H Mod 256, sngCoefAux1_H \ 256}, sngCoef)
                txtCoef_d_Aten_RF2.Text = sngCoef

                'W_Conf - COC2 (Coeficiente C)
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COC2H' ;"
                sngCoefAux1_H = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COC2L' ;"
                sngCoefAux1_L = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                FunBln_Convert_4BytesToFloat(New Byte() {sngCoefAux1_L Mod 256, sngCoefAux1_L \ 256, sngCoefAux1_H Mod 256, sngCoefAux1_H \ 256}, sngCoef)
                txtCoef_c_Aten_RF2.Text = sngCoef

                'W_Conf - COB2 (Coeficiente B)
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COB2H' ;"
                sngCoefAux1_H = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COB2L' ;"
                sngCoefAux1_L = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                FunBln_Convert_4BytesToFloat(New Byte() {sngCoefAux1_L Mod 256, sngCoefAux1_L \ 256, sngCoefAux1_H Mod 256, sngCoefAux1_H \ 256}, sngCoef)
                txtCoef_b_Aten_RF2.Text = sngCoef

                'W_Conf - COA2 (Coeficiente A)
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COA2H' ;"
                sngCoefAux1_H = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                Query = "SELECT * FROM [" + strNomeEqui + "_Config] WHERE Mnemonico = 'COA2L' ;"
                sngCoefAux1_L = MDBFunSng_GetValueFromConfig(Mod_General.gstrAppPathDB & "Trab.mdb", Query, "Mnemonico")
                FunBln_Convert_4BytesToFloat(New Byte() {sngCoefAux1_L Mod 256, sngCoefAux1_L \ 256, sngCoefAux1_H Mod 256, sngCoefAux1_H \ 256}, sngCoef)
                txtCoef_a_Aten_RF2.Text = sngCoef

            End If

            ' Runs whether or not a branch matched, including after the -1 fallback, and any
            ' exception it raises is caught below.
            Call RegressaoAtenuacao_RF2()
        Catch ex As Exception
            ' This is the same text as the primary channel's message, so the message alone does
            ' not show which channel failed.
            MsgBox("Erro nos Coeficientes do Polinômio.", MsgBoxStyle.Critical)
        End Try
    End Sub

#End Region

End Class
