Option Compare Text
Imports MathNet.Numerics

''' <summary>
''' Validação de uma curva de calibração: para cada ponto da tabela (leitura, Brix medido) mostra o
''' Brix estimado pelo polinômio ajustado e o erro; frmWMT305_PlotEstat desenha BM x BE desta grade.
''' </summary>
Public Class frmWMT305_Estatistica

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MdiParent = My.Forms.frmMain
    End Sub

    ''' <summary>
    ''' pdgvPontos: grade de calibração (coluna 1 leitura, coluna 2 Brix), terminada na primeira
    ''' linha (0, 0). pintOrdem: ordem do polinômio (1 a 4).
    ''' </summary>
    Public Sub Sub_CalculaEstatistica(ByVal pdgvPontos As DataGridView, ByVal pintOrdem As Integer)
        Dim lstLeitura As New List(Of Double)
        Dim lstBrix As New List(Of Double)

        dgViewEstatistica.Rows.Clear()
        For Each row As DataGridViewRow In pdgvPontos.Rows
            Dim dblLeitura As Double = Val(CStr(row.Cells(1).Value))
            Dim dblBrix As Double = Val(CStr(row.Cells(2).Value))
            If dblLeitura = 0 And dblBrix = 0 Then Exit For
            lstLeitura.Add(dblLeitura)
            lstBrix.Add(dblBrix)
        Next

        If pintOrdem < 1 Then pintOrdem = 1
        If lstLeitura.Count <= pintOrdem Then
            MsgBox("São necessários pelo menos " & pintOrdem + 1 & " pontos para a curva de ordem " & pintOrdem & ".", MsgBoxStyle.Exclamation)
            lblR2.Text = "R²:"
            lblErroMedio.Text = "Erro médio:"
            Exit Sub
        End If

        Dim dblCoef() As Double = Fit.Polynomial(lstLeitura.ToArray(), lstBrix.ToArray(), pintOrdem)
        Dim dblEstimado(lstLeitura.Count - 1) As Double
        Dim dblSomaErro As Double = 0
        For i As Integer = 0 To lstLeitura.Count - 1
            For k As Integer = dblCoef.Length - 1 To 0 Step -1
                dblEstimado(i) = dblEstimado(i) * lstLeitura(i) + dblCoef(k)
            Next
            dblSomaErro = dblSomaErro + Math.Abs(dblEstimado(i) - lstBrix(i))
            dgViewEstatistica.Rows.Add(New Object() {i + 1, lstLeitura(i), lstBrix(i), Math.Round(dblEstimado(i), 3), Math.Round(dblEstimado(i) - lstBrix(i), 3)})
        Next
        lblR2.Text = "R²: " & Math.Round(GoodnessOfFit.RSquared(dblEstimado, lstBrix), 5)
        lblErroMedio.Text = "Erro médio: " & Math.Round(dblSomaErro / lstLeitura.Count, 3)
    End Sub

    Private Sub cmdGrafico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrafico.Click
        ' Reaberto para que o gráfico leia a grade atual.
        frmWMT305_PlotEstat.Close()
        frmWMT305_PlotEstat.Show()
    End Sub

    Private Sub cmdFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFechar.Click
        Me.Close()
    End Sub

End Class
