<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHistorico
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdExistente = New System.Windows.Forms.Button()
        Me.dgridHistorico = New System.Windows.Forms.DataGridView()
        Me.Sequencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Data_Inicio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Data_Final = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Qtde_Pontos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.txtFilePath = New System.Windows.Forms.TextBox()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdNovo = New System.Windows.Forms.Button()
        CType(Me.dgridHistorico, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdExistente
        '
        Me.cmdExistente.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExistente.Location = New System.Drawing.Point(527, 15)
        Me.cmdExistente.Name = "cmdExistente"
        Me.cmdExistente.Size = New System.Drawing.Size(71, 22)
        Me.cmdExistente.TabIndex = 0
        Me.cmdExistente.Text = "Existente"
        Me.cmdExistente.UseVisualStyleBackColor = True
        '
        'dgridHistorico
        '
        Me.dgridHistorico.AllowUserToAddRows = False
        Me.dgridHistorico.AllowUserToDeleteRows = False
        Me.dgridHistorico.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgridHistorico.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgridHistorico.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Sequencia, Me.Data_Inicio, Me.Data_Final, Me.Qtde_Pontos})
        Me.dgridHistorico.Location = New System.Drawing.Point(44, 43)
        Me.dgridHistorico.MultiSelect = False
        Me.dgridHistorico.Name = "dgridHistorico"
        Me.dgridHistorico.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgridHistorico.Size = New System.Drawing.Size(477, 160)
        Me.dgridHistorico.TabIndex = 1
        '
        'Sequencia
        '
        Me.Sequencia.HeaderText = "Seqüência"
        Me.Sequencia.Name = "Sequencia"
        Me.Sequencia.Width = 70
        '
        'Data_Inicio
        '
        Me.Data_Inicio.HeaderText = "Data Início"
        Me.Data_Inicio.Name = "Data_Inicio"
        Me.Data_Inicio.Width = 140
        '
        'Data_Final
        '
        Me.Data_Final.HeaderText = "Data Final"
        Me.Data_Final.Name = "Data_Final"
        Me.Data_Final.Width = 140
        '
        'Qtde_Pontos
        '
        Me.Qtde_Pontos.HeaderText = "Qte Pontos"
        Me.Qtde_Pontos.Name = "Qtde_Pontos"
        Me.Qtde_Pontos.Width = 80
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(527, 71)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(71, 22)
        Me.cmdOk.TabIndex = 2
        Me.cmdOk.Text = "Abrir"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'lblFile
        '
        Me.lblFile.AutoSize = True
        Me.lblFile.Location = New System.Drawing.Point(3, 18)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(38, 13)
        Me.lblFile.TabIndex = 3
        Me.lblFile.Text = "Nome:"
        '
        'txtFilePath
        '
        Me.txtFilePath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFilePath.Location = New System.Drawing.Point(44, 15)
        Me.txtFilePath.Name = "txtFilePath"
        Me.txtFilePath.Size = New System.Drawing.Size(477, 20)
        Me.txtFilePath.TabIndex = 4
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.Location = New System.Drawing.Point(527, 99)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(71, 22)
        Me.cmdCancelar.TabIndex = 5
        Me.cmdCancelar.Text = "Sair"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdNovo
        '
        Me.cmdNovo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdNovo.Location = New System.Drawing.Point(527, 43)
        Me.cmdNovo.Name = "cmdNovo"
        Me.cmdNovo.Size = New System.Drawing.Size(71, 22)
        Me.cmdNovo.TabIndex = 6
        Me.cmdNovo.Text = "Novo"
        Me.cmdNovo.UseVisualStyleBackColor = True
        '
        'frmHistorico
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(612, 208)
        Me.Controls.Add(Me.cmdNovo)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.txtFilePath)
        Me.Controls.Add(Me.lblFile)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.dgridHistorico)
        Me.Controls.Add(Me.cmdExistente)
        Me.Name = "frmHistorico"
        Me.Text = "Histórico"
        CType(Me.dgridHistorico, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
