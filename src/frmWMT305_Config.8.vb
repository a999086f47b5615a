' Partial form code that edits the RF1 and RF2 calibration tables (reading versus Brix) in
' DataGridViews, fits and saves polynomial curves, and sends single registers and data-logger
' commands to the device. Table points and curve coefficients move between the grids and the
' _Config store through MDBFunSng_GetValorConfigWMT305 and MDBFunInt_UpdateConfigWMT305, with
' negative points kept as 16-bit words. Register reads and writes are only queued by
' Sub_EnviaRegistroWMT305 as frames in gAsyncCmmdSend. Sub_MostraLeituraWMT305,
' Sub_MostraEscritaWMT305 or FunBln_BaixarDataLogger later receive such a frame, and the replies
' are stored in the equipment's _Modbus table, which the read buttons display from. The
' data-logger download runs on a BackgroundWorker that fills a new .Log database while frmMain's
' polling timer is off.
Option Compare Text

Imports System.Math
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.Win32

Partial Public Class frmWMT305_Config
    Inherits System.Windows.Forms.Form

    Private Sub optCurvaRF2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' Refits the RF1 phase-shift curve whenever the degree changes and decides whether it may be
    ''' saved. RegressaoDefasagem runs first, and ffase (readings) and fbrix_fase (Brix) are then
    ''' the points fitted here, so the fit sees whatever that call left in them. Every exit path
    ''' sets cmdSalvarCurvaDEFA: it is enabled only when the fit succeeds and EhBiunivoca accepts
    ''' it, and an exception anywhere on the way disables it.
    ''' </summary>
    Private Sub cmbTipoEqLinear_DEF_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbTipoEqLinear_DEF.SelectedIndexChanged
        Try


            RegressaoDefasagem()

            ' At least two readings are needed. With none or one, save stays disabled and the
            ' label is shown with whatever text it last held.
            If (ffase Is Nothing) OrElse (ffase.Length < 2) Then

                ' Então não podemos calcular e não podemos configurar como bi-unívoca.

                Me.cmdSalvarCurvaDEFA.Enabled = False

                Me.lblNaoBiunivoca_DEF_RF1.Visible = True
                Return
            End If


            ' Combo index 0..3 maps to degree 1..4, matching the four layouts in
            ' ConfigTipoEquacaoDEF; for example, index 2 fits a cubic. MathNet's Fit.Polynomial
            ' returns the coefficients lowest power first, so coefsDEF(0) is the constant term,
            ' and QR solves the least-squares system.
            Dim grauPolinomio As Integer = cmbTipoEqLinear_DEF.SelectedIndex + 1
            Dim coefsDEF As Double() = MathNet.Numerics.Fit.Polynomial(ffase, fbrix_fase, grauPolinomio, MathNet.Numerics.LinearRegression.DirectRegressionMethod.QR)


            ' A NaN in any coefficient rejects the curve before the one-to-one test is tried.
            If (coefsDEF Is Nothing) OrElse (coefsDEF.Any(Function(c) Double.IsNaN(c))) Then

                ' Seleção manual. Não pode ser calculada, então avisamos e desabilitamos o salvamento

                Me.cmdSalvarCurvaDEFA.Enabled = False

                MsgBox("Não foi possível calcular uma curva de grau " & grauPolinomio & " com os pontos fornecidos.", vbExclamation, "Cálculo Inválido")

                With Me.lblNaoBiunivoca_DEF_RF1
                    .Text = "CÁLCULO INVÁLIDO"
                    .Visible = True
                    .ForeColor = System.Drawing.Color.Red
                    .Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
                End With

                Return

            End If

            ' The one-to-one test covers only the span of the measured readings: with ffase = {10,
            ' 25, 40}, EhBiunivoca gets 10 and 40.
            Dim minLeitura As Double = ffase.Min()
            Dim maxLeitura As Double = ffase.Max()

            If EhBiunivoca(coefsDEF, minLeitura, maxLeitura) Then

                Me.cmdSalvarCurvaDEFA.Enabled = True
                Me.lblNaoBiunivoca_DEF_RF1.Visible = False


            Else

                ' Seleção manual. Não pode ser calculada, então avisamos e desabilitamos o salvamento

                Me.cmdSalvarCurvaDEFA.Enabled = False


                MsgBox("A curva de grau " & grauPolinomio & " selecionada manualmente não é unívoca e não pode ser salva.", vbExclamation, "Seleção Inválida")

                With Me.lblNaoBiunivoca_DEF_RF1
                    .Text = "CURVA INVÁLIDA"
                    .Visible = True
                    .ForeColor = System.Drawing.Color.Red
                    .Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
                End With

            End If


        Catch ex As Exception

            ' An exception from the regression, the fit or the test ends here. It leaves save
            ' disabled and the label in the same red bold style as the other failures.
            MsgBox("Ocorreu um erro ao recalcular a curva: " & ex.Message, vbCritical, "Erro")

            Me.cmdSalvarCurvaDEFA.Enabled = False

            With Me.lblNaoBiunivoca_DEF_RF1
                .Text = "ERRO NO CÁLCULO"
                .Visible = True
                .ForeColor = System.Drawing.Color.Red
                .Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
            End With

        End Try
    End Sub

    ''' <summary>
    ''' Coefficients are stored only when the phase-shift signal option is chosen for RF1. The table
    ''' points are written by FunBln_SaveDBGridValueLinDEF in either case.
    ''' </summary>
    Private Sub cmdSalvarCurvaDEFA_Click(sender As System.Object, e As System.EventArgs) Handles cmdSalvarCurvaDEFA.Click
        Dim escreveu As Boolean

        If optSinalDefasagem_RF1.Checked = True Then
            MsgBox("A opção de usar Defasagem está habilitada. Os coeficientes serão aramazenados na curva RF1", MsgBoxStyle.Exclamation)
            Call Sub_SalvaCoeficientesDEFA()
        Else
            MsgBox("A opção de usar Atenuação está habilitada. Os coeficientes Não serão aramazenados na curva RF1", MsgBoxStyle.Critical)
        End If


        escreveu = FunBln_SaveDBGridValueLinDEF(0) ' so usa o CH1

    End Sub

    ''' <summary>
    ''' Clears all six boxes, R² included, then shows only the coefficient boxes the chosen degree
    ''' uses. Index 0 shows a and b, and each higher index adds the next letter, up to a..e at index
    ''' 3. The equation label follows the same index. An index outside 0..3, such as -1 with nothing
    ''' selected, still clears the boxes but leaves visibility and the label as they were.
    ''' </summary>
    Public Sub ConfigTipoEquacaoDEF()


        ' zerando o conteudo das caixas de texto
        Me.txtCoefR2_Def.Text = ""
        Me.txtCoef_e_Def.Text = ""
        Me.txtCoef_d_Def.Text = ""
        Me.txtCoef_c_Def.Text = ""
        Me.txtCoef_b_Def.Text = ""
        Me.txtCoef_a_Def.Text = ""

        '*******************************************************


        If Me.cmbTipoEqLinear_DEF.SelectedIndex = 0 Then
            '-----------------------------------------------
            Me.txtCoef_e_Def.Visible = False
            Me.lblCoef_E.Visible = False
            '-----------------------------------------------
            Me.txtCoef_d_Def.Visible = False
            Me.lblCoef_D.Visible = False
            '-----------------------------------------------
            Me.txtCoef_c_Def.Visible = False
            Me.lblCoef_C.Visible = False
            '-----------------------------------------------
            Me.txtCoef_b_Def.Visible = True
            Me.lblCoef_B.Visible = True
            '-----------------------------------------------
            Me.txtCoef_a_Def.Visible = True
            Me.lblCoef_A_Def_RF1.Visible = True
            '-----------------------------------------------
            Me.lblEquacaoDef.Text = "Brix = ax^1 + b"
            '-----------------------------------------------
        ElseIf Me.cmbTipoEqLinear_DEF.SelectedIndex = 1 Then
            '-----------------------------------------------
            Me.txtCoef_e_Def.Visible = False
            Me.lblCoef_E.Visible = False
            '-----------------------------------------------
            Me.txtCoef_d_Def.Visible = False
            Me.lblCoef_D.Visible = False
            '-----------------------------------------------
            Me.txtCoef_c_Def.Visible = True
            Me.lblCoef_C.Visible = True
            '-----------------------------------------------
            Me.txtCoef_b_Def.Visible = True
            Me.lblCoef_B.Visible = True
            '-----------------------------------------------
            Me.txtCoef_a_Def.Visible = True
            Me.lblCoef_A_Def_RF1.Visible = True
            '-----------------------------------------------
            Me.lblEquacaoDef.Text = "Brix = ax^2 + bx^1 + c"
            '-----------------------------------------------

        ElseIf Me.cmbTipoEqLinear_DEF.SelectedIndex = 2 Then
            '-----------------------------------------------
            Me.txtCoef_e_Def.Visible = False
            Me.lblCoef_E.Visible = False
            '-----------------------------------------------
            Me.txtCoef_d_Def.Visible = True
            Me.lblCoef_D.Visible = True
            '-----------------------------------------------
            Me.txtCoef_c_Def.Visible = True
            Me.lblCoef_C.Visible = True
            '-----------------------------------------------
            Me.txtCoef_b_Def.Visible = True
            Me.lblCoef_B.Visible = True
            '-----------------------------------------------
            Me.txtCoef_a_Def.Visible = True
            Me.lblCoef_A_Def_RF1.Visible = True
            '-----------------------------------------------
            Me.lblEquacaoDef.Text = "Brix = ax^3 + bx^2 + cx^1 + d"
            '-----------------------------------------------
        ElseIf Me.cmbTipoEqLinear_DEF.SelectedIndex = 3 Then
            '-----------------------------------------------
            Me.txtCoef_e_Def.Visible = True
            Me.lblCoef_E.Visible = True
            '-----------------------------------------------
            Me.txtCoef_d_Def.Visible = True
            Me.lblCoef_D.Visible = True
            '-----------------------------------------------
            Me.txtCoef_c_Def.Visible = True
            Me.lblCoef_C.Visible = True
            '-----------------------------------------------
            Me.txtCoef_b_Def.Visible = True
            Me.lblCoef_B.Visible = True
            '-----------------------------------------------
            Me.txtCoef_a_Def.Visible = True
            Me.lblCoef_A_Def_RF1.Visible = True
            '-----------------------------------------------
            Me.lblEquacaoDef.Text = "Brix = ax^4 + bx^3 + cx^2 + dx^1 + e"
            '-----------------------------------------------
        End If
        '*******************************************************

    End Sub

    ''' <summary>
    ''' Same layout logic as ConfigTipoEquacaoDEF, applied to the RF2 boxes and driven by
    ''' cmbTipoEqLinear_DEF_RF2. The labels it toggles (lblCoef_A_Def_RF1, lblCoef_B..E and
    ''' lblEquacaoDef) are the same controls ConfigTipoEquacaoDEF sets, so whichever of the two runs
    ''' last decides their state.
    ''' </summary>
    Public Sub ConfigTipoEquacaoDEF_RF2()
        ' zerando o conteudo das caixas de texto
        Me.txtCoefR2_Def_RF2.Text = ""
        Me.txtCoef_e_Def_RF2.Text = ""
        Me.txtCoef_d_Def_RF2.Text = ""
        Me.txtCoef_c_Def_RF2.Text = ""
        Me.txtCoef_b_Def_RF2.Text = ""
        Me.txtCoef_a_Def_RF2.Text = ""

        If Me.cmbTipoEqLinear_DEF_RF2.SelectedIndex = 0 Then
            '-----------------------------------------------
            Me.txtCoef_e_Def_RF2.Visible = False
            Me.lblCoef_E.Visible = False
            '-----------------------------------------------
            Me.txtCoef_d_Def_RF2.Visible = False
            Me.lblCoef_D.Visible = False
            '-----------------------------------------------
            Me.txtCoef_c_Def_RF2.Visible = False
            Me.lblCoef_C.Visible = False
            '-----------------------------------------------
            Me.txtCoef_b_Def_RF2.Visible = True
            Me.lblCoef_B.Visible = True
            '-----------------------------------------------
            Me.txtCoef_a_Def_RF2.Visible = True
            Me.lblCoef_A_Def_RF1.Visible = True
            '-----------------------------------------------
            Me.lblEquacaoDef.Text = "Brix = ax^1 + b"
            '-----------------------------------------------
        ElseIf Me.cmbTipoEqLinear_DEF_RF2.SelectedIndex = 1 Then
            '-----------------------------------------------
            Me.txtCoef_e_Def_RF2.Visible = False
            Me.lblCoef_E.Visible = False
            '-----------------------------------------------
            Me.txtCoef_d_Def_RF2.Visible = False
            Me.lblCoef_D.Visible = False
            '-----------------------------------------------
            Me.txtCoef_c_Def_RF2.Visible = True
            Me.lblCoef_C.Visible = True
            '-----------------------------------------------
            Me.txtCoef_b_Def_RF2.Visible = True
            Me.lblCoef_B.Visible = True
            '-----------------------------------------------
            Me.txtCoef_a_Def_RF2.Visible = True
            Me.lblCoef_A_Def_RF1.Visible = True
            '-----------------------------------------------
            Me.lblEquacaoDef.Text = "Brix = ax^2 + bx^1 + c"
            '-----------------------------------------------

        ElseIf Me.cmbTipoEqLinear_DEF_RF2.SelectedIndex = 2 Then
            '-----------------------------------------------
            Me.txtCoef_e_Def_RF2.Visible = False
            Me.lblCoef_E.Visible = False
            '-----------------------------------------------
            Me.txtCoef_d_Def_RF2.Visible = True
            Me.lblCoef_D.Visible = True
            '-----------------------------------------------
            Me.txtCoef_c_Def_RF2.Visible = True
            Me.lblCoef_C.Visible = True
            '-----------------------------------------------
            Me.txtCoef_b_Def_RF2.Visible = True
            Me.lblCoef_B.Visible = True
            '-----------------------------------------------
            Me.txtCoef_a_Def_RF2.Visible = True
            Me.lblCoef_A_Def_RF1.Visible = True
            '-----------------------------------------------
            Me.lblEquacaoDef.Text = "Brix = ax^3 + bx^2 + cx^1 + d"
            '-----------------------------------------------
        ElseIf Me.cmbTipoEqLinear_DEF_RF2.SelectedIndex = 3 Then
            '-----------------------------------------------
            Me.txtCoef_e_Def_RF2.Visible = True
            Me.lblCoef_E.Visible = True
            '-----------------------------------------------
            Me.txtCoef_d_Def_RF2.Visible = True
            Me.lblCoef_D.Visible = True
            '-----------------------------------------------
            Me.txtCoef_c_Def_RF2.Visible = True
            Me.lblCoef_C.Visible = True
            '-----------------------------------------------
            Me.txtCoef_b_Def_RF2.Visible = True
            Me.lblCoef_B.Visible = True
            '-----------------------------------------------
            Me.txtCoef_a_Def_RF2.Visible = True
            Me.lblCoef_A_Def_RF1.Visible = True
            '-----------------------------------------------
            Me.lblEquacaoDef.Text = "Brix = ax^4 + bx^3 + cx^2 + dx^1 + e"
            '-----------------------------------------------
        End If

    End Sub

    ''' <summary>
    ''' Writes the RF1 attenuation curve to _Config: the degree goes to TEQ1 and each coefficient
    ''' goes as two 16-bit words, &lt;letter&gt;1H and &lt;letter&gt;1L. The order matters. The
    ''' boxes are checked first, then all ten words are reset to 0 and TEQ1 is written, and only
    ''' then is the grid tested. If the grid test fails, the method leaves with the coefficients
    ''' zeroed and TEQ1 already updated.
    ''' </summary>
    Public Sub Sub_SalvaCoeficientesATEN()
        ' Confere as caixas lidas para o grau escolhido antes de zerar os coeficientes
        If Not FunBln_CoeficientesNumericos(Me.cmbTipoEqLinear_ATEN, Me.txtCoef_a_Aten, Me.txtCoef_b_Aten, Me.txtCoef_c_Aten, Me.txtCoef_d_Aten, Me.txtCoef_e_Aten) Then Exit Sub

        'inicilaisa a linha a sr gravada
        If MDBFunInt_UpdateConfigWMT305("COA1H", 0) > 0 Then
        Else
        End If
        ' Update Dos registros do MDB
        If MDBFunInt_UpdateConfigWMT305("COA1L", 0) > 0 Then
        Else
        End If
        'DB Update Dos registros do MDB
        If MDBFunInt_UpdateConfigWMT305("COB1H", 0) > 0 Then
        Else
        End If
        'DB Update Dos registros do MDB
        If MDBFunInt_UpdateConfigWMT305("COB1L", 0) > 0 Then
        Else
        End If

        'DB Update Dos registros do MDB
        If MDBFunInt_UpdateConfigWMT305("COC1H", 0) > 0 Then
        Else
        End If
        'DB Update Dos registros do MDB
        If MDBFunInt_UpdateConfigWMT305("COC1L", 0) > 0 Then
        Else
        End If

        'DB Update Dos registros do MDB
        If MDBFunInt_UpdateConfigWMT305("COD1H", 0) > 0 Then
        Else
        End If
        'DB Update Dos registros do MDB
        If MDBFunInt_UpdateConfigWMT305("COD1L", 0) > 0 Then
        Else
        End If


        'DB Update Dos registros do MDB
        If MDBFunInt_UpdateConfigWMT305("COE1H", 0) > 0 Then
        Else
        End If
        'DB Update Dos registros do MDB
        If MDBFunInt_UpdateConfigWMT305("COE1L", 0) > 0 Then
        Else
        End If

        '--------------------------------------
        'DB Update Dos registros do MDB
        Dim tipoEQ1 As Single = 0

        ' tipoEQ1 equals the combo index for 0..3. Any other index, such as -1, leaves it 0, which
        ' stores and writes the linear form.
        If Me.cmbTipoEqLinear_ATEN.SelectedIndex = 0 Then
            tipoEQ1 = 0
        ElseIf Me.cmbTipoEqLinear_ATEN.SelectedIndex = 1 Then
            tipoEQ1 = 1
        ElseIf Me.cmbTipoEqLinear_ATEN.SelectedIndex = 2 Then
            tipoEQ1 = 2
        ElseIf Me.cmbTipoEqLinear_ATEN.SelectedIndex = 3 Then
            tipoEQ1 = 3
        End If

        If MDBFunInt_UpdateConfigWMT305("TEQ1", tipoEQ1) > 0 Then
        Else
        End If

        'ver qual é a primeira linha vazia do grid...
        Dim intGridLin As Integer = -1 'linha onde A COLUNA VALOR ESTA VAZIA
        ' Finds the first row whose reading and Brix are both 0. If that row is 0 or 1, or no such
        ' row exists, intGridLin ends as -1 or 0 and the method leaves at the next test. For
        ' example, points in rows 0..4 with the blank row at 5 give intGridLin = 4, and the
        ' coefficients are written.
        Dim i As Integer = 0
        For i = 0 To Me.dgViewAtenuacao_RF1.Rows.Count - 1
            If Me.dgViewAtenuacao_RF1.Rows(i).Cells(1).Value = 0 And _
               Me.dgViewAtenuacao_RF1.Rows(i).Cells(2).Value = 0 Then
                intGridLin = i - 1 ' subtreai 1 pq a primeira coluna é cabecalho
                Exit For
            End If
        Next i

        ' se nenhuma linha estiver com dados ou a primeira linha tiver valor
        If intGridLin = -1 Or intGridLin = 0 Then
            Exit Sub
        End If


        '--------------------------------------
        ' Processo a transformação coeficientes no formato DSP
        Dim LongCoef_fact As Single = 0
        ' Coef_fact receives the four bytes FunBln_Convert_FloatTo4Bytes makes from the Single:
        ' bytes 3 and 2 form the high word, 1 and 0 the low word. For example, bytes {16, 32, 48,
        ' 64} give CoefH = 64 * 256 + 48 = 16432 and CoefL = 32 * 256 + 16 = 8208.
        Dim Coef_fact() As Byte
        Dim CoefH As Integer = 0
        Dim CoefL As Integer = 0

        ' Each branch writes the coefficients its degree uses, from the highest letter down to a.
        ' Degree 0 writes B and A, degree 1 adds C, degree 2 adds D and degree 3 adds E; unused
        ' letters keep the 0 written above. Assigning box text to the Single converts it with the
        ' current culture, and the boxes reaching here have passed the IsNumeric check at the top.
        If tipoEQ1 = 0 Then
            ' COLOCA OS DADOS NO MDB
            LongCoef_fact = Me.txtCoef_b_Aten.Text
            Call FunBln_Convert_FloatTo4Bytes(LongCoef_fact, Coef_fact)

            CoefH = (Coef_fact(3) * 256) + Coef_fact(2)
            If CoefH < 0 Then CoefH = 65536 - (CoefH * -1)
            'DB Update Dos registros do MDB
            If MDBFunInt_UpdateConfigWMT305("COB1H", CoefH) > 0 Then
            Else
            End If

            CoefL = (Coef_fact(1) * 256) + Coef_fact(0)
            If CoefL < 0 Then CoefL = 65536 - (CoefL * -1)
            'DB Update Dos registros do MDB
            If MDBFunInt_UpdateConfigWMT305("COB1L", CoefL) > 0 Then
            Else
            End If
            '-----------------------------------------------
            ' COLOCA OS DADOS NO MDB
            LongCoef_fact = Me.txtCoef_a_Aten.Text
            Call FunBln_Convert_FloatTo4Bytes(LongCoef_fact, Coef_fact)


            CoefH = (Coef_fact(3) * 256) + Coef_fact(2)
            If CoefH < 0 Then CoefH = 65536 - (CoefH * -1)
            If CoefH < 0 Then CoefH = 65536 - (CoefH * -1)
            'DB Update Dos registros do MDB
            If MDBFunInt_UpdateConfigWMT305("COA1H", CoefH) > 0 Then
            Else
            End If

            CoefL = (Coef_fact(1) * 256) + Coef_fact(0)
            If CoefL < 0 Then CoefL = 65536 - (CoefL * -1)
            'DB Update Dos registros do MDB
            If MDBFunInt_UpdateConfigWMT305("COA1L", CoefL) > 0 Then
            Else
            End If
            '-----------------------------------------------

        ElseIf (tipoEQ1 = 1) Then
            ' COLOCA OS DADOS NO MDB
            LongCoef_fact = Me.txtCoef_c_Aten.Text
            ' Degree 1 writes C, B and A in that order, each split into high and low words exactly
            ' as in the linear branch.
            Call FunBln_Convert_FloatTo4Bytes(LongCoef_fact, Coef_fact)

            CoefH = (Coef_fact(3) * 256) + Coef_fact(2)
            If CoefH < 0 Then CoefH = 65536 - (CoefH * -1)
            If CoefH < 0 Then CoefH = 65536 - (CoefH * -1)
            'DB Update Dos registros do MDB
            If MDBFunInt_UpdateConfigWMT305("COC1H", CoefH) > 0 Then
            Else
            End If

            CoefL = (Coef_fact(1) * 256) + Coef_fact(0)
            If CoefL < 0 Then CoefL = 65536 - (CoefL * -1)
            'DB Update Dos registros do MDB
            If MDBFunInt_UpdateConfigWMT305("COC1L", CoefL) > 0 Then
            Else
            End If
            '-----------------------------------------------


            LongCoef_fact = Me.txtCoef_b_Aten.Text
            Call FunBln_Convert_FloatTo4Bytes(LongCoef_fact, Coef_fact)

            CoefH = (Coef_fact(3) * 256) + Coef_fact(2)
            If CoefH < 0 Then CoefH = 65536 - (CoefH * -1)
            'DB Update Dos registros do MDB
            If MDBFunInt_UpdateConfigWMT305("COB1H", CoefH) > 0 Then
            Else
            End If

            CoefL = (Coef_fact(1) * 256) + Coef_fact(0)
            If CoefL < 0 Then CoefL = 65536 - (CoefL * -1)
            'DB Update Dos registros do MDB
            If MDBFunInt_UpdateConfigWMT305("COB1L", CoefL) > 0 Then
            Else
            End If
            '-----------------------------------------------


            LongCoef_fact = Me.txtCoef_a_Aten.Text
            Call FunBln_Convert_FloatTo4Bytes(LongCoef_fact, Coef_fact)

            CoefH = (Coef_fact(3) * 256) + Coef_fact(2)
            If CoefH < 0 Then CoefH = 65536 - (CoefH * -1)
            'DB Update Dos registros do MDB
            If MDBFunInt_UpdateConfigWMT305("COA1H", CoefH) > 0 Then
            Else
            End If

            CoefL = (Coef_fact(1) * 256) + Coef_fact(0)
            If CoefL < 0 Then CoefL = 65536 - (CoefL * -1)
            'DB Update Dos registros do MDB
            If MDBFunInt_UpdateConfigWMT305("COA1L", CoefL) > 0 Then
            Else
            End If
            '-----------------------------------------------


        ElseIf tipoEQ1 = 2 Then
            ' COLOCA OS DADOS NO MDB
            LongCoef_fact = Me.txtCoef_d_Aten.Text
            ' Degree 2 writes D, C, B and A with the same byte split, so D1H/D1L hold a value only
            ' for degree 2 and above.
            Call FunBln_Convert_FloatTo4Bytes(LongCoef_fact, Coef_fact)


            CoefH = (Coef_fact(3) * 256) + Coef_fact(2)
            If CoefH < 0 Then CoefH = 65536 - (CoefH * -1)
            'DB Update Dos registros do MDB
            If MDBFunInt_UpdateConfigWMT305("COD1H", CoefH) > 0 Then
            Else
            End If

            CoefL = (Coef_fact(1) * 256) + Coef_fact(0)
            If CoefL < 0 Then CoefL = 65536 - (CoefL * -1)
            'DB Update Dos registros do MDB
            If MDBFunInt_UpdateConfigWMT305("COD1L", CoefL) > 0 Then
            Else
            End If
            '-----------------------------------------------
            ' COLOCA OS DADOS NO MDB
            LongCoef_fact = Me.txtCoef_c_Aten.Text
            Call FunBln_Convert_FloatTo4Bytes(LongCoef_fact, Coef_fact)

            CoefH = (Coef_fact(3) * 256) + Coef_fact(2)
            If CoefH < 0 Then CoefH = 65536 - (CoefH * -1)
            'DB Update Dos registros do MDB
            If MDBFunInt_UpdateConfigWMT305("COC1H", CoefH) > 0 Then
            Else
            End If

            CoefL = (Coef_fact(1) * 256) + Coef_fact(0)
            If CoefL < 0 Then CoefL = 65536 - (CoefL * -1)
            'DB Update Dos registros do MDB
            If MDBFunInt_UpdateConfigWMT305("COC1L", CoefL) > 0 Then
            Else
            End If
            '-----------------------------------------------
            ' COLOCA OS DADOS NO MDB
            LongCoef_fact = Me.txtCoef_b_Aten.Text
            Call FunBln_Convert_FloatTo4Bytes(LongCoef_fact, Coef_fact)

            CoefH = (Coef_fact(3) * 256) + Coef_fact(2)
            If CoefH < 0 Then CoefH = 65536 - (CoefH * -1)
            'DB Update Dos registros do MDB
            If MDBFunInt_UpdateConfigWMT305("COB1H", CoefH) > 0 Then
            Else
            End If

            CoefL = (Coef_fact(1) * 256) + Coef_fact(0)
            If CoefL < 0 Then CoefL = 65536 - (CoefL * -1)
            'DB Update Dos registros do MDB
            If MDBFunInt_UpdateConfigWMT305("COB1L", CoefL) > 0 Then
            Else
            End If
            '-----------------------------------------------

            ' COLOCA OS DADOS NO MDB
            LongCoef_fact = Me.txtCoef_a_Aten.Text
            Call FunBln_Convert_FloatTo4Bytes(LongCoef_fact, Coef_fact)

            CoefH = (Coef_fact(3) * 256) + Coef_fact(2)
            If CoefH < 0 Then CoefH = 65536 - (CoefH * -1)
            'DB Update Dos registros do MDB
            If MDBFunInt_UpdateConfigWMT305("COA1H", CoefH) > 0 Then
            Else
            End If

            CoefL = (Coef_fact(1) * 256) + Coef_fact(0)
            If CoefL < 0 Then CoefL = 65536 - (CoefL * -1)
            'DB Update Dos registros do MDB
            If MDBFunInt_UpdateConfigWMT305("COA1L", CoefL) > 0 Then
            Else
            End If
            '-----------------------------------------------
        ElseIf tipoEQ1 = 3 Then
            ' COLOCA OS DADOS NO MDB
            LongCoef_fact = Me.txtCoef_e_Aten.Text
            ' Degree 3 writes all five letters, E first; it is the only branch that fills COE1H
            ' and COE1L.
            Call FunBln_Convert_FloatTo4Bytes(LongCoef_fact, Coef_fact)


            CoefH = (Coef_fact(3) * 256) + Coef_fact(2)
            If CoefH < 0 Then CoefH = 65536 - (CoefH * -1)
            'DB Update Dos registros do MDB
            If MDBFunInt_UpdateConfigWMT305("COE1H", CoefH) > 0 Then
            Else
            End If

            CoefL = (Coef_fact(1) * 256) + Coef_fact(0)
            If CoefL < 0 Then CoefL = 65536 - (CoefL * -1)
            'DB Update Dos registros do MDB
            If MDBFunInt_UpdateConfigWMT305("COE1L", CoefL) > 0 Then
            Else
            End If
            '-----------------------------------------------
            ' COLOCA OS DADOS NO MDB
            LongCoef_fact = Me.txtCoef_d_Aten.Text
            Call FunBln_Convert_FloatTo4Bytes(LongCoef_fact, Coef_fact)


            CoefH = (Coef_fact(3) * 256) + Coef_fact(2)
            If CoefH < 0 Then CoefH = 65536 - (CoefH * -1)
            'DB Update Dos registros do MDB
            If MDBFunInt_UpdateConfigWMT305("COD1H", CoefH) > 0 Then
            Else
            End If

            CoefL = (Coef_fact(1) * 256) + Coef_fact(0)
            If CoefL < 0 Then CoefL = 65536 - (CoefL * -1)
            'DB Update Dos registros do MDB
            If MDBFunInt_UpdateConfigWMT305("COD1L", CoefL) > 0 Then
            Else
            End If
            '-----------------------------------------------
            ' COLOCA OS DADOS NO MDB
            LongCoef_fact = Me.txtCoef_c_Aten.Text
            Call FunBln_Convert_FloatTo4Bytes(LongCoef_fact, Coef_fact)

            CoefH = (Coef_fact(3) * 256) + Coef_fact(2)
            If CoefH < 0 Then CoefH = 65536 - (CoefH * -1)
            'DB Update Dos registros do MDB
            If MDBFunInt_UpdateConfigWMT305("COC1H", CoefH) > 0 Then
            Else
            End If

            CoefL = (Coef_fact(1) * 256) + Coef_fact(0)
            If CoefL < 0 Then CoefL = 65536 - (CoefL * -1)
            'DB Update Dos registros do MDB
            If MDBFunInt_UpdateConfigWMT305("COC1L", CoefL) > 0 Then
            Else
            End If
            '-----------------------------------------------
            ' COLOCA OS DADOS NO MDB
            LongCoef_fact = Me.txtCoef_b_Aten.Text
            Call FunBln_Convert_FloatTo4Bytes(LongCoef_fact, Coef_fact)

            CoefH = (Coef_fact(3) * 256) + Coef_fact(2)
            If CoefH < 0 Then CoefH = 65536 - (CoefH * -1)
            'DB Update Dos registros do MDB
            If MDBFunInt_UpdateConfigWMT305("COB1H", CoefH) > 0 Then
            Else
            End If

            CoefL = (Coef_fact(1) * 256) + Coef_fact(0)
            If CoefL < 0 Then CoefL = 65536 - (CoefL * -1)
            'DB Update Dos registros do MDB
            If MDBFunInt_UpdateConfigWMT305("COB1L", CoefL) > 0 Then
            Else
            End If
            '-----------------------------------------------

            ' COLOCA OS DADOS NO MDB
            LongCoef_fact = Me.txtCoef_a_Aten.Text
            Call FunBln_Convert_FloatTo4Bytes(LongCoef_fact, Coef_fact)

            CoefH = (Coef_fact(3) * 256) + Coef_fact(2)
            If CoefH < 0 Then CoefH = 65536 - (CoefH * -1)
            'DB Update Dos registros do MDB
            If MDBFunInt_UpdateConfigWMT305("COA1H", CoefH) > 0 Then
            Else
            End If

            CoefL = (Coef_fact(1) * 256) + Coef_fact(0)
            If CoefL < 0 Then CoefL = 65536 - (CoefL * -1)
            'DB Update Dos registros do MDB
            If MDBFunInt_UpdateConfigWMT305("COA1L", CoefL) > 0 Then
            Else
            End If
            '-----------------------------------------------
        End If
    End Sub

#Region "Tabelas de calibração RF1 e RF2 (Defasagem e Atenuação)"
    ' Cada tabela tem colunas Ponto, Leitura (defasagem ou atenuação) e Brix. Os pontos estão no
    ' _Config como <Base>01..<Base>50 (RF1) e <Base>01..<Base>25 (RF2); os dados terminam na
    ' primeira linha (0, 0).
    Private Const cintPontosRF1 As Integer = 50
    Private Const cintPontosRF2 As Integer = 25

    ''' <summary>
    ''' Loads both RF1 tables from _Config with 50 points each; the RF2 version below does the same
    ''' with 25. Each call rebuilds its grids from scratch.
    ''' </summary>
    Public Sub Sub_PopulateGridLin()
        Call Sub_PopulateGrid(dgViewLinDefasagem_RF1, "DEFV", "BRIXDEF", cintPontosRF1)
        Call Sub_PopulateGrid(dgViewAtenuacao_RF1, "ATENV", "BRIXATEN", cintPontosRF1)
    End Sub

    Public Sub Sub_PopulateGridLin_RF2()
        Call Sub_PopulateGrid(dgViewLinDefasagem_RF2, "DEFVRF2_", "BRIXDEFRF2_", cintPontosRF2)
        Call Sub_PopulateGrid(dgViewAtenuacao_RF2, "ATENVRF2_", "BRIXATENRF2_", cintPontosRF2)
    End Sub

    ''' <summary>
    ''' Clears the grid and adds one row per point. Column 0 holds the 1-based point number, column
    ''' 1 the reading from &lt;pstrBase&gt;NN and column 2 the Brix from &lt;pstrBaseBrix&gt;NN,
    ''' where NN is the two-digit index. For example, point 7 of the RF1 phase-shift table reads
    ''' DEFV07 and BRIXDEF07. Values enter the cells as strings through CStr.
    ''' </summary>
    Private Sub Sub_PopulateGrid(ByVal pdgvGrid As DataGridView, ByVal pstrBase As String, ByVal pstrBaseBrix As String, ByVal pintPontos As Integer)
        pdgvGrid.Rows.Clear()
        For i As Integer = 1 To pintPontos
            pdgvGrid.Rows.Add(New String() {CStr(i), _
                                            CStr(FunSng_ValorLin(pstrBase & Format(i, "00"))), _
                                            CStr(FunSng_ValorLin(pstrBaseBrix & Format(i, "00")))})
        Next
    End Sub

    ' Palavras acima de 32768 são lidas como negativas (65535 = -1); -1 da leitura é "sem valor".
    Private Function FunSng_ValorLin(ByVal pstrMnemonico As String) As Single
        ' A -1 from the store becomes 0, so an absent point shows as a (0, 0) row. 32768 itself
        ' stays positive, while 40000 becomes -(65536 - 40000) = -25536.
        Dim sngValor As Single = MDBFunSng_GetValorConfigWMT305(pstrMnemonico)
        If sngValor = -1 Then Return 0
        If sngValor > 32768 Then sngValor = -1 * (65536 - sngValor)
        Return sngValor
    End Function

    ''' <summary>
    ''' The four wrappers each bind a grid to the same mnemonic bases that Sub_PopulateGrid reads
    ''' for it, so a save and a later load address the same points.
    ''' </summary>
    Private Function FunBln_SaveDBGridValueLinDEF(ByVal pintPDecimal As Integer) As Boolean
        Return FunBln_SaveDBGrid(dgViewLinDefasagem_RF1, "DEFV", "BRIXDEF")
    End Function

    Private Function FunBln_SaveDBGridValueLinDEF_RF2(ByVal pintPDecimal As Integer) As Boolean
        Return FunBln_SaveDBGrid(dgViewLinDefasagem_RF2, "DEFVRF2_", "BRIXDEFRF2_")
    End Function

    Private Function FunBln_SaveDBGridValueLinATEN(ByVal pintPDecimal As Integer) As Boolean
        Return FunBln_SaveDBGrid(dgViewAtenuacao_RF1, "ATENV", "BRIXATEN")
    End Function

    Private Function FunBln_SaveDBGridValueLinATEN_RF2(ByVal pintPDecimal As Integer) As Boolean
        Return FunBln_SaveDBGrid(dgViewAtenuacao_RF2, "ATENVRF2_", "BRIXATENRF2_")
    End Function

    ' A linha i da grade vai para o ponto i + 1; negativos são gravados como palavra de 16 bits.
    Private Function FunBln_SaveDBGrid(ByVal pdgvGrid As DataGridView, ByVal pstrBase As String, ByVal pstrBaseBrix As String) As Boolean
        ' Writes every row, blank ones included, so points past the data are stored as 0 and
        ' reload as (0, 0). Val turns unreadable text into 0, and -5 is stored as 65531. A failed
        ' update sets the result to False, but the loop carries on with the remaining points.
        Dim blnSucesso As Boolean = True
        For i As Integer = 0 To pdgvGrid.Rows.Count - 1
            For Each col As Integer In New Integer() {1, 2}
                Dim sngValor As Single = Val(CStr(pdgvGrid.Rows(i).Cells(col).Value))
                If sngValor < 0 Then sngValor = 65536 - (sngValor * -1)
                If MDBFunInt_UpdateConfigWMT305(IIf(col = 1, pstrBase, pstrBaseBrix) & Format(i + 1, "00"), sngValor) <= 0 Then
                    blnSucesso = False
                End If
            Next
        Next
        Return blnSucesso
    End Function

    ' A grade de origem de um botão ou de um item dos menus de contexto.
    Private Function FunDgv_Grid(ByVal sender As Object) As DataGridView
        ' For a context-menu item, the grid is the control the menu was opened on. If
        ' SourceControl is not a grid, the item's name decides: a name ending in RS gives the RF1
        ' attenuation grid, and any other gives the RF1 phase-shift grid.
        If TypeOf sender Is ToolStripMenuItem Then
            Dim ctl As Control = CType(CType(sender, ToolStripMenuItem).Owner, ContextMenuStrip).SourceControl
            If TypeOf ctl Is DataGridView Then Return CType(ctl, DataGridView)
            Return IIf(CType(sender, ToolStripMenuItem).Name.EndsWith("RS"), dgViewAtenuacao_RF1, dgViewLinDefasagem_RF1)
        End If
        ' Buttons are matched by name. A name containing ATEN picks an attenuation grid, otherwise
        ' a phase-shift grid, and a name ending in RF2 picks the RF2 one. For example,
        ' cmdAddLineDownATEN_RF2 gives dgViewAtenuacao_RF2 and cmdDEF_MoveUPLine_RF1 gives
        ' dgViewLinDefasagem_RF1. These are .NET string methods, so Option Compare Text does not
        ' make them case-insensitive.
        Dim strNome As String = CType(sender, Control).Name
        If strNome.Contains("ATEN") Then
            Return IIf(strNome.EndsWith("RF2"), dgViewAtenuacao_RF2, dgViewAtenuacao_RF1)
        End If
        Return IIf(strNome.EndsWith("RF2"), dgViewLinDefasagem_RF2, dgViewLinDefasagem_RF1)
    End Function

    ' Desloca as linhas a partir da atual (pintPasso 1: para baixo, abrindo uma linha em branco;
    ' -1: para cima, apagando a linha atual). O número de linhas não muda.
    Private Sub Sub_DeslocaLinhas(ByVal pdgvGrid As DataGridView, ByVal pintPasso As Integer)
        ' Without a current cell there is nothing to shift.
        Dim yLin As Integer = pdgvGrid.CurrentCellAddress.Y
        If yLin < 0 Then Exit Sub
        Dim intUltima As Integer = pdgvGrid.Rows.Count - 1
        ' All rows are copied into fdgvAuxLin before any cell changes, because shifting in place
        ' would read cells already overwritten. fdgvAuxLin must hold at least as many entries as
        ' the grid has rows.
        For xC As Integer = 0 To intUltima
            fdgvAuxLin(xC).sintLinIn = Val(CStr(pdgvGrid.Rows(xC).Cells(1).Value))
            fdgvAuxLin(xC).sintLinOut = Val(CStr(pdgvGrid.Rows(xC).Cells(2).Value))
        Next xC
        ' Each row from the current one down takes the snapshot value from row xC - pintPasso. And
        ' binds tighter than Or, so a row is blanked when it is the current row during an insert,
        ' or when its source lies past the last row. With rows A,B,C,D and row 1 current, insert
        ' (1) gives A,0,B,C and D is lost, while delete (-1) gives A,C,D,0.
        For xC As Integer = yLin To intUltima
            Dim intOrigem As Integer = xC - pintPasso
            If xC = yLin And pintPasso = 1 Or intOrigem > intUltima Then
                pdgvGrid.Rows(xC).Cells(1).Value = 0
                pdgvGrid.Rows(xC).Cells(2).Value = 0
            Else
                pdgvGrid.Rows(xC).Cells(1).Value = fdgvAuxLin(intOrigem).sintLinIn
                pdgvGrid.Rows(xC).Cells(2).Value = fdgvAuxLin(intOrigem).sintLinOut
            End If
        Next xC
    End Sub

    ' Troca a linha atual com a vizinha (pintPasso -1: acima, 1: abaixo) e segue com a seleção.
    Private Sub Sub_MoveLinha(ByVal pdgvGrid As DataGridView, ByVal pintPasso As Integer)
        ' Swaps only columns 1 and 2, so the point numbers in column 0 stay in order, and a move
        ' past either end does nothing. The current cell then follows to the destination row in
        ' the same column, so repeated clicks keep moving the same point; moving row 3 up swaps it
        ' with row 2 and selects row 2.
        Dim yLin As Integer = pdgvGrid.CurrentCellAddress.Y
        Dim yDest As Integer = yLin + pintPasso
        If yLin < 0 Or yDest < 0 Or yDest > pdgvGrid.Rows.Count - 1 Then Exit Sub
        For Each col As Integer In New Integer() {1, 2}
            Dim objAux As Object = pdgvGrid.Rows(yLin).Cells(col).Value
            pdgvGrid.Rows(yLin).Cells(col).Value = pdgvGrid.Rows(yDest).Cells(col).Value
            pdgvGrid.Rows(yDest).Cells(col).Value = objAux
        Next
        pdgvGrid.CurrentCell = pdgvGrid.Rows(yDest).Cells(pdgvGrid.CurrentCellAddress.X)
    End Sub

    ' Ordena os pontos até a primeira linha (0, 0) pela coluna 1 (leitura) ou 2 (Brix).
    Private Sub Sub_OrdenaLinhas(ByVal pdgvGrid As DataGridView, ByVal pintColuna As Integer, ByVal pblnCrescente As Boolean)
        ' Reads points in order until the first (0, 0) row, so anything after a blank row is
        ' neither sorted nor moved. The comparison is multiplied by intSinal to reverse it for
        ' descending order. List.Sort is not stable, so points with equal keys may change their
        ' relative order. Only the first lstPontos.Count rows are rewritten: readings {30, 10, 20}
        ' sorted descending by column 1 become {30, 20, 10}, each keeping its own Brix.
        Dim lstPontos As New List(Of LinAux)
        For Each row As DataGridViewRow In pdgvGrid.Rows
            Dim ponto As New LinAux
            ponto.sintLinIn = Val(CStr(row.Cells(1).Value))
            ponto.sintLinOut = Val(CStr(row.Cells(2).Value))
            If ponto.sintLinIn = 0 And ponto.sintLinOut = 0 Then Exit For
            lstPontos.Add(ponto)
        Next
        Dim intSinal As Integer = If(pblnCrescente, 1, -1)
        lstPontos.Sort(Function(a As LinAux, b As LinAux) intSinal * _
                           If(pintColuna = 1, a.sintLinIn.CompareTo(b.sintLinIn), a.sintLinOut.CompareTo(b.sintLinOut)))
        For i As Integer = 0 To lstPontos.Count - 1
            pdgvGrid.Rows(i).Cells(1).Value = lstPontos(i).sintLinIn
            pdgvGrid.Rows(i).Cells(2).Value = lstPontos(i).sintLinOut
        Next
    End Sub

    ' Soma ou subtrai o fator à leitura de cada ponto até a primeira linha (0, 0).
    Private Sub Sub_AplicaFator(ByVal pdgvGrid As DataGridView, ByVal ptxtFator As TextBox, ByVal pblnSubtrai As Boolean)
        ' A non-numeric factor is rejected and its box reset to 0 before any row changes.
        If Not IsNumeric(ptxtFator.Text) Then
            MsgBox(GetStrings(530 + gintLanguage), MsgBoxStyle.Exclamation, Nothing)
            ptxtFator.Text = 0
            Exit Sub
        End If
        ' Subtraction is done by negating the factor: 2.5 with subtract chosen gives -2.5, so a
        ' reading of 100 becomes 97.5. Only the reading column changes, and the loop stops at the
        ' first (0, 0) row; a row whose reading is 0 but whose Brix is not is still shifted. On
        ' the RF1 grids each changed cell raises CellValueChanged, which reruns the regression
        ' while the form is visible.
        Dim sngFator As Single = Val(ptxtFator.Text) * IIf(pblnSubtrai, -1, 1)
        For Each row As DataGridViewRow In pdgvGrid.Rows
            Dim sngLeitura As Single = Val(CStr(row.Cells(1).Value))
            If sngLeitura = 0 And Val(CStr(row.Cells(2).Value)) = 0 Then Exit For
            row.Cells(1).Value = sngLeitura + sngFator
        Next
        pdgvGrid.Update()
    End Sub

    ' Confere as caixas que o grau do combo lê (grau + 2, de a em diante; fora de 0 a 3 vale o
    ' grau 0). A primeira que não for numérica é mostrada na mensagem e a função devolve False.
    Private Function FunBln_CoeficientesNumericos(ByVal pcmbGrau As ComboBox, ByVal ParamArray ptxtCoef() As TextBox) As Boolean
        ' For example, degree index 2 checks k = 0..3, the boxes a, b, c and d passed in that
        ' order. Callers must pass at least index + 2 boxes.
        Dim intGrau As Integer = pcmbGrau.SelectedIndex
        If intGrau < 0 Or intGrau > 3 Then intGrau = 0
        For k As Integer = 0 To intGrau + 1
            If Not IsNumeric(ptxtCoef(k).Text) Then
                MsgBox("Coeficiente inválido: """ & ptxtCoef(k).Text & """. Os coeficientes não foram gravados.", MsgBoxStyle.Exclamation)
                Return False
            End If
        Next k
        Return True
    End Function

    Private Sub cmdAddLineDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddLineDownDEF_RF1.Click, cmdAddLineDownATEN_RF1.Click, cmdAddLineDownDEF_RF2.Click, cmdAddLineDownATEN_RF2.Click, MnuAddLineDownXS.Click, MnuAddLineDownRS.Click
        ' The user confirms first. The shift itself is Sub_DeslocaLinhas with step 1, on the grid
        ' FunDgv_Grid resolves from the button or menu item.
        If MsgBox(GetStrings(532 + gintLanguage), MsgBoxStyle.Question Or vbYesNo) = MsgBoxResult.No Then Exit Sub
        Call Sub_DeslocaLinhas(FunDgv_Grid(sender), 1)
    End Sub

    Private Sub MnuAddLineUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuAddLineUpXS.Click, MnuAddLineUpRS.Click
        If MsgBox(GetStrings(531 + gintLanguage), MsgBoxStyle.Question Or vbYesNo) = MsgBoxResult.No Then Exit Sub
        Dim dgvGrid As DataGridView = FunDgv_Grid(sender)
        ' For example, rows A,B,C with row 2 current become B,C,0. With row 0 current the loop
        ' does not run and only that row is blanked.
        Dim yLin As Integer = dgvGrid.CurrentCellAddress.Y
        If yLin < 0 Then Exit Sub
        ' As linhas acima da atual sobem uma posição; a primeira se perde e a atual fica em branco.
        For xC As Integer = 0 To yLin - 1
            dgvGrid.Rows(xC).Cells(1).Value = dgvGrid.Rows(xC + 1).Cells(1).Value
            dgvGrid.Rows(xC).Cells(2).Value = dgvGrid.Rows(xC + 1).Cells(2).Value
        Next
        dgvGrid.Rows(yLin).Cells(1).Value = 0
        dgvGrid.Rows(yLin).Cells(2).Value = 0
    End Sub

    Private Sub cmdDelLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelLineDEF_RF1.Click, cmdDelLineATEN_RF1.Click, cmdDelLineDEF_RF2.Click, cmdDelLineATEN_RF2.Click, MnuDelLineXS.Click, MnuDelLineRS.Click
        ' Deleting moves the rows below up by one and blanks the last row, so the row count stays
        ' fixed.
        If MsgBox("Os valores desta linha serão apagados, deseja continuar?", MsgBoxStyle.Question Or vbYesNo) = MsgBoxResult.No Then Exit Sub
        Call Sub_DeslocaLinhas(FunDgv_Grid(sender), -1)
    End Sub

    ' Copia a leitura atual do equipamento (DEFA ou ATEN da tabela _Modbus) para a linha atual.
    Private Sub cmdAddValor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddValorDEF_RF1.Click, cmdAddValorATEN_RF1.Click, cmdAddValorDEF_RF2.Click, cmdAddValorATEN_RF2.Click, MnuAddValorXS.Click, MnuAddValorRS.Click
        ' The attenuation grids take the ATEN register and the others take DEFA. The value is the
        ' last one stored in the _Modbus table, not a fresh device read; when none is available, a
        ' message is shown and the grid is left alone. Only the reading column of the current row
        ' is set, and its Brix is left for the user. The prompt shows the row as yLin + 1, the
        ' number held in column 0.
        Dim dgvGrid As DataGridView = FunDgv_Grid(sender)
        Dim yLin As Integer = dgvGrid.CurrentCellAddress.Y
        If yLin < 0 Then Exit Sub
        Dim strMnemonico As String = IIf(dgvGrid Is dgViewAtenuacao_RF1 Or dgvGrid Is dgViewAtenuacao_RF2, "ATEN", "DEFA")
        Dim sngLeitura As Single = 0
        If Not funbln_GetValorModbusWMT305(strMnemonico, sngLeitura) Then
            MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If MsgBox(GetStrings(533 + gintLanguage) & " " & sngLeitura & " " & GetStrings(534 + gintLanguage) & " " & yLin + 1 & " " & _
                  GetStrings(535 + gintLanguage) & " " & dgvGrid.Columns(1).HeaderText & ". " & GetStrings(536 + gintLanguage), _
                  MsgBoxStyle.Question Or vbYesNo) = MsgBoxResult.No Then Exit Sub
        dgvGrid.Rows(yLin).Cells(1).Value = sngLeitura
    End Sub

    ''' <summary>
    ''' Moving a point swaps it with its neighbour through Sub_MoveLinha; the button's name picks
    ''' the grid.
    ''' </summary>
    Private Sub cmdMoveUPLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDEF_MoveUPLine_RF1.Click, cmdATEN_MoveUPLine_RF1.Click, cmdDEF_MoveUPLine_RF2.Click, cmdATEN_MoveUPLine_RF2.Click
        Call Sub_MoveLinha(FunDgv_Grid(sender), -1)
    End Sub

    Private Sub cmdMoveDownLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDEF_MoveDownLine_RF1.Click, cmdATEN_MoveDownLine_RF1.Click, cmdDEF_MoveDownLine_RF2.Click, cmdATEN_MoveDownLine_RF2.Click
        Call Sub_MoveLinha(FunDgv_Grid(sender), 1)
    End Sub

    ''' <summary>
    ''' The four sort handlers differ only in column (1 for reading, 2 for Brix) and direction.
    ''' </summary>
    Private Sub cmdOrdenarCrescenteLIN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOrdenarCrescenteLIN_DEF_RF1.Click, cmdOrdenarCrescenteLIN_ATEN_RF1.Click, cmdOrdenarCrescenteLIN_DEF_RF2.Click, cmdOrdenarCrescenteLIN_ATEN_RF2.Click, MnuOrdenarCrescenteLIN_XS.Click, MnuOrdenarCrescenteLIN_RS.Click
        Call Sub_OrdenaLinhas(FunDgv_Grid(sender), 1, True)
    End Sub

    Private Sub cmdOrdenarDecrescenteLIN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOrdenarDecrescenteLIN_DEF_RF1.Click, cmdOrdenarDecrescenteLIN_ATEN_RF1.Click, cmdOrdenarDecrescenteLIN_DEF_RF2.Click, cmdOrdenarDecrescenteLIN_ATEN_RF2.Click, MnuOrdenarDecrescenteLIN_XS.Click, MnuOrdenarDecrescenteLIN_RS.Click
        Call Sub_OrdenaLinhas(FunDgv_Grid(sender), 1, False)
    End Sub

    Private Sub cmdOrdenarCrescenteLINO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOrdenarCrescenteLINO_DEF_RF1.Click, cmdOrdenarCrescenteLINO_ATEN_RF1.Click, cmdOrdenarCrescenteLINO_DEF_RF2.Click, cmdOrdenarCrescenteLINO_ATEN_RF2.Click, MnuOrdenarCrescenteLINO_XS.Click, MnuOrdenarCrescenteLINO_RS.Click
        Call Sub_OrdenaLinhas(FunDgv_Grid(sender), 2, True)
    End Sub

    Private Sub cmdOrdenarDecrescenteLINO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOrdenarDecrescenteLINO_DEF_RF1.Click, cmdOrdenarDecrescenteLINO_ATEN_RF1.Click, cmdOrdenarDecrescenteLINO_DEF_RF2.Click, cmdOrdenarDecrescenteLINO_ATEN_RF2.Click, MnuOrdenarDecrescenteLINO_XS.Click, MnuOrdenarDecrescenteLINO_RS.Click
        Call Sub_OrdenaLinhas(FunDgv_Grid(sender), 2, False)
    End Sub

    ''' <summary>
    ''' Each factor button pairs one grid with its own factor box and subtract option.
    ''' </summary>
    Private Sub cmdFatorMulXS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFatorMulXS.Click
        Call Sub_AplicaFator(dgViewLinDefasagem_RF1, txtFatorMulXS, radioFatorSubXS.Checked)
    End Sub

    Private Sub cmdFatorMulRS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFatorMulRS.Click
        Call Sub_AplicaFator(dgViewAtenuacao_RF1, txtFatorMulRS, radioFatorSubRS.Checked)
    End Sub

    Private Sub cmdDefMul_RF2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefMul_RF2.Click
        Call Sub_AplicaFator(dgViewLinDefasagem_RF2, txtDEFA_Mul_RF2, optFatorSUB_DEFA_RF2.Checked)
    End Sub

    Private Sub cmdATENMul_RF2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdATENMul_RF2.Click
        Call Sub_AplicaFator(dgViewAtenuacao_RF2, txtATEN_Mul_RF2, optFatorSUB_ATEN_RF2.Checked)
    End Sub

    ' Botão direito nas grades de RF1 abre o menu de contexto da grade.
    Private Sub dgViewLinDefasagem_RF1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgViewLinDefasagem_RF1.MouseClick
        ' The context menu is attached to the grid only on a right click, and once set it stays.
        ' The XS strip goes on the phase-shift grid and RS on the attenuation grid, matching the
        ' name fallback in FunDgv_Grid.
        If e.Button = Windows.Forms.MouseButtons.Right Then dgViewLinDefasagem_RF1.ContextMenuStrip = MnuWMT305_AddLineXS
    End Sub

    Private Sub dgViewAtenuacao_RF1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgViewAtenuacao_RF1.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then dgViewAtenuacao_RF1.ContextMenuStrip = MnuWMT305_AddLineRS
    End Sub

    ' Como os gêmeos na tela do WBT306 (dgViewLinRS/dgViewLinXS, MnuWBT306_AddLineXS, tabRetrans) e nas outras telas:
    ' só a mudança de seleção da grade escreve a célula atual no console.
    Private Sub dgViewAtenuacao_RF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgViewAtenuacao_RF1.Click
    End Sub

    Private Sub dgViewLinDefasagem_RF1_CellMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgViewLinDefasagem_RF1.CellMouseDown
    End Sub

    Private Sub dgViewLinDefasagem_RF1_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles dgViewLinDefasagem_RF1.DragOver
    End Sub

    Private Sub dgViewLinDefasagem_RF1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgViewLinDefasagem_RF1.MouseLeave
    End Sub

    ''' <summary>
    ''' Writes the current row and column, in that order, to the console on each selection change.
    ''' </summary>
    Private Sub dgViewLinDefasagem_RF1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgViewLinDefasagem_RF1.SelectionChanged
        Console.WriteLine(dgViewLinDefasagem_RF1.CurrentCellAddress.Y.ToString + " " + dgViewLinDefasagem_RF1.CurrentCellAddress.X.ToString)
    End Sub

    Private Sub MnuWMT305_AddLineXS_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MnuWMT305_AddLineXS.Opening
    End Sub

    Private Sub ChartControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChartControl_Atenuacao_RF2.Click, ChartControl_Defasagem.Click, ChartControl_Defasagem_RF2.Click
    End Sub

    Private Sub tab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabCalibration.Click, tabFrequencia.Click, tabRetrans.Click
    End Sub

    Private Sub frmWMT305_Config_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.LostFocus
    End Sub

    Private Sub cmbAl1Rele_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmbAl1Rele.MouseClick
    End Sub

    Private Sub cmbAl1Rele_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbAl1Rele.Validating
    End Sub

    Private Sub optHabAutoLimp_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles optHabAutoLimp.MouseClick
    End Sub

    Private Sub txtCoef_Aten_RF2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCoefR2_Aten_RF2.TextChanged, txtCoef_a_Aten_RF2.TextChanged, txtCoef_b_Aten_RF2.TextChanged, txtCoef_c_Aten_RF2.TextChanged, txtCoef_e_Aten_RF2.TextChanged
    End Sub

    ' Um valor editado na grade redesenha a regressão da curva.
    Private Sub dgViewLinDefasagem_RF1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewLinDefasagem_RF1.CellValueChanged
        ' RowIndex -1 is the header row. While the form is hidden no regression runs. Once the
        ' form is visible, every programmatic cell change, as in row shifts, sorts and factors,
        ' reruns the regression once per cell.
        If e.RowIndex >= 0 And Me.Visible Then Call RegressaoDefasagem()
    End Sub

    Private Sub dgViewAtenuacao_RF1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewAtenuacao_RF1.CellValueChanged
        If e.RowIndex >= 0 And Me.Visible Then Call RegressaoAtenuacao()
    End Sub
#End Region

#Region "Curvas: regressão, melhor ajuste, estatística e coeficientes"
    Private Sub optSinalAtenuacao_RF1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSinalAtenuacao_RF1.CheckedChanged
        ' Checking the attenuation signal for RF1 brings its tab forward, and clearing it shows
        ' the phase-shift tab.
        tabLinPrm_RF1.SelectTab(If(optSinalAtenuacao_RF1.Checked, tabAtenuacao_RF1, tabDefasagem_RF1))
    End Sub

    Private Sub btnAjusteAtenuacao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAjusteAtenuacao.Click
        Call Funbln_CalcularMelhorCurvaAtenuacao_RF1()
    End Sub

    ''' <summary>
    ''' Only the regression reruns here; no layout method is called first, unlike the RF2
    ''' phase-shift combo.
    ''' </summary>
    Private Sub cmbTipoEqLinear_ATEN_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTipoEqLinear_ATEN.SelectedIndexChanged
        Call RegressaoAtenuacao()
    End Sub

    Private Sub cmbTipoEqLinear_ATEN_RF2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTipoEqLinear_ATEN_RF2.SelectedIndexChanged
        Call RegressaoAtenuacao_RF2()
    End Sub

    Private Sub cmbTipoEqLinear_DEF_RF2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTipoEqLinear_DEF_RF2.SelectedIndexChanged
        ' The boxes are cleared and laid out for the new degree before RegressaoDefasagem_RF2
        ' runs.
        Call ConfigTipoEquacaoDEF_RF2()
        Call RegressaoDefasagem_RF2()
    End Sub

    ''' <summary>
    ''' Same pattern as the RF1 phase-shift save: coefficients are stored only when the attenuation
    ''' option is set, and the grid is saved either way.
    ''' </summary>
    Private Sub cmdSalvarRegressaoATEN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalvarRegressaoATEN.Click
        If optSinalAtenuacao_RF1.Checked = True Then
            MsgBox("A opção de usar Atenuação está habilitada. Os coeficientes serão aramazenados na curva RF1", MsgBoxStyle.Exclamation)
            Call Sub_SalvaCoeficientesATEN()
        Else
            MsgBox("A opção de usar Defasagem está habilitada. Os coeficientes Não serão aramazenados na curva RF1", MsgBoxStyle.Critical)
        End If
        Call FunBln_SaveDBGridValueLinATEN(0)
    End Sub

    ''' <summary>
    ''' For RF2 attenuation, the coefficient save depends on optSinalAtenuacao_RF2, and the 25-point
    ''' grid is saved regardless.
    ''' </summary>
    Private Sub cmd_SalvarCurvaATEN_REF2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_SalvarCurvaATEN_REF2.Click
        If optSinalAtenuacao_RF2.Checked = True Then
            MsgBox("A opção de usar Atenuação está habilitada. Os coeficientes serão aramazenados na curva RF2", MsgBoxStyle.Exclamation)
            Call Sub_SalvaCoeficientesATEN_RF2()
        Else
            MsgBox("A opção de usar Defasagem está habilitada. Os coeficientes Não serão aramazenados na curva RF2", MsgBoxStyle.Critical)
        End If
        Call FunBln_SaveDBGridValueLinATEN_RF2(0)
    End Sub

    Private Sub cmd_SalvarDEF_RF2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_SalvarDEF_RF2.Click
        If optSinalDefasagem_RF2.Checked = True Then
            MsgBox("A opção de usar Defasagem está habilitada. Os coeficientes serão aramazenados na curva RF2", MsgBoxStyle.Exclamation)
            Call Sub_SalvaCoeficientesDEFA_RF2()
        Else
            MsgBox("A opção de usar Atenuação está habilitada. Os coeficientes Não serão aramazenados na curva RF2", MsgBoxStyle.Critical)
        End If
        Call FunBln_SaveDBGridValueLinDEF_RF2(0)
    End Sub

    Private Sub cmdEstatistica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEstatistica_DEF.Click, cmdEstat_RF1_ATEN.Click, cmdEstat_RF2_ATEN.Click, cmdEstat_RF2_DEFA.Click
        ' The RF1 phase-shift grid and combo are the defaults, and the other three buttons replace
        ' both. The degree passed is the combo index + 1, as in the fit above. The statistics are
        ' computed before the form is shown.
        Dim dgvGrid As DataGridView = dgViewLinDefasagem_RF1
        Dim cmbOrdem As ComboBox = cmbTipoEqLinear_DEF
        If sender Is cmdEstat_RF1_ATEN Then
            dgvGrid = dgViewAtenuacao_RF1 : cmbOrdem = cmbTipoEqLinear_ATEN
        ElseIf sender Is cmdEstat_RF2_ATEN Then
            dgvGrid = dgViewAtenuacao_RF2 : cmbOrdem = cmbTipoEqLinear_ATEN_RF2
        ElseIf sender Is cmdEstat_RF2_DEFA Then
            dgvGrid = dgViewLinDefasagem_RF2 : cmbOrdem = cmbTipoEqLinear_DEF_RF2
        End If
        frmWMT305_Estatistica.Sub_CalculaEstatistica(dgvGrid, cmbOrdem.SelectedIndex + 1)
        frmWMT305_Estatistica.Show()
    End Sub

    Private Sub Fechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click, Button3.Click, Button4.Click, Button5.Click, Button6.Click, Button7.Click, Button8.Click, Button12.Click, Button13.Click, Button14.Click, cmdfechar_DEF.Click
        Me.Close()
    End Sub
#End Region

#Region "Alarmes, retransmissão e autolimpante"
    ' MASRL: bit 0 relé do alarme 1, bit 1 relé do alarme 2, bit 2 limpeza automática.
    Public Sub Sub_AtualizaGridAlarmeWMT305()
        ' A stored -1 means no value and leaves the controls as they are. For example, MASRL 5
        ' selects index 1 for alarm 1 and index 0 for alarm 2 and turns automatic cleaning on,
        ' while 6 gives 0, 1 and on. The relay combos are set only when they have at least two
        ' items, so index 1 exists.
        Dim sngMASRL As Single = MDBFunSng_GetValorConfigWMT305("MASRL")
        If sngMASRL = -1 Then Exit Sub
        Dim intMASRL As Integer = CInt(sngMASRL)
        If cmbAl1Rele.Items.Count > 1 Then cmbAl1Rele.SelectedIndex = intMASRL And 1
        If cmbAl2Rele.Items.Count > 1 Then cmbAl2Rele.SelectedIndex = (intMASRL And 2) \ 2
        optHabAutoLimp.Checked = (intMASRL And 4) = 4
        optDesabAutoLimp.Checked = Not optHabAutoLimp.Checked
    End Sub

    ' A faixa 4-20 mA/2-10 V não aceita limites negativos; as alterações marcam o arquivo como modificado.
    Private Sub Retrans_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTRFaixa1.SelectedIndexChanged, cmbTRReferencia1.SelectedIndexChanged, nUDLowR1.ValueChanged, nUDHighR1.ValueChanged, cmbAl1Rele.SelectedIndexChanged, cmbAl2Rele.SelectedIndexChanged, cmbAlarme1.SelectedIndexChanged, nUpDowSetPoint1.ValueChanged, optHabAutoLimp.CheckedChanged
        ' Changes made while the form is hidden are not reported to frmMain.
        If Me.Visible Then frmMain.Sub_IndicarMudanca(True)
    End Sub

    ' Simulador da retransmissão (SSCO1): bit 10 habilita, bits 0-9 o valor em décimos de %.
    Private Sub trbRetValWMT_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trbRetValWMT.ValueChanged, trbRetValWMT.Scroll
        lblRetValWMT.Text = trbRetValWMT.Value & " %"
    End Sub

    ''' <summary>
    ''' Serves both the button and the enable option, and the option's change is ignored while the
    ''' form is hidden. For example, slider 55 gives 550, and with simulation on, 550 Or &amp;H400 =
    ''' 1574. The value is queued for the device only after it has been stored in _Config.
    ''' </summary>
    Private Sub cmdRetVal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRetVal.Click, optSimRetHab.CheckedChanged
        If sender Is optSimRetHab And Not Me.Visible Then Exit Sub
        Dim intSSCO1 As Integer = trbRetValWMT.Value * 10
        If optSimRetHab.Checked Then intSSCO1 = intSSCO1 Or &H400
        If MDBFunInt_UpdateConfigWMT305("SSCO1", intSSCO1) > 0 Then
            Call Sub_EnviaRegistroWMT305("SSCO1", intSSCO1, gcstAsyncOLDownloadOnlineWMT305)
        End If
    End Sub
#End Region

#Region "Parâmetros do equipamento (ler/escrever)"
    ' Valor atual de um registro na tabela _Modbus (atualizada pela monitoração online).
    Private Function funbln_GetValorModbusWMT305(ByVal pstrMnemonico As String, ByRef psngValor As Single) As Boolean
        ' The equipment name picks the table <name>_Modbus in gdbTrab. -1 stands for no value, so
        ' a register that really holds -1 also returns False.
        Dim intIDEqui As Integer = 0
        Dim strNomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)
        psngValor = MDBFunSng_GetValorTabelaWMT305(gdbTrab, strNomeEqui & "_Modbus", pstrMnemonico)
        Return psngValor <> -1
    End Function

    ' Escreve um registro no equipamento (Modbus função 6 no Offset do mnemônico) pela fila assíncrona; com a função 3,
    ' lê pintValor registros a partir dele (o executor entrega a resposta a Sub_MostraLeituraWMT305).
    Private Sub Sub_EnviaRegistroWMT305(ByVal pstrMnemonico As String, ByVal pintValor As Integer, ByVal pintComando As Integer, Optional ByVal pintFuncao As Integer = 6)
        ' Nothing is queued unless the online state bit is set in gintOnLineStatus. An unknown
        ' mnemonic, reported as a negative offset, shows a message instead.
        If (gintOnLineStatus And gcstOnlineState) = 0 Then Exit Sub
        Dim intIDEqui As Integer = 0
        Dim strNomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)
        Dim intOffset As Integer = MDBFunInt_GetOffsetWMT305(strNomeEqui & "_Modbus", pstrMnemonico)
        If intOffset < 0 Then
            MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Masking to 16 bits lets negatives go out as their word: -1 becomes 65535, sent as bytes
        ' 255, 255.
        pintValor = pintValor And &HFFFF
        ' The frame is appended to gAsyncCmmdSend, growing it by one, and UBound requires the
        ' array to exist already. Its bytes are device ID, function, offset high and low, then
        ' value high and low (for function 3, the register count). For example, offset 300 and
        ' value 1234 give 1, 44, 4, 210 after the ID and function.
        Dim lngIndice As Long = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngIndice)
        gAsyncCmmdSend(lngIndice).Buffer = Chr(gbytID) & Chr(pintFuncao) & Chr(intOffset \ 256) & Chr(intOffset Mod 256) & _
                                           Chr(pintValor \ 256) & Chr(pintValor Mod 256)
        gAsyncCmmdSend(lngIndice).TimeOut = 1000
        ' CommandIndex is the code that Sub_MostraLeituraWMT305's Select Case uses to tell the
        ' read requests apart.
        gAsyncCmmdSend(lngIndice).CommandIndex = pintComando
    End Sub

    ' TEMPCOEF (três casas decimais) e THRE_FLT: o valor lido pela monitoração e a escrita no equipamento.
    Private Sub Sub_LerRegistro(ByVal pstrMnemonico As String, ByVal ptxtValor As TextBox, ByVal psngDivisor As Single)
        ' Shows the stored register value divided by psngDivisor, so TEMPCOEF 1234 with divisor
        ' 1000 shows 1.234.
        Dim sngValor As Single = 0
        If funbln_GetValorModbusWMT305(pstrMnemonico, sngValor) Then
            ptxtValor.Text = CStr(sngValor / psngDivisor)
        Else
            MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub cmdLerCoefTemp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerCoefTemp.Click
        Call Sub_LerRegistro("TEMPCOEF", txtCoefTemp, 1000)
    End Sub

    Private Sub cmdEnviarCoefTemp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarCoefTemp.Click
        ' The box value is scaled by 1000 and rounded by CInt, which rounds halves to even.
        Call Sub_EnviaRegistroWMT305("TEMPCOEF", CInt(nUDCoefTemp.Value * 1000), gcstAsyncOLSendCmdEscritaCoefTemp)
    End Sub

    Private Sub cmdLerThresholdFiltro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerThresholdFiltro.Click
        Call Sub_LerRegistro("THRE_FLT", txtThresholdFiltro, 1)
    End Sub

    Private Sub cmdEnviarThresholdFiltro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarThresholdFiltro.Click
        ' The filter threshold goes out unscaled; the read button divides by 1 to match.
        Call Sub_EnviaRegistroWMT305("THRE_FLT", CInt(nDUThresholdFiltro.Value), gcstAsyncOLSendCmdEscritaThresholdFiltro)
    End Sub

    ' Leitura pedida por esta tela (o executor a chama): cada registro lido vai para a sua linha na tabela _Modbus,
    ' como a monitoração online os guarda, e é mostrado na caixa do botão.
    Public Sub Sub_MostraLeituraWMT305(ByVal pintCommandIndex As Integer, ByVal pstrBuffer As String)
        Dim strResposta As String = ""
        ' The request frame gives the register count (low byte at char 6) and the start offset
        ' (chars 3 and 4). The reply must hold at least 3 + 2 * intQtde chars, with register i at
        ' chars 4 + 2i and 5 + 2i; a failed or short reply stores nothing and updates no box. For
        ' example, a 5-register read from offset 100 stores offsets 100..104.
        Dim intQtde As Integer = Asc(Mid(pstrBuffer, 6, 1))
        Dim intOffset As Integer = Asc(Mid(pstrBuffer, 3, 1)) * 256 + Asc(Mid(pstrBuffer, 4, 1))
        If Not MCO_FunboolEnvRecDado(1, pstrBuffer, strResposta, 5 + 2 * intQtde) OrElse Len(strResposta) < 3 + 2 * intQtde Then Exit Sub
        For i As Integer = 0 To intQtde - 1
            Call Sub_GravaModbusWMT305(intOffset + i, Asc(Mid(strResposta, 4 + 2 * i, 1)) * 256 + Asc(Mid(strResposta, 5 + 2 * i, 1)))
        Next
        ' The box is filled from the table after the new values are stored, so Sub_LerRegistro and
        ' func_LerDataHora see this reply.
        Select Case pintCommandIndex
            Case gcstAsyncOLSendCmdLerID_PA : Call Sub_LerRegistro("ID_PA", txtProfibusID, 1)
            Case gcstAsyncOLSendCmdLerTempRef : Call Sub_LerRegistro("TEMP_REF", txtTempRef, 1)
            Case gcstAsyncOLSendCmdLerNumPtsFiltro : Call Sub_LerRegistro("NPTS_FLT", txtNumPtsFiltro, 1)
            Case gcstAsyncOLSendCmdWM305_LerDataHora : Call func_LerDataHora()
        End Select
    End Sub

    ' Escrita pedida por esta tela que o executor envia e cuja resposta guarda (o data logger e a FIFO, em CLOG).
    Public Sub Sub_MostraEscritaWMT305(ByVal pstrBuffer As String)
        ' Once FunBlnSendGenericCmd06 reports success, the offset and value taken from the request
        ' frame itself (chars 3-4 and 5-6) are stored, and the data-logger state is then
        ' refreshed.
        If Not FunBlnSendGenericCmd06(pstrBuffer) Then Exit Sub
        Call Sub_GravaModbusWMT305(Asc(Mid(pstrBuffer, 3, 1)) * 256 + Asc(Mid(pstrBuffer, 4, 1)), Asc(Mid(pstrBuffer, 5, 1)) * 256 + Asc(Mid(pstrBuffer, 6, 1)))
        Call funblnUpdateDataLogger()
    End Sub

    Private Sub Sub_GravaModbusWMT305(ByVal pintOffset As Integer, ByVal pintValor As Integer)
        Dim intIDEqui As Integer = 0
        Dim strNomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)
        ' Parameterised update of every row of <name>_Modbus with this Offset; if no row matches,
        ' nothing changes. Only the table name is concatenated into the SQL.
        Dim qdfQuery As DAO.QueryDef = gdbTrab.CreateQueryDef("", "PARAMETERS pValor Single, pOffset Short; UPDATE [" & strNomeEqui & "_Modbus] SET Valor = pValor WHERE Offset = pOffset ;")
        qdfQuery.Parameters("pValor").Value = pintValor
        qdfQuery.Parameters("pOffset").Value = pintOffset
        qdfQuery.Execute()
    End Sub

    Private Sub cmdLerProfibusID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerProfibusID.Click
        ' Read buttons queue function 3 with a count of 1, and the reply is shown by
        ' Sub_MostraLeituraWMT305 under the matching command index. Send buttons queue function 6
        ' with the box value.
        Call Sub_EnviaRegistroWMT305("ID_PA", 1, gcstAsyncOLSendCmdLerID_PA, 3)
    End Sub

    Private Sub cmdEnviarProfibusID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarProfibusID.Click
        Call Sub_EnviaRegistroWMT305("ID_PA", CInt(nUDProfibusID.Value), gcstAsyncOLSendCmdAlterarID_PA)
    End Sub

    Private Sub cmdLerNumPtsFiltro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerNumPtsFiltro.Click
        Call Sub_EnviaRegistroWMT305("NPTS_FLT", 1, gcstAsyncOLSendCmdLerNumPtsFiltro, 3)
    End Sub

    Private Sub cmdEnviarNumPtsFiltro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarNumPtsFiltro.Click
        Call Sub_EnviaRegistroWMT305("NPTS_FLT", CInt(nDUNumPtsFiltro.Value), gcstAsyncOLSendCmdEscritaNumPtsFiltro)
    End Sub

    Private Sub cmdLerTempRef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerTempRef.Click
        Call Sub_EnviaRegistroWMT305("TEMP_REF", 1, gcstAsyncOLSendCmdLerTempRef, 3)
    End Sub

    Private Sub cmdEnviarTempRef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarTempRef.Click
        Call Sub_EnviaRegistroWMT305("TEMP_REF", CInt(nUDTempRef.Value), gcstAsyncOLSendCmdenviarTempRef)
    End Sub

    ' Mostra a configuração das frequências RF com a senha da família (a mesma da compensação no data log).
    Private Sub cmdHabilitarConfRF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHabilitarConfRF.Click
        ' Only an exact match makes the RF group visible; any other text hides it again.
        If txtSenha.Text = "9999" Then
            gbConfigRF.Visible = True
        Else
            gbConfigRF.Visible = False
            MsgBox("Senha incorreta", MsgBoxStyle.Exclamation)
        End If
    End Sub
#End Region

#Region "Data logger"
    ' O relógio do equipamento (MINUTE .. YEAR, os campos que a calibração escreve), como a monitoração o leu.
    Public Function func_LerDataHora() As Boolean
        ' Needs all five fields in the _Modbus table. If any is missing it returns False and the
        ' label keeps its text. For example, MINUTE 5, HOUR 14, DAY 3, MONTH 7 and YEAR 24 show
        ' 03/07/24 14:05.
        Dim strCampo() As String = {"MINUTE", "HOUR", "DAY", "MONTH", "YEAR"}
        Dim sngCampo(4) As Single
        For i As Integer = 0 To 4
            If Not funbln_GetValorModbusWMT305(strCampo(i), sngCampo(i)) Then Return False
        Next
        lblDataHora.Text = Format(sngCampo(2), "00") & "/" & Format(sngCampo(3), "00") & "/" & Format(sngCampo(4), "00") & " " & _
                           Format(sngCampo(1), "00") & ":" & Format(sngCampo(0), "00")
        Return True
    End Function

    Private Sub cmdLerDataHora_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerDataHora.Click
        ' Asks for five registers from MINUTE's offset. The reply is stored by
        ' Sub_MostraLeituraWMT305, which then calls func_LerDataHora.
        Call Sub_EnviaRegistroWMT305("MINUTE", 5, gcstAsyncOLSendCmdWM305_LerDataHora, 3)
    End Sub

    ' CLOG: bit 0 liga o data logger, bit 1 a FIFO; os outros bits ficam como a monitoração os leu.
    Private Sub Sub_EnviaCLOG(ByVal pintBit As Integer, ByVal pblnLiga As Boolean, ByVal pintComando As Integer)
        ' Starts from the last stored CLOG, or 0 when there is none, and changes only the given
        ' bit. For example, CLOG 3 with the logger stopped (bit 1 cleared) sends 3 And Not 1 = 2.
        Dim sngCLOG As Single = 0
        Dim intCLOG As Integer = If(funbln_GetValorModbusWMT305("CLOG", sngCLOG), CInt(sngCLOG), 0)
        Call Sub_EnviaRegistroWMT305("CLOG", If(pblnLiga, intCLOG Or pintBit, intCLOG And Not pintBit), pintComando)
    End Sub

    Private Sub cmdAquiR1Iniciar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAquiR1Iniciar.Click
        Call Sub_EnviaCLOG(1, True, gcstAsyncOLSendCmdWM305_LIGAR_DATALOGGER)
    End Sub

    Private Sub cmdAquiR1Parar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAquiR1Parar.Click
        Call Sub_EnviaCLOG(1, False, gcstAsyncOLSendCmdWM305_DESLIGAR_DATALOGGER)
    End Sub

    Private Sub cmdFIFO_DATALOGGER_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFIFO_DATALOGGER.Click
        Call Sub_EnviaCLOG(2, True, gcstAsyncOLSendCmdWM305_LIGAR_FIFO)
    End Sub

    Private Sub cmdDesligarFIFO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDesligarFIFO.Click
        Call Sub_EnviaCLOG(2, False, gcstAsyncOLSendCmdWM305_DESLIGAR_FIFO)
    End Sub

    Public Function func_LerQtdePacotesDataLogger() As Boolean
        Dim sngPacotes As Single = 0
        If Not funbln_GetValorModbusWMT305("PLOG", sngPacotes) Then Return False
        ' The spin box is updated only when the user is not editing it and the value lies within
        ' its range.
        If Not nUD_QtdePacotes.Focused And sngPacotes >= nUD_QtdePacotes.Minimum And sngPacotes <= nUD_QtdePacotes.Maximum Then
            nUD_QtdePacotes.Value = sngPacotes
        End If
        Return True
    End Function

    Private Sub cmdEnviarQtdePacotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarQtdePacotes.Click
        ' The packet count and the log interval are sent as raw words from their spin boxes.
        Call Sub_EnviaRegistroWMT305("PLOG", CInt(nUD_QtdePacotes.Value), gcstAsyncOLSendCmdWM305_QtdePacotes)
    End Sub

    Private Sub cmdIntervaloLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIntervaloLog.Click
        Call Sub_EnviaRegistroWMT305("ILOG", CInt(nUDDataLoggerIntervalo.Value), gcstAsyncOLSendCmdWM305_IntervaloLog)
    End Sub

    Private Sub cmbAbrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAbrir.Click
        ' A save dialog is used because the download creates the file rather than reading it.
        ' Choosing a path enables the download button.
        Using dlg As New SaveFileDialog
            dlg.Filter = "Log (*.Log)|*.Log"
            If dlg.ShowDialog() = DialogResult.OK Then
                txtFileOpened.Text = dlg.FileName
                cmdExplorarMem.Enabled = True
            End If
        End Using
    End Sub

    Private Sub cmdDataLogAbrirArq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDataLogAbrirArq.Click
        frmWMT305_DataLog.Show()
    End Sub

    ' Memória do data logger: os pacotes que o equipamento conta em PLOG, cada um de 13 registros a partir de MLOG
    ' (o relógio MINUTE .. YEAR e DEFA .. FREQ), baixados pelo worker para o arquivo .Log escolhido em cmbAbrir.
    Private mintPacotesDataLogger As Integer
    ''' <summary>
    ''' These four fields (the packet count, the MLOG start offset, the PDMA decimal point and the
    ''' equipment name) are set by FunBln_BaixarDataLogger on the UI thread before the worker
    ''' starts, and afterwards read by DoWork, ProgressChanged and RunWorkerCompleted.
    ''' </summary>
    Private mintMemoriaDataLogger As Integer
    Private mintPontoDecimalDataLogger As Integer
    Private mstrNomeEquiDataLogger As String = ""

    Private Sub cmdExplorarMem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExplorarMem.Click
        ' A path must be chosen first. The request reads PLOG (one register), and its command
        ' index routes the frame to FunBln_BaixarDataLogger.
        If txtFileOpened.Text.Trim = "" Then
            MsgBox("É necessário selecionar um caminho para download do arquivo!", vbExclamation)
            Exit Sub
        End If
        Call Sub_EnviaRegistroWMT305("PLOG", 1, gcstAsyncOLSendUploadWMT305DataLogger, 3)
    End Sub

    ''' <summary>
    ''' Run by the executor: PLOG read from the device, the .Log file made as frmWMT305_DataLog's
    ''' cmdNovo makes it (the equipment's _Log table copied from Trab.mdb), and the download worker
    ''' started with the online polling stopped, as frmWED701_Comm does for its card.
    ''' </summary>
    Public Function FunBln_BaixarDataLogger(ByVal pstrBuffer As String) As Boolean
        Dim strResposta As String = ""
        Dim intIDEqui As Integer = 0
        Call Sub_GetIDandNomeEqui(intIDEqui, mstrNomeEquiDataLogger)
        ' Returns False without starting anything when a download is already running, when the
        ' PLOG reply fails or is shorter than 5 chars, or when MLOG has no offset. The packet
        ' count is the word in chars 4-5 of the reply.
        If bgwThread_Comm_Baixar_DataLogger.IsBusy Then Return False
        If Not MCO_FunboolEnvRecDado(1, pstrBuffer, strResposta, 7) OrElse Len(strResposta) < 5 Then Return False
        mintPacotesDataLogger = Asc(Mid(strResposta, 4, 1)) * 256 + Asc(Mid(strResposta, 5, 1))
        mintMemoriaDataLogger = MDBFunInt_GetOffsetWMT305(mstrNomeEquiDataLogger & "_Modbus", "MLOG")
        ' Math.Max clamps a negative PDMA, the -1 no-value marker included, to 0 decimal places.
        mintPontoDecimalDataLogger = CInt(Math.Max(0, MDBFunSng_GetValorConfigWMT305("PDMA")))
        If mintMemoriaDataLogger < 0 Then
            MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
            Return False
        End If

        ' Any existing file at the chosen path is deleted, a new database is created there and the
        ' _Log table is copied into it. The worker then opens the file by the path passed as its
        ' argument.
        Dim fi As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(txtFileOpened.Text.Trim)
        If fi.Exists Then Kill(fi.FullName)
        Call Mod_DataBase.ModSub_CriaBancoDeDados(fi.DirectoryName & "\", fi.Name, True, False, ".Log")
        Dim dbLog As DAO.Database = DAODBEngine_definst.OpenDatabase(fi.FullName)
        Call Mod_DataBase.ModSub_CopiaTabela(mstrNomeEquiDataLogger & "_Log", gdbTrab, dbLog, fi.DirectoryName & "\", fi.Name, mstrNomeEquiDataLogger & "_Log")
        dbLog.Close()

        ' The polling timer is stopped before the worker starts, so the two do not use the link at
        ' once; RunWorkerCompleted turns it back on.
        frmMain.tmrOnLineComm.Enabled = False
        bgwThread_Comm_Baixar_DataLogger.RunWorkerAsync(fi.FullName)
        Return True
    End Function

    ''' <summary>
    ''' Runs on the worker thread: each packet read (function 3, 13 registers) becomes one row of
    ''' the _Log table, Index and TAG counted from 0 as frmWMT305_DataLog counts them; the live
    ''' Brix of the packet goes to BRIX_ON, scaled by the decimal point as the polling scales it.
    ''' Result is the number of packets written.
    ''' </summary>
    Private Sub bgwThread_Comm_Baixar_DataLogger_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwThread_Comm_Baixar_DataLogger.DoWork
        Dim strResposta As String = ""
        Dim intPalavra(12) As Integer
        e.Result = 0
        bgwThread_Comm_Baixar_DataLogger.ReportProgress(0)
        ' The worker opens its own connection to the file, separate from the one
        ' FunBln_BaixarDataLogger closed.
        Dim dbLog As DAO.Database = DAODBEngine_definst.OpenDatabase(CStr(e.Argument))
        Dim rsLog As DAO.Recordset = dbLog.OpenRecordset(mstrNomeEquiDataLogger & "_Log", DAO.RecordsetTypeEnum.dbOpenDynaset)
        Try
            For intPacote As Integer = 1 To mintPacotesDataLogger
                ' Packets are 13 registers apart, so with MLOG at offset 1000, packet 3 starts at
                ' 1026. A failed reply, or one shorter than 29 chars (3 header plus 26 data), ends
                ' the loop and leaves e.Result at the last packet stored.
                Dim intEndereco As Integer = mintMemoriaDataLogger + 13 * (intPacote - 1)
                Dim strPedido As String = Chr(gbytID) & Chr(3) & Chr(intEndereco \ 256) & Chr(intEndereco Mod 256) & Chr(0) & Chr(13)
                If Not MCO_FunboolEnvRecDado(1, strPedido, strResposta, 31) OrElse Len(strResposta) < 29 Then Exit For
                For i As Integer = 0 To 12
                    intPalavra(i) = Asc(Mid(strResposta, 4 + 2 * i, 1)) * 256 + Asc(Mid(strResposta, 5 + 2 * i, 1))
                Next
                ' Words 0..4 are minute, hour, day, month and year since 2000, so (30, 14, 5, 6,
                ' 24) gives 5 June 2024 14:30. DateSerial rolls out-of-range day or month values
                ' over instead of failing.
                Dim dtmPacote As Date = DateSerial(2000 + intPalavra(4), intPalavra(3), intPalavra(2)).Add(New TimeSpan(intPalavra(1), intPalavra(0), 0))
                rsLog.AddNew()
                rsLog.Fields("Selecionado").Value = True
                ' Packet 1 becomes Index 0 and TAG P0.
                rsLog.Fields("Index").Value = intPacote - 1
                rsLog.Fields("Date_Time").Value = dtmPacote
                rsLog.Fields("Date_Time_Text").Value = dtmPacote.ToString()
                rsLog.Fields("TAG").Value = "P" & CStr(intPacote - 1)
                rsLog.Fields("DEFA").Value = intPalavra(5)
                rsLog.Fields("ATEN").Value = intPalavra(6)
                ' With PDMA 2, a raw 1234 is stored as 12.34.
                rsLog.Fields("BRIX_ON").Value = intPalavra(7) / 10 ^ mintPontoDecimalDataLogger
                rsLog.Fields("TAMO").Value = intPalavra(8)
                rsLog.Fields("POTE").Value = intPalavra(11)
                rsLog.Fields("FREQ").Value = intPalavra(12)
                rsLog.Update()
                ' ReportProgress carries the packet count, not a percentage, and ProgressChanged
                ' treats it as a count.
                e.Result = intPacote
                bgwThread_Comm_Baixar_DataLogger.ReportProgress(intPacote)
            Next
        Finally
            ' The recordset and the file are closed even if a read or write throws, so the .Log
            ' file is released before RunWorkerCompleted.
            rsLog.Close()
            dbLog.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread. Progress 0 opens the status bar's progress, the others are the
    ''' packets written so far. The polling stays stopped while the worker holds the link (the
    ''' executor's timer tick turns it on again as it ends).
    ''' </summary>
    Private Sub bgwThread_Comm_Baixar_DataLogger_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwThread_Comm_Baixar_DataLogger.ProgressChanged
        If e.ProgressPercentage = 0 Then
            frmMain.tmrOnLineComm.Enabled = False
            frmMain.sbStatusBar_Panel3.Minimum = 0
            ' Maximum is at least 1, so a download of zero packets still gives a valid range, and
            ' later values are clamped to it.
            frmMain.sbStatusBar_Panel3.Maximum = Math.Max(1, mintPacotesDataLogger)
            frmMain.sbStatusBar_Panel3.Value = 0
            frmMain.sbStatusBar_Panel3.Visible = True
        Else
            frmMain.sbStatusBar_Panel3.Value = Math.Min(e.ProgressPercentage, frmMain.sbStatusBar_Panel3.Maximum)
        End If
    End Sub

    Private Sub bgwThread_Comm_Baixar_DataLogger_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwThread_Comm_Baixar_DataLogger.RunWorkerCompleted
        frmMain.sbStatusBar_Panel3.Visible = False
        frmMain.tmrOnLineComm.Enabled = True
        ' OrElse matters here: reading e.Result after the worker threw raises an exception, so it
        ' is read only when e.Error is Nothing. A download that stopped early leaves e.Result
        ' below the packet count and shows the error.
        If e.Error IsNot Nothing OrElse CInt(e.Result) < mintPacotesDataLogger Then
            MsgBox("Erro na transferência de dados do arquivo!", MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
        End If
    End Sub
#End Region

End Class
