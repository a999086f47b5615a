<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWMT305_Estatistica
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgViewEstatistica = New System.Windows.Forms.DataGridView()
        Me.colPonto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLeitura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBrixMedido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBrixEstimado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colErro = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblR2 = New System.Windows.Forms.Label()
        Me.lblErroMedio = New System.Windows.Forms.Label()
        Me.cmdGrafico = New System.Windows.Forms.Button()
        Me.cmdFechar = New System.Windows.Forms.Button()
        CType(Me.dgViewEstatistica, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgViewEstatistica
        '
        Me.dgViewEstatistica.AllowUserToAddRows = False
        Me.dgViewEstatistica.AllowUserToDeleteRows = False
        Me.dgViewEstatistica.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgViewEstatistica.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colPonto, Me.colLeitura, Me.colBrixMedido, Me.colBrixEstimado, Me.colErro})
        Me.dgViewEstatistica.Location = New System.Drawing.Point(12, 12)
        Me.dgViewEstatistica.Name = "dgViewEstatistica"
        Me.dgViewEstatistica.ReadOnly = True
        Me.dgViewEstatistica.RowHeadersVisible = False
        Me.dgViewEstatistica.Size = New System.Drawing.Size(460, 300)
        '
        'colPonto
        '
        Me.colPonto.HeaderText = "Ponto"
        Me.colPonto.Name = "colPonto"
        Me.colPonto.Width = 50
        '
        'colLeitura
        '
        Me.colLeitura.HeaderText = "Leitura"
        Me.colLeitura.Name = "colLeitura"
        Me.colLeitura.Width = 90
        '
        'colBrixMedido
        '
        Me.colBrixMedido.HeaderText = "Brix medido (BM)"
        Me.colBrixMedido.Name = "colBrixMedido"
        Me.colBrixMedido.Width = 100
        '
        'colBrixEstimado
        '
        Me.colBrixEstimado.HeaderText = "Brix estimado (BE)"
        Me.colBrixEstimado.Name = "colBrixEstimado"
        Me.colBrixEstimado.Width = 110
        '
        'colErro
        '
        Me.colErro.HeaderText = "BE - BM"
        Me.colErro.Name = "colErro"
        Me.colErro.Width = 90
        '
        'lblR2
        '
        Me.lblR2.Location = New System.Drawing.Point(12, 320)
        Me.lblR2.Name = "lblR2"
        Me.lblR2.Size = New System.Drawing.Size(220, 18)
        Me.lblR2.Text = "R²:"
        '
        'lblErroMedio
        '
        Me.lblErroMedio.Location = New System.Drawing.Point(12, 340)
        Me.lblErroMedio.Name = "lblErroMedio"
        Me.lblErroMedio.Size = New System.Drawing.Size(220, 18)
        Me.lblErroMedio.Text = "Erro médio:"
        '
        'cmdGrafico
        '
        Me.cmdGrafico.Location = New System.Drawing.Point(316, 326)
        Me.cmdGrafico.Name = "cmdGrafico"
        Me.cmdGrafico.Size = New System.Drawing.Size(75, 25)
        Me.cmdGrafico.Text = "Gráfico"
        Me.cmdGrafico.UseVisualStyleBackColor = True
        '
        'cmdFechar
        '
        Me.cmdFechar.Location = New System.Drawing.Point(397, 326)
        Me.cmdFechar.Name = "cmdFechar"
        Me.cmdFechar.Size = New System.Drawing.Size(75, 25)
        Me.cmdFechar.Text = "Fechar"
        Me.cmdFechar.UseVisualStyleBackColor = True
        '
        'frmWMT305_Estatistica
        '
        Me.ClientSize = New System.Drawing.Size(484, 366)
        Me.Controls.Add(Me.dgViewEstatistica)
        Me.Controls.Add(Me.lblR2)
        Me.Controls.Add(Me.lblErroMedio)
        Me.Controls.Add(Me.cmdGrafico)
        Me.Controls.Add(Me.cmdFechar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmWMT305_Estatistica"
        Me.Text = "Estatística"
        CType(Me.dgViewEstatistica, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgViewEstatistica As System.Windows.Forms.DataGridView
    Friend WithEvents colPonto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLeitura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBrixMedido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colBrixEstimado As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colErro As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblR2 As System.Windows.Forms.Label
    Friend WithEvents lblErroMedio As System.Windows.Forms.Label
    Friend WithEvents cmdGrafico As System.Windows.Forms.Button
    Friend WithEvents cmdFechar As System.Windows.Forms.Button
End Class
