Option Compare Text

Imports System.Math
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.Win32

Partial Public Class frmWMT305_Config
    Inherits System.Windows.Forms.Form

    Private Sub optCurvaRF2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub cmbTipoEqLinear_DEF_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbTipoEqLinear_DEF.SelectedIndexChanged
        Try


            ' ffase and fbrix_fase are read only after this call, so whatever it leaves in them is
            ' what the checks and the fit below use.
            RegressaoDefasagem()

            ' Two readings are the least a degree-1 fit needs. On this path the button is disabled
            ' and the label keeps whatever text and colour it last had.
            If (ffase Is Nothing) OrElse (ffase.Length < 2) Then

                ' Então não podemos calcular e não podemos configurar como bi-unívoca.

                Me.cmdSalvarCurvaDEFA.Enabled = False

                Me.lblNaoBiunivoca_DEF_RF1.Visible = True
                Return
            End If


            ' Combo index 0 to 3 maps to degree 1 to 4, the same order ConfigTipoEquacaoDEF uses
            ' for the boxes and equation text.
            Dim grauPolinomio As Integer = cmbTipoEqLinear_DEF.SelectedIndex + 1
            ' Fit.Polynomial returns degree + 1 coefficients with the constant term first. So
            ' coefsDEF(0) is the constant and the last entry multiplies x^degree. This is the
            ' reverse of the letter order on lblEquacaoDef, where a always multiplies the highest
            ' power. ffase is the x axis and fbrix_fase the y axis, paired by index.
            Dim coefsDEF As Double() = MathNet.Numerics.Fit.Polynomial(ffase, fbrix_fase, grauPolinomio, MathNet.Numerics.LinearRegression.DirectRegressionMethod.QR)


            ' A NaN in any coefficient means the points could not fix a curve of this degree.
            ' Saving stays off until another degree or point set passes.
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

            ' The curve is judged only between the smallest and largest measured reading, not
            ' outside that range.
            Dim minLeitura As Double = ffase.Min()
            Dim maxLeitura As Double = ffase.Max()

            ' This is the only path that enables saving. Every other exit, including the Catch,
            ' disables the button.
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

    Private Sub cmdSalvarCurvaDEFA_Click(sender As System.Object, e As System.EventArgs) Handles cmdSalvarCurvaDEFA.Click
        Dim escreveu As Boolean

        If optSinalDefasagem_RF1.Checked = True Then
            MsgBox("A opção de usar Defasagem está habilitada. Os coeficientes serão aramazenados na curva RF1", MsgBoxStyle.Exclamation)
            Call Sub_SalvaCoeficientesDEFA()
        Else
            MsgBox("A opção de usar Atenuação está habilitada. Os coeficientes Não serão aramazenados na curva RF1", MsgBoxStyle.Critical)
        End If


        ' This runs in both branches, so the grid is written even when the attenuation option is
        ' chosen and the coefficients are not.
        escreveu = FunBln_SaveDBGridValueLinDEF(0) ' so usa o CH1

    End Sub

    ''' <summary>
    ''' Clears every coefficient box, then shows degree + 1 of them. Index 0 shows a and b, and each
    ''' higher index adds the next letter, up to e. Letter a always multiplies the highest power and
    ''' the last visible letter is the constant. An index outside 0 to 3 clears the boxes but leaves
    ''' visibility and the equation text as they were.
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
    ''' Follows the same layout as ConfigTipoEquacaoDEF for the RF2 boxes. However, the letter
    ''' labels and lblEquacaoDef are the same controls, so whichever of the two subs runs last
    ''' decides what they show.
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
    ''' Writes the attenuation curve as a high (H) and low (L) 16-bit word for each of the
    ''' coefficients A to E, plus TEQ1 for the degree. The results of the database updates are not
    ''' checked.
    ''' </summary>
    Public Sub Sub_SalvaCoeficientesATEN()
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

        ' tipoEQ1 equals the combo index for 0 to 3. With nothing selected (-1) it stays 0, and
        ' the curve is saved as degree 1.
        If Me.cmbTipoEqLinear_ATEN.SelectedIndex = 0 Then
            tipoEQ1 = 0
        ElseIf Me.cmbTipoEqLinear_ATEN.SelectedIndex = 1 Then
            tipoEQ1 = 1
        ElseIf Me.cmbTipoEqLinear_ATEN.SelectedIndex = 2 Then
            tipoEQ1 = 2
        ElseIf Me.cmbTipoEqLinear_ATEN.SelectedIndex = 3 Then
            tipoEQ1 = 3
        End If

        ' TEQ1 is written before the grid check, so an early exit below still leaves the new
        ' degree stored with every coefficient at zero.
        If MDBFunInt_UpdateConfigWMT305("TEQ1", tipoEQ1) > 0 Then
        Else
        End If

        'ver qual é a primeira linha vazia do grid...
        Dim intGridLin As Integer = -1 'linha onde A COLUNA VALOR ESTA VAZIA
        Dim i As Integer = 0
        ' The late-bound comparison treats an empty cell (Nothing) as 0, so a blank row counts as
        ' the end of the data.
        For i = 0 To Me.dgViewAtenuacao_RF1.Rows.Count - 1
            If Me.dgViewAtenuacao_RF1.Rows(i).Cells(1).Value = 0 And _
               Me.dgViewAtenuacao_RF1.Rows(i).Cells(2).Value = 0 Then
                intGridLin = i - 1 ' subtreai 1 pq a primeira coluna é cabecalho
                Exit For
            End If
        Next i

        ' se nenhuma linha estiver com dados ou a primeira linha tiver valor
        If intGridLin = -1 Or intGridLin = 0 Then
            ' The sub exits here when the first row with both cells at zero is row 0 or row 1. In
            ' that case the coefficients written above stay at zero.
            Exit Sub
        End If


        '--------------------------------------
        ' Processo a transformação coeficientes no formato DSP
        Dim LongCoef_fact As Single = 0
        Dim Coef_fact() As Byte
        Dim CoefH As Integer = 0
        Dim CoefL As Integer = 0

        ' Degree n stores n + 1 coefficients, from the constant letter down to a, each in the H/L
        ' pair with the same letter. For example, degree 1 writes b into COB1H/COB1L and a into
        ' COA1H/COA1L.
        If tipoEQ1 = 0 Then
            ' COLOCA OS DADOS NO MDB
            LongCoef_fact = Me.txtCoef_b_Aten.Text
            ' Coef_fact receives the four bytes of the Single. The high word is built from bytes 3
            ' and 2 and the low word from bytes 1 and 0. Keep that split if the byte order
            ' changes.
            Call FunBln_Convert_FloatTo4Bytes(LongCoef_fact, Coef_fact)

            ' Each word is 0 to 65535. If Coef_fact holds the Single in little-endian order, then
            ' 1.0 (0x3F800000) gives CoefH = 63*256 + 128 = 16256 and CoefL = 0.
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

End Class
