<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWBT306_DataLog
    Inherits System.Windows.Forms.Form

    'Descartar substituições do formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWBT306_DataLog))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.gbLogRegistro = New System.Windows.Forms.GroupBox
        Me.cmbLog = New System.Windows.Forms.Button
        Me.cmdLogAtualizar = New System.Windows.Forms.Button
        Me.gbLogArquivo = New System.Windows.Forms.GroupBox
        Me.cmdNovo = New System.Windows.Forms.Button
        Me.cmdExistente = New System.Windows.Forms.Button
        Me.cmdExportar = New System.Windows.Forms.Button
        Me.txtFilePath = New System.Windows.Forms.TextBox
        Me.lblFile = New System.Windows.Forms.Label
        Me.dgLog = New System.Windows.Forms.DataGridView
        Me.cmdGraficoRSxT = New System.Windows.Forms.Button
        Me.cmdGraficoBrixXS = New System.Windows.Forms.Button
        Me.gbAnaliseGrafica = New System.Windows.Forms.GroupBox
        Me.cmdFechar = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.MnuWBT306_DataLog = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuApagarReg = New System.Windows.Forms.ToolStripMenuItem
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cmbTransfLinXS = New System.Windows.Forms.Button
        Me.cmbTransfLinRS = New System.Windows.Forms.Button
        Me.ColSelect = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colIndex = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colDataHora = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colTag = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colEvento = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColXs = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colRS = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colCanalCorrente = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColTempInt = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colBrixMel = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colBrixMassa = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColBrixEstimado = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colPol = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColNivel = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colPureza = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColXSlin = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColRSLin = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gbLogRegistro.SuspendLayout()
        Me.gbLogArquivo.SuspendLayout()
        CType(Me.dgLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAnaliseGrafica.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.MnuWBT306_DataLog.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbLogRegistro
        '
        Me.gbLogRegistro.Controls.Add(Me.cmbLog)
        Me.gbLogRegistro.Controls.Add(Me.cmdLogAtualizar)
        Me.gbLogRegistro.Location = New System.Drawing.Point(196, 47)
        Me.gbLogRegistro.Name = "gbLogRegistro"
        Me.gbLogRegistro.Size = New System.Drawing.Size(115, 79)
        Me.gbLogRegistro.TabIndex = 21
        Me.gbLogRegistro.TabStop = False
        Me.gbLogRegistro.Text = "Registro"
        '
        'cmbLog
        '
        Me.cmbLog.Location = New System.Drawing.Point(15, 19)
        Me.cmbLog.Name = "cmbLog"
        Me.cmbLog.Size = New System.Drawing.Size(84, 23)
        Me.cmbLog.TabIndex = 6
        Me.cmbLog.Text = "Registrar"
        Me.cmbLog.UseVisualStyleBackColor = True
        '
        'cmdLogAtualizar
        '
        Me.cmdLogAtualizar.Location = New System.Drawing.Point(15, 47)
        Me.cmdLogAtualizar.Name = "cmdLogAtualizar"
        Me.cmdLogAtualizar.Size = New System.Drawing.Size(84, 23)
        Me.cmdLogAtualizar.TabIndex = 13
        Me.cmdLogAtualizar.Text = "Atualizar"
        Me.cmdLogAtualizar.UseVisualStyleBackColor = True
        '
        'gbLogArquivo
        '
        Me.gbLogArquivo.Controls.Add(Me.cmdNovo)
        Me.gbLogArquivo.Controls.Add(Me.cmdExistente)
        Me.gbLogArquivo.Location = New System.Drawing.Point(52, 47)
        Me.gbLogArquivo.Name = "gbLogArquivo"
        Me.gbLogArquivo.Size = New System.Drawing.Size(108, 79)
        Me.gbLogArquivo.TabIndex = 20
        Me.gbLogArquivo.TabStop = False
        Me.gbLogArquivo.Text = "Arquivo"
        '
        'cmdNovo
        '
        Me.cmdNovo.Location = New System.Drawing.Point(12, 19)
        Me.cmdNovo.Name = "cmdNovo"
        Me.cmdNovo.Size = New System.Drawing.Size(84, 23)
        Me.cmdNovo.TabIndex = 12
        Me.cmdNovo.Text = "Novo"
        Me.cmdNovo.UseVisualStyleBackColor = True
        '
        'cmdExistente
        '
        Me.cmdExistente.Location = New System.Drawing.Point(12, 47)
        Me.cmdExistente.Name = "cmdExistente"
        Me.cmdExistente.Size = New System.Drawing.Size(84, 23)
        Me.cmdExistente.TabIndex = 7
        Me.cmdExistente.Text = "Existente"
        Me.cmdExistente.UseVisualStyleBackColor = True
        '
        'cmdExportar
        '
        Me.cmdExportar.Location = New System.Drawing.Point(17, 19)
        Me.cmdExportar.Name = "cmdExportar"
        Me.cmdExportar.Size = New System.Drawing.Size(84, 23)
        Me.cmdExportar.TabIndex = 17
        Me.cmdExportar.Text = "Exportar"
        Me.cmdExportar.UseVisualStyleBackColor = True
        '
        'txtFilePath
        '
        Me.txtFilePath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFilePath.Location = New System.Drawing.Point(52, 21)
        Me.txtFilePath.Name = "txtFilePath"
        Me.txtFilePath.ReadOnly = True
        Me.txtFilePath.Size = New System.Drawing.Size(797, 20)
        Me.txtFilePath.TabIndex = 19
        '
        'lblFile
        '
        Me.lblFile.AutoSize = True
        Me.lblFile.Location = New System.Drawing.Point(11, 23)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(38, 13)
        Me.lblFile.TabIndex = 18
        Me.lblFile.Text = "Nome:"
        '
        'dgLog
        '
        Me.dgLog.AllowUserToAddRows = False
        Me.dgLog.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgLog.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgLog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgLog.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgLog.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSelect, Me.colIndex, Me.colDataHora, Me.colTag, Me.colEvento, Me.ColXs, Me.colRS, Me.colCanalCorrente, Me.ColTempInt, Me.colBrixMel, Me.colBrixMassa, Me.ColBrixEstimado, Me.colPol, Me.ColNivel, Me.colPureza, Me.ColXSlin, Me.ColRSLin})
        Me.dgLog.Location = New System.Drawing.Point(14, 132)
        Me.dgLog.MultiSelect = False
        Me.dgLog.Name = "dgLog"
        Me.dgLog.Size = New System.Drawing.Size(835, 247)
        Me.dgLog.TabIndex = 16
        '
        'cmdGraficoRSxT
        '
        Me.cmdGraficoRSxT.Location = New System.Drawing.Point(13, 18)
        Me.cmdGraficoRSxT.Name = "cmdGraficoRSxT"
        Me.cmdGraficoRSxT.Size = New System.Drawing.Size(148, 23)
        Me.cmdGraficoRSxT.TabIndex = 22
        Me.cmdGraficoRSxT.Text = "Gráfico f(t)"
        Me.cmdGraficoRSxT.UseVisualStyleBackColor = True
        '
        'cmdGraficoBrixXS
        '
        Me.cmdGraficoBrixXS.Location = New System.Drawing.Point(13, 47)
        Me.cmdGraficoBrixXS.Name = "cmdGraficoBrixXS"
        Me.cmdGraficoBrixXS.Size = New System.Drawing.Size(148, 23)
        Me.cmdGraficoBrixXS.TabIndex = 24
        Me.cmdGraficoBrixXS.Text = "Gráfico Brix"
        Me.cmdGraficoBrixXS.UseVisualStyleBackColor = True
        '
        'gbAnaliseGrafica
        '
        Me.gbAnaliseGrafica.Controls.Add(Me.cmdGraficoRSxT)
        Me.gbAnaliseGrafica.Controls.Add(Me.cmdGraficoBrixXS)
        Me.gbAnaliseGrafica.Location = New System.Drawing.Point(347, 47)
        Me.gbAnaliseGrafica.Name = "gbAnaliseGrafica"
        Me.gbAnaliseGrafica.Size = New System.Drawing.Size(175, 79)
        Me.gbAnaliseGrafica.TabIndex = 26
        Me.gbAnaliseGrafica.TabStop = False
        Me.gbAnaliseGrafica.Text = "Análise Gráfica"
        '
        'cmdFechar
        '
        Me.cmdFechar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFechar.Location = New System.Drawing.Point(765, 402)
        Me.cmdFechar.Name = "cmdFechar"
        Me.cmdFechar.Size = New System.Drawing.Size(84, 23)
        Me.cmdFechar.TabIndex = 27
        Me.cmdFechar.Text = "Fechar"
        Me.cmdFechar.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdExportar)
        Me.GroupBox1.Location = New System.Drawing.Point(725, 47)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(124, 78)
        Me.GroupBox1.TabIndex = 28
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Exportar"
        '
        'MnuWBT306_DataLog
        '
        Me.MnuWBT306_DataLog.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuApagarReg})
        Me.MnuWBT306_DataLog.Name = "ContextMenuStrip_CopyPaste"
        Me.MnuWBT306_DataLog.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MnuWBT306_DataLog.Size = New System.Drawing.Size(156, 26)
        '
        'MnuApagarReg
        '
        Me.MnuApagarReg.Image = CType(resources.GetObject("MnuApagarReg.Image"), System.Drawing.Image)
        Me.MnuApagarReg.Name = "MnuApagarReg"
        Me.MnuApagarReg.Size = New System.Drawing.Size(155, 22)
        Me.MnuApagarReg.Text = "Apagar registro"
        Me.MnuApagarReg.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmbTransfLinXS)
        Me.GroupBox2.Controls.Add(Me.cmbTransfLinRS)
        Me.GroupBox2.Location = New System.Drawing.Point(558, 47)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(131, 79)
        Me.GroupBox2.TabIndex = 22
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Transferir Linearização"
        '
        'cmbTransfLinXS
        '
        Me.cmbTransfLinXS.Location = New System.Drawing.Point(15, 19)
        Me.cmbTransfLinXS.Name = "cmbTransfLinXS"
        Me.cmbTransfLinXS.Size = New System.Drawing.Size(94, 23)
        Me.cmbTransfLinXS.TabIndex = 6
        Me.cmbTransfLinXS.Text = "Lin XS"
        Me.cmbTransfLinXS.UseVisualStyleBackColor = True
        '
        'cmbTransfLinRS
        '
        Me.cmbTransfLinRS.Location = New System.Drawing.Point(15, 47)
        Me.cmbTransfLinRS.Name = "cmbTransfLinRS"
        Me.cmbTransfLinRS.Size = New System.Drawing.Size(94, 23)
        Me.cmbTransfLinRS.TabIndex = 13
        Me.cmbTransfLinRS.Text = "Lin RS"
        Me.cmbTransfLinRS.UseVisualStyleBackColor = True
        '
        'ColSelect
        '
        Me.ColSelect.HeaderText = "Sel"
        Me.ColSelect.Name = "ColSelect"
        Me.ColSelect.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColSelect.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColSelect.Width = 40
        '
        'colIndex
        '
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.colIndex.DefaultCellStyle = DataGridViewCellStyle2
        Me.colIndex.HeaderText = "Index"
        Me.colIndex.Name = "colIndex"
        Me.colIndex.ReadOnly = True
        Me.colIndex.Width = 50
        '
        'colDataHora
        '
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        Me.colDataHora.DefaultCellStyle = DataGridViewCellStyle3
        Me.colDataHora.HeaderText = "Data Hora"
        Me.colDataHora.Name = "colDataHora"
        Me.colDataHora.ReadOnly = True
        Me.colDataHora.Width = 120
        '
        'colTag
        '
        Me.colTag.HeaderText = "TAG"
        Me.colTag.Name = "colTag"
        Me.colTag.Width = 60
        '
        'colEvento
        '
        Me.colEvento.FillWeight = 150.0!
        Me.colEvento.HeaderText = "Evento"
        Me.colEvento.Name = "colEvento"
        '
        'ColXs
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.ColXs.DefaultCellStyle = DataGridViewCellStyle4
        Me.ColXs.HeaderText = "XS"
        Me.ColXs.Name = "ColXs"
        Me.ColXs.ReadOnly = True
        Me.ColXs.Width = 60
        '
        'colRS
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Black
        Me.colRS.DefaultCellStyle = DataGridViewCellStyle5
        Me.colRS.HeaderText = "RS"
        Me.colRS.Name = "colRS"
        Me.colRS.ReadOnly = True
        Me.colRS.Width = 60
        '
        'colCanalCorrente
        '
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
        Me.colCanalCorrente.DefaultCellStyle = DataGridViewCellStyle6
        Me.colCanalCorrente.HeaderText = "Canal Corrente"
        Me.colCanalCorrente.Name = "colCanalCorrente"
        Me.colCanalCorrente.ReadOnly = True
        Me.colCanalCorrente.Width = 60
        '
        'ColTempInt
        '
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Black
        Me.ColTempInt.DefaultCellStyle = DataGridViewCellStyle7
        Me.ColTempInt.HeaderText = "Temp Interna"
        Me.ColTempInt.Name = "ColTempInt"
        Me.ColTempInt.ReadOnly = True
        Me.ColTempInt.Width = 60
        '
        'colBrixMel
        '
        Me.colBrixMel.HeaderText = "ºBrix Mel"
        Me.colBrixMel.Name = "colBrixMel"
        Me.colBrixMel.Width = 60
        '
        'colBrixMassa
        '
        Me.colBrixMassa.HeaderText = "ºBrix Massa"
        Me.colBrixMassa.Name = "colBrixMassa"
        Me.colBrixMassa.Width = 60
        '
        'ColBrixEstimado
        '
        Me.ColBrixEstimado.HeaderText = "ºBrix Estimado"
        Me.ColBrixEstimado.Name = "ColBrixEstimado"
        Me.ColBrixEstimado.Width = 60
        '
        'colPol
        '
        Me.colPol.HeaderText = "Pol"
        Me.colPol.Name = "colPol"
        Me.colPol.Width = 60
        '
        'ColNivel
        '
        Me.ColNivel.HeaderText = "Nível"
        Me.ColNivel.Name = "ColNivel"
        Me.ColNivel.Width = 60
        '
        'colPureza
        '
        Me.colPureza.HeaderText = "Pureza"
        Me.colPureza.Name = "colPureza"
        Me.colPureza.Width = 60
        '
        'ColXSlin
        '
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Black
        Me.ColXSlin.DefaultCellStyle = DataGridViewCellStyle8
        Me.ColXSlin.HeaderText = "Brix XS"
        Me.ColXSlin.Name = "ColXSlin"
        Me.ColXSlin.ReadOnly = True
        Me.ColXSlin.Width = 60
        '
        'ColRSLin
        '
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.Black
        Me.ColRSLin.DefaultCellStyle = DataGridViewCellStyle9
        Me.ColRSLin.HeaderText = "Brix RS"
        Me.ColRSLin.Name = "ColRSLin"
        Me.ColRSLin.ReadOnly = True
        Me.ColRSLin.Width = 60
        '
        'frmWBT306_DataLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(861, 437)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdFechar)
        Me.Controls.Add(Me.gbAnaliseGrafica)
        Me.Controls.Add(Me.gbLogRegistro)
        Me.Controls.Add(Me.gbLogArquivo)
        Me.Controls.Add(Me.txtFilePath)
        Me.Controls.Add(Me.lblFile)
        Me.Controls.Add(Me.dgLog)
        Me.Name = "frmWBT306_DataLog"
        Me.Text = "WBT306 Data Log"
        Me.gbLogRegistro.ResumeLayout(False)
        Me.gbLogArquivo.ResumeLayout(False)
        CType(Me.dgLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAnaliseGrafica.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.MnuWBT306_DataLog.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
