<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWMT305_DataLog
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWMT305_DataLog))
        Me.gbLogRegistro = New System.Windows.Forms.GroupBox()
        Me.cmbLog = New System.Windows.Forms.Button()
        Me.cmdLogAtualizar = New System.Windows.Forms.Button()
        Me.gbLogArquivo = New System.Windows.Forms.GroupBox()
        Me.cmdNovo = New System.Windows.Forms.Button()
        Me.cmdExistente = New System.Windows.Forms.Button()
        Me.cmdExportar = New System.Windows.Forms.Button()
        Me.txtFilePath = New System.Windows.Forms.TextBox()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.dgLog = New System.Windows.Forms.DataGridView()
        Me.ColSelect = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colIndex = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDataHora = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colEvento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDEFA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColDEFA_COMP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colATEN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColATEN_COMP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTempAmostra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Col_COMP_TEMP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPotenciaSinal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colFrequencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBrix = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colBrix_ON = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColNivel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colPureza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdFechar = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.MnuWMT305_DataLog = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuApagarReg = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuTempRef = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmbTransfLinDEF = New System.Windows.Forms.Button()
        Me.cmbTransfLinATEN = New System.Windows.Forms.Button()
        Me.gbCompTemp = New System.Windows.Forms.GroupBox()
        Me.cmdLoginCompTemp = New System.Windows.Forms.Button()
        Me.cmdCompATEN = New System.Windows.Forms.Button()
        Me.chkHabCompTemp = New System.Windows.Forms.CheckBox()
        Me.nUDCoefComp = New System.Windows.Forms.NumericUpDown()
        Me.txtCompTemp = New System.Windows.Forms.TextBox()
        Me.cmdCompFase = New System.Windows.Forms.Button()
        Me.lblCoefComp = New System.Windows.Forms.Label()
        Me.lblTempComp = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.gbCompTempV2 = New System.Windows.Forms.GroupBox()
        Me.cmdLoginCompTempNew = New System.Windows.Forms.Button()
        Me.cmdCoeficientesNew = New System.Windows.Forms.Button()
        Me.cmdCompTempDefaNew = New System.Windows.Forms.Button()
        Me.chkHabCompTempNew = New System.Windows.Forms.CheckBox()
        Me.gbLogRegistro.SuspendLayout()
        Me.gbLogArquivo.SuspendLayout()
        CType(Me.dgLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.MnuWMT305_DataLog.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.gbCompTemp.SuspendLayout()
        CType(Me.nUDCoefComp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbCompTempV2.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbLogRegistro
        '
        Me.gbLogRegistro.Controls.Add(Me.cmbLog)
        Me.gbLogRegistro.Controls.Add(Me.cmdLogAtualizar)
        Me.gbLogRegistro.Location = New System.Drawing.Point(221, 58)
        Me.gbLogRegistro.Margin = New System.Windows.Forms.Padding(4)
        Me.gbLogRegistro.Name = "gbLogRegistro"
        Me.gbLogRegistro.Padding = New System.Windows.Forms.Padding(4)
        Me.gbLogRegistro.Size = New System.Drawing.Size(153, 97)
        Me.gbLogRegistro.TabIndex = 21
        Me.gbLogRegistro.TabStop = False
        Me.gbLogRegistro.Text = "Registro"
        '
        'cmbLog
        '
        Me.cmbLog.Location = New System.Drawing.Point(20, 23)
        Me.cmbLog.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbLog.Name = "cmbLog"
        Me.cmbLog.Size = New System.Drawing.Size(112, 28)
        Me.cmbLog.TabIndex = 6
        Me.cmbLog.Text = "Registrar"
        Me.cmbLog.UseVisualStyleBackColor = True
        '
        'cmdLogAtualizar
        '
        Me.cmdLogAtualizar.Location = New System.Drawing.Point(20, 58)
        Me.cmdLogAtualizar.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdLogAtualizar.Name = "cmdLogAtualizar"
        Me.cmdLogAtualizar.Size = New System.Drawing.Size(112, 28)
        Me.cmdLogAtualizar.TabIndex = 13
        Me.cmdLogAtualizar.Text = "Atualizar"
        Me.cmdLogAtualizar.UseVisualStyleBackColor = True
        '
        'gbLogArquivo
        '
        Me.gbLogArquivo.Controls.Add(Me.cmdNovo)
        Me.gbLogArquivo.Controls.Add(Me.cmdExistente)
        Me.gbLogArquivo.Location = New System.Drawing.Point(69, 58)
        Me.gbLogArquivo.Margin = New System.Windows.Forms.Padding(4)
        Me.gbLogArquivo.Name = "gbLogArquivo"
        Me.gbLogArquivo.Padding = New System.Windows.Forms.Padding(4)
        Me.gbLogArquivo.Size = New System.Drawing.Size(144, 97)
        Me.gbLogArquivo.TabIndex = 20
        Me.gbLogArquivo.TabStop = False
        Me.gbLogArquivo.Text = "Arquivo"
        '
        'cmdNovo
        '
        Me.cmdNovo.Location = New System.Drawing.Point(16, 23)
        Me.cmdNovo.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdNovo.Name = "cmdNovo"
        Me.cmdNovo.Size = New System.Drawing.Size(112, 28)
        Me.cmdNovo.TabIndex = 12
        Me.cmdNovo.Text = "Novo"
        Me.cmdNovo.UseVisualStyleBackColor = True
        '
        'cmdExistente
        '
        Me.cmdExistente.Location = New System.Drawing.Point(16, 58)
        Me.cmdExistente.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdExistente.Name = "cmdExistente"
        Me.cmdExistente.Size = New System.Drawing.Size(112, 28)
        Me.cmdExistente.TabIndex = 7
        Me.cmdExistente.Text = "Existente"
        Me.cmdExistente.UseVisualStyleBackColor = True
        '
        'cmdExportar
        '
        Me.cmdExportar.Location = New System.Drawing.Point(24, 23)
        Me.cmdExportar.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdExportar.Name = "cmdExportar"
        Me.cmdExportar.Size = New System.Drawing.Size(89, 28)
        Me.cmdExportar.TabIndex = 17
        Me.cmdExportar.Text = "Exportar"
        Me.cmdExportar.UseVisualStyleBackColor = True
        '
        'txtFilePath
        '
        Me.txtFilePath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFilePath.Location = New System.Drawing.Point(69, 26)
        Me.txtFilePath.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFilePath.Name = "txtFilePath"
        Me.txtFilePath.ReadOnly = True
        Me.txtFilePath.Size = New System.Drawing.Size(1061, 22)
        Me.txtFilePath.TabIndex = 19
        '
        'lblFile
        '
        Me.lblFile.AutoSize = True
        Me.lblFile.Location = New System.Drawing.Point(15, 28)
        Me.lblFile.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(49, 17)
        Me.lblFile.TabIndex = 18
        Me.lblFile.Text = "Nome:"
        '
        'dgLog
        '
        Me.dgLog.AllowUserToAddRows = False
        Me.dgLog.AllowUserToDeleteRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgLog.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgLog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgLog.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgLog.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColSelect, Me.colIndex, Me.colDataHora, Me.colTag, Me.colEvento, Me.ColDEFA, Me.ColDEFA_COMP, Me.colATEN, Me.ColATEN_COMP, Me.ColTempAmostra, Me.Col_COMP_TEMP, Me.colPotenciaSinal, Me.colFrequencia, Me.colBrix, Me.colBrix_ON, Me.colPol, Me.ColNivel, Me.colPureza})
        Me.dgLog.Location = New System.Drawing.Point(19, 162)
        Me.dgLog.Margin = New System.Windows.Forms.Padding(4)
        Me.dgLog.MultiSelect = False
        Me.dgLog.Name = "dgLog"
        Me.dgLog.RowHeadersWidth = 51
        Me.dgLog.Size = New System.Drawing.Size(1113, 304)
        Me.dgLog.TabIndex = 16
        '
        'ColSelect
        '
        Me.ColSelect.HeaderText = "Sel"
        Me.ColSelect.MinimumWidth = 6
        Me.ColSelect.Name = "ColSelect"
        Me.ColSelect.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColSelect.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ColSelect.Width = 40
        '
        'colIndex
        '
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Black
        Me.colIndex.DefaultCellStyle = DataGridViewCellStyle5
        Me.colIndex.HeaderText = "Index"
        Me.colIndex.MinimumWidth = 6
        Me.colIndex.Name = "colIndex"
        Me.colIndex.ReadOnly = True
        Me.colIndex.Width = 50
        '
        'colDataHora
        '
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
        Me.colDataHora.DefaultCellStyle = DataGridViewCellStyle6
        Me.colDataHora.HeaderText = "Data Hora"
        Me.colDataHora.MinimumWidth = 6
        Me.colDataHora.Name = "colDataHora"
        Me.colDataHora.ReadOnly = True
        Me.colDataHora.Width = 120
        '
        'colTag
        '
        Me.colTag.HeaderText = "TAG"
        Me.colTag.MinimumWidth = 6
        Me.colTag.Name = "colTag"
        Me.colTag.Width = 60
        '
        'colEvento
        '
        Me.colEvento.FillWeight = 150.0!
        Me.colEvento.HeaderText = "Evento"
        Me.colEvento.MinimumWidth = 6
        Me.colEvento.Name = "colEvento"
        Me.colEvento.Width = 125
        '
        'ColDEFA
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Black
        Me.ColDEFA.DefaultCellStyle = DataGridViewCellStyle7
        Me.ColDEFA.HeaderText = "Defasagem"
        Me.ColDEFA.MinimumWidth = 6
        Me.ColDEFA.Name = "ColDEFA"
        Me.ColDEFA.ReadOnly = True
        Me.ColDEFA.Width = 70
        '
        'ColDEFA_COMP
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Black
        Me.ColDEFA_COMP.DefaultCellStyle = DataGridViewCellStyle8
        Me.ColDEFA_COMP.HeaderText = "Defa Comp"
        Me.ColDEFA_COMP.MinimumWidth = 6
        Me.ColDEFA_COMP.Name = "ColDEFA_COMP"
        Me.ColDEFA_COMP.ReadOnly = True
        Me.ColDEFA_COMP.Visible = False
        Me.ColDEFA_COMP.Width = 60
        '
        'colATEN
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.Black
        Me.colATEN.DefaultCellStyle = DataGridViewCellStyle9
        Me.colATEN.HeaderText = "Atenuação"
        Me.colATEN.MinimumWidth = 6
        Me.colATEN.Name = "colATEN"
        Me.colATEN.ReadOnly = True
        Me.colATEN.Width = 70
        '
        'ColATEN_COMP
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.Black
        Me.ColATEN_COMP.DefaultCellStyle = DataGridViewCellStyle10
        Me.ColATEN_COMP.HeaderText = "Aten Comp"
        Me.ColATEN_COMP.MinimumWidth = 6
        Me.ColATEN_COMP.Name = "ColATEN_COMP"
        Me.ColATEN_COMP.ReadOnly = True
        Me.ColATEN_COMP.Visible = False
        Me.ColATEN_COMP.Width = 60
        '
        'ColTempAmostra
        '
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.Color.Black
        Me.ColTempAmostra.DefaultCellStyle = DataGridViewCellStyle11
        Me.ColTempAmostra.HeaderText = "Temperatura Amostra"
        Me.ColTempAmostra.MinimumWidth = 6
        Me.ColTempAmostra.Name = "ColTempAmostra"
        Me.ColTempAmostra.ReadOnly = True
        Me.ColTempAmostra.Width = 80
        '
        'Col_COMP_TEMP
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.Color.Black
        Me.Col_COMP_TEMP.DefaultCellStyle = DataGridViewCellStyle12
        Me.Col_COMP_TEMP.HeaderText = "Temp Comp"
        Me.Col_COMP_TEMP.MinimumWidth = 6
        Me.Col_COMP_TEMP.Name = "Col_COMP_TEMP"
        Me.Col_COMP_TEMP.ReadOnly = True
        Me.Col_COMP_TEMP.Visible = False
        Me.Col_COMP_TEMP.Width = 60
        '
        'colPotenciaSinal
        '
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.Color.Black
        Me.colPotenciaSinal.DefaultCellStyle = DataGridViewCellStyle13
        Me.colPotenciaSinal.HeaderText = "Potência"
        Me.colPotenciaSinal.MinimumWidth = 6
        Me.colPotenciaSinal.Name = "colPotenciaSinal"
        Me.colPotenciaSinal.ReadOnly = True
        Me.colPotenciaSinal.Width = 60
        '
        'colFrequencia
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.Color.Black
        Me.colFrequencia.DefaultCellStyle = DataGridViewCellStyle14
        Me.colFrequencia.HeaderText = "Frequência"
        Me.colFrequencia.MinimumWidth = 6
        Me.colFrequencia.Name = "colFrequencia"
        Me.colFrequencia.ReadOnly = True
        Me.colFrequencia.Width = 80
        '
        'colBrix
        '
        Me.colBrix.HeaderText = "BRIX"
        Me.colBrix.MinimumWidth = 6
        Me.colBrix.Name = "colBrix"
        Me.colBrix.Width = 60
        '
        'colBrix_ON
        '
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.Color.Black
        Me.colBrix_ON.DefaultCellStyle = DataGridViewCellStyle15
        Me.colBrix_ON.HeaderText = "Brix ON"
        Me.colBrix_ON.MinimumWidth = 6
        Me.colBrix_ON.Name = "colBrix_ON"
        Me.colBrix_ON.ReadOnly = True
        Me.colBrix_ON.Width = 125
        '
        'colPol
        '
        Me.colPol.HeaderText = "Pol"
        Me.colPol.MinimumWidth = 6
        Me.colPol.Name = "colPol"
        Me.colPol.Width = 60
        '
        'ColNivel
        '
        Me.ColNivel.HeaderText = "Nível"
        Me.ColNivel.MinimumWidth = 6
        Me.ColNivel.Name = "ColNivel"
        Me.ColNivel.Width = 60
        '
        'colPureza
        '
        Me.colPureza.HeaderText = "Pureza"
        Me.colPureza.MinimumWidth = 6
        Me.colPureza.Name = "colPureza"
        Me.colPureza.Width = 60
        '
        'cmdFechar
        '
        Me.cmdFechar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFechar.Location = New System.Drawing.Point(1020, 495)
        Me.cmdFechar.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdFechar.Name = "cmdFechar"
        Me.cmdFechar.Size = New System.Drawing.Size(112, 28)
        Me.cmdFechar.TabIndex = 27
        Me.cmdFechar.Text = "Fechar"
        Me.cmdFechar.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdExportar)
        Me.GroupBox1.Location = New System.Drawing.Point(565, 58)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(140, 97)
        Me.GroupBox1.TabIndex = 28
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Exportar"
        '
        'MnuWMT305_DataLog
        '
        Me.MnuWMT305_DataLog.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MnuWMT305_DataLog.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuApagarReg, Me.MnuTempRef})
        Me.MnuWMT305_DataLog.Name = "ContextMenuStrip_CopyPaste"
        Me.MnuWMT305_DataLog.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MnuWMT305_DataLog.Size = New System.Drawing.Size(314, 56)
        '
        'MnuApagarReg
        '
        Me.MnuApagarReg.Image = CType(resources.GetObject("MnuApagarReg.Image"), System.Drawing.Image)
        Me.MnuApagarReg.Name = "MnuApagarReg"
        Me.MnuApagarReg.Size = New System.Drawing.Size(313, 26)
        Me.MnuApagarReg.Text = "Apagar registro"
        Me.MnuApagarReg.Visible = False
        '
        'MnuTempRef
        '
        Me.MnuTempRef.Image = CType(resources.GetObject("MnuTempRef.Image"), System.Drawing.Image)
        Me.MnuTempRef.Name = "MnuTempRef"
        Me.MnuTempRef.Size = New System.Drawing.Size(313, 26)
        Me.MnuTempRef.Text = "Selecionar Temperatura Referência"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmbTransfLinDEF)
        Me.GroupBox2.Controls.Add(Me.cmbTransfLinATEN)
        Me.GroupBox2.Location = New System.Drawing.Point(383, 58)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(175, 97)
        Me.GroupBox2.TabIndex = 22
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Transferir Dados"
        '
        'cmbTransfLinDEF
        '
        Me.cmbTransfLinDEF.Location = New System.Drawing.Point(20, 23)
        Me.cmbTransfLinDEF.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbTransfLinDEF.Name = "cmbTransfLinDEF"
        Me.cmbTransfLinDEF.Size = New System.Drawing.Size(125, 28)
        Me.cmbTransfLinDEF.TabIndex = 6
        Me.cmbTransfLinDEF.Text = "Defasagem"
        Me.cmbTransfLinDEF.UseVisualStyleBackColor = True
        '
        'cmbTransfLinATEN
        '
        Me.cmbTransfLinATEN.Location = New System.Drawing.Point(20, 58)
        Me.cmbTransfLinATEN.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbTransfLinATEN.Name = "cmbTransfLinATEN"
        Me.cmbTransfLinATEN.Size = New System.Drawing.Size(125, 28)
        Me.cmbTransfLinATEN.TabIndex = 13
        Me.cmbTransfLinATEN.Text = "Atenuação"
        Me.cmbTransfLinATEN.UseVisualStyleBackColor = True
        '
        'gbCompTemp
        '
        Me.gbCompTemp.Controls.Add(Me.cmdLoginCompTemp)
        Me.gbCompTemp.Controls.Add(Me.cmdCompATEN)
        Me.gbCompTemp.Controls.Add(Me.chkHabCompTemp)
        Me.gbCompTemp.Controls.Add(Me.nUDCoefComp)
        Me.gbCompTemp.Controls.Add(Me.txtCompTemp)
        Me.gbCompTemp.Controls.Add(Me.cmdCompFase)
        Me.gbCompTemp.Controls.Add(Me.lblCoefComp)
        Me.gbCompTemp.Controls.Add(Me.lblTempComp)
        Me.gbCompTemp.Location = New System.Drawing.Point(727, 59)
        Me.gbCompTemp.Margin = New System.Windows.Forms.Padding(4)
        Me.gbCompTemp.Name = "gbCompTemp"
        Me.gbCompTemp.Padding = New System.Windows.Forms.Padding(4)
        Me.gbCompTemp.Size = New System.Drawing.Size(403, 96)
        Me.gbCompTemp.TabIndex = 29
        Me.gbCompTemp.TabStop = False
        Me.gbCompTemp.Text = "Compensação de Temperatura"
        Me.gbCompTemp.Visible = False
        '
        'cmdLoginCompTemp
        '
        Me.cmdLoginCompTemp.Location = New System.Drawing.Point(15, 25)
        Me.cmdLoginCompTemp.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdLoginCompTemp.Name = "cmdLoginCompTemp"
        Me.cmdLoginCompTemp.Size = New System.Drawing.Size(94, 28)
        Me.cmdLoginCompTemp.TabIndex = 35
        Me.cmdLoginCompTemp.Text = "Login/Ler"
        Me.cmdLoginCompTemp.UseVisualStyleBackColor = True
        '
        'cmdCompATEN
        '
        Me.cmdCompATEN.Location = New System.Drawing.Point(318, 60)
        Me.cmdCompATEN.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdCompATEN.Name = "cmdCompATEN"
        Me.cmdCompATEN.Size = New System.Drawing.Size(73, 28)
        Me.cmdCompATEN.TabIndex = 33
        Me.cmdCompATEN.Text = "ATEN"
        Me.cmdCompATEN.UseVisualStyleBackColor = True
        Me.cmdCompATEN.Visible = False
        '
        'chkHabCompTemp
        '
        Me.chkHabCompTemp.AutoSize = True
        Me.chkHabCompTemp.Location = New System.Drawing.Point(15, 64)
        Me.chkHabCompTemp.Margin = New System.Windows.Forms.Padding(4)
        Me.chkHabCompTemp.Name = "chkHabCompTemp"
        Me.chkHabCompTemp.Size = New System.Drawing.Size(82, 21)
        Me.chkHabCompTemp.TabIndex = 34
        Me.chkHabCompTemp.Text = "Habilitar"
        Me.chkHabCompTemp.UseVisualStyleBackColor = True
        Me.chkHabCompTemp.Visible = False
        '
        'nUDCoefComp
        '
        Me.nUDCoefComp.DecimalPlaces = 3
        Me.nUDCoefComp.Location = New System.Drawing.Point(223, 64)
        Me.nUDCoefComp.Margin = New System.Windows.Forms.Padding(4)
        Me.nUDCoefComp.Name = "nUDCoefComp"
        Me.nUDCoefComp.Size = New System.Drawing.Size(71, 22)
        Me.nUDCoefComp.TabIndex = 32
        Me.nUDCoefComp.Value = New Decimal(New Integer() {841, 0, 0, 196608})
        Me.nUDCoefComp.Visible = False
        '
        'txtCompTemp
        '
        Me.txtCompTemp.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.txtCompTemp.Location = New System.Drawing.Point(223, 27)
        Me.txtCompTemp.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCompTemp.Name = "txtCompTemp"
        Me.txtCompTemp.Size = New System.Drawing.Size(69, 22)
        Me.txtCompTemp.TabIndex = 30
        Me.txtCompTemp.Visible = False
        '
        'cmdCompFase
        '
        Me.cmdCompFase.Location = New System.Drawing.Point(318, 26)
        Me.cmdCompFase.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdCompFase.Name = "cmdCompFase"
        Me.cmdCompFase.Size = New System.Drawing.Size(73, 28)
        Me.cmdCompFase.TabIndex = 17
        Me.cmdCompFase.Text = "DEFA"
        Me.cmdCompFase.UseVisualStyleBackColor = True
        Me.cmdCompFase.Visible = False
        '
        'lblCoefComp
        '
        Me.lblCoefComp.AutoSize = True
        Me.lblCoefComp.Location = New System.Drawing.Point(117, 66)
        Me.lblCoefComp.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCoefComp.Name = "lblCoefComp"
        Me.lblCoefComp.Size = New System.Drawing.Size(81, 17)
        Me.lblCoefComp.TabIndex = 31
        Me.lblCoefComp.Text = "Coef Comp:"
        Me.lblCoefComp.Visible = False
        '
        'lblTempComp
        '
        Me.lblTempComp.AutoSize = True
        Me.lblTempComp.Location = New System.Drawing.Point(117, 32)
        Me.lblTempComp.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTempComp.Name = "lblTempComp"
        Me.lblTempComp.Size = New System.Drawing.Size(88, 17)
        Me.lblTempComp.TabIndex = 30
        Me.lblTempComp.Text = "Temp Comp:"
        Me.lblTempComp.Visible = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "text.ico")
        Me.ImageList1.Images.SetKeyName(1, "Cpu.ico")
        Me.ImageList1.Images.SetKeyName(2, "strategy_logo.gif")
        Me.ImageList1.Images.SetKeyName(3, "Compass ii.ico")
        Me.ImageList1.Images.SetKeyName(4, "computer_32.png")
        Me.ImageList1.Images.SetKeyName(5, "Control Panel.ico")
        Me.ImageList1.Images.SetKeyName(6, "Control Panel3.ico")
        Me.ImageList1.Images.SetKeyName(7, "Screen_tools.ico")
        Me.ImageList1.Images.SetKeyName(8, "Tools.ico")
        Me.ImageList1.Images.SetKeyName(9, "RELOAD.ico")
        Me.ImageList1.Images.SetKeyName(10, "SEARCH.ico")
        Me.ImageList1.Images.SetKeyName(11, "STOP.ico")
        Me.ImageList1.Images.SetKeyName(12, "PEARL.ico")
        Me.ImageList1.Images.SetKeyName(13, "PREFS.ico")
        Me.ImageList1.Images.SetKeyName(14, "PREVIOUS.ico")
        Me.ImageList1.Images.SetKeyName(15, "Conexao.ico")
        Me.ImageList1.Images.SetKeyName(16, "NET10B.ICO")
        Me.ImageList1.Images.SetKeyName(17, "NET08.ICO")
        Me.ImageList1.Images.SetKeyName(18, "NET09B.ICO")
        Me.ImageList1.Images.SetKeyName(19, "NET10A.ICO")
        Me.ImageList1.Images.SetKeyName(20, "W95MBX04.ICO")
        Me.ImageList1.Images.SetKeyName(21, "INFO.ICO")
        Me.ImageList1.Images.SetKeyName(22, "gear.png")
        Me.ImageList1.Images.SetKeyName(23, "plug.png")
        Me.ImageList1.Images.SetKeyName(24, "Temperatura_1.ico")
        Me.ImageList1.Images.SetKeyName(25, "Temperatura_2.ico")
        '
        'gbCompTempV2
        '
        Me.gbCompTempV2.Controls.Add(Me.cmdLoginCompTempNew)
        Me.gbCompTempV2.Controls.Add(Me.cmdCoeficientesNew)
        Me.gbCompTempV2.Controls.Add(Me.cmdCompTempDefaNew)
        Me.gbCompTempV2.Controls.Add(Me.chkHabCompTempNew)
        Me.gbCompTempV2.Location = New System.Drawing.Point(699, 291)
        Me.gbCompTempV2.Name = "gbCompTempV2"
        Me.gbCompTempV2.Size = New System.Drawing.Size(403, 96)
        Me.gbCompTempV2.TabIndex = 30
        Me.gbCompTempV2.TabStop = False
        Me.gbCompTempV2.Text = "Compensação Temperatura"
        Me.gbCompTempV2.Visible = False
        '
        'cmdLoginCompTempNew
        '
        Me.cmdLoginCompTempNew.Location = New System.Drawing.Point(17, 28)
        Me.cmdLoginCompTempNew.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdLoginCompTempNew.Name = "cmdLoginCompTempNew"
        Me.cmdLoginCompTempNew.Size = New System.Drawing.Size(73, 28)
        Me.cmdLoginCompTempNew.TabIndex = 36
        Me.cmdLoginCompTempNew.Text = "Login"
        Me.cmdLoginCompTempNew.UseVisualStyleBackColor = True
        '
        'cmdCoeficientesNew
        '
        Me.cmdCoeficientesNew.Location = New System.Drawing.Point(163, 28)
        Me.cmdCoeficientesNew.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdCoeficientesNew.Name = "cmdCoeficientesNew"
        Me.cmdCoeficientesNew.Size = New System.Drawing.Size(103, 28)
        Me.cmdCoeficientesNew.TabIndex = 19
        Me.cmdCoeficientesNew.Text = "Coeficientes"
        Me.cmdCoeficientesNew.UseVisualStyleBackColor = True
        Me.cmdCoeficientesNew.Visible = False
        '
        'cmdCompTempDefaNew
        '
        Me.cmdCompTempDefaNew.Location = New System.Drawing.Point(163, 61)
        Me.cmdCompTempDefaNew.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdCompTempDefaNew.Name = "cmdCompTempDefaNew"
        Me.cmdCompTempDefaNew.Size = New System.Drawing.Size(103, 28)
        Me.cmdCompTempDefaNew.TabIndex = 18
        Me.cmdCompTempDefaNew.Text = "Defasagem"
        Me.cmdCompTempDefaNew.UseVisualStyleBackColor = True
        Me.cmdCompTempDefaNew.Visible = False
        '
        'chkHabCompTempNew
        '
        Me.chkHabCompTempNew.AutoSize = True
        Me.chkHabCompTempNew.Location = New System.Drawing.Point(17, 69)
        Me.chkHabCompTempNew.Name = "chkHabCompTempNew"
        Me.chkHabCompTempNew.Size = New System.Drawing.Size(82, 21)
        Me.chkHabCompTempNew.TabIndex = 0
        Me.chkHabCompTempNew.Text = "Habilitar"
        Me.chkHabCompTempNew.UseVisualStyleBackColor = True
        Me.chkHabCompTempNew.Visible = False
        '
        'frmWMT305_DataLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1148, 538)
        Me.Controls.Add(Me.gbCompTempV2)
        Me.Controls.Add(Me.gbCompTemp)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdFechar)
        Me.Controls.Add(Me.gbLogRegistro)
        Me.Controls.Add(Me.gbLogArquivo)
        Me.Controls.Add(Me.txtFilePath)
        Me.Controls.Add(Me.lblFile)
        Me.Controls.Add(Me.dgLog)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmWMT305_DataLog"
        Me.Text = "WMT305 SPECTRA Data Log"
        Me.gbLogRegistro.ResumeLayout(False)
        Me.gbLogArquivo.ResumeLayout(False)
        CType(Me.dgLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.MnuWMT305_DataLog.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.gbCompTemp.ResumeLayout(False)
        Me.gbCompTemp.PerformLayout()
        CType(Me.nUDCoefComp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbCompTempV2.ResumeLayout(False)
        Me.gbCompTempV2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
