<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWMT305_RegMath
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWMT305_RegMath))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.m_ChartControlXS = New Nevron.Chart.WinForm.NChartControl()
        Me.m_ChartControlRS = New Nevron.Chart.WinForm.NChartControl()
        Me.dgViewLinXS = New System.Windows.Forms.DataGridView()
        Me.ColParam = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLINI_XS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLINO_XS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgViewLinRS = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLINI_RS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLINO_RS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdValidar = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.nUDNumFinalRegXS = New System.Windows.Forms.NumericUpDown()
        Me.nUDNumFinalRegRS = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nUDNumInicialRegXS = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nUDNumInicialRegRS = New System.Windows.Forms.NumericUpDown()
        CType(Me.dgViewLinXS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgViewLinRS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDNumFinalRegXS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDNumFinalRegRS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nUDNumInicialRegXS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nUDNumInicialRegRS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'm_ChartControlXS
        '
        Me.m_ChartControlXS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.m_ChartControlXS.AutoRefresh = False
        Me.m_ChartControlXS.BackColor = System.Drawing.SystemColors.Control
        Me.m_ChartControlXS.InputKeys = New System.Windows.Forms.Keys(-1) {}
        Me.m_ChartControlXS.Location = New System.Drawing.Point(3, 2)
        Me.m_ChartControlXS.Name = "m_ChartControlXS"
        Me.m_ChartControlXS.Size = New System.Drawing.Size(584, 287)
        Me.m_ChartControlXS.State = CType(resources.GetObject("m_ChartControlXS.State"), Nevron.Chart.WinForm.NState)
        Me.m_ChartControlXS.TabIndex = 0
        Me.m_ChartControlXS.Text = "NChartControl1"
        '
        'm_ChartControlRS
        '
        Me.m_ChartControlRS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.m_ChartControlRS.AutoRefresh = False
        Me.m_ChartControlRS.BackColor = System.Drawing.SystemColors.Control
        Me.m_ChartControlRS.InputKeys = New System.Windows.Forms.Keys(-1) {}
        Me.m_ChartControlRS.Location = New System.Drawing.Point(3, 306)
        Me.m_ChartControlRS.Name = "m_ChartControlRS"
        Me.m_ChartControlRS.Size = New System.Drawing.Size(584, 320)
        Me.m_ChartControlRS.State = CType(resources.GetObject("m_ChartControlRS.State"), Nevron.Chart.WinForm.NState)
        Me.m_ChartControlRS.TabIndex = 15
        '
        'dgViewLinXS
        '
        Me.dgViewLinXS.AllowUserToAddRows = False
        Me.dgViewLinXS.AllowUserToDeleteRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgViewLinXS.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgViewLinXS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgViewLinXS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgViewLinXS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColParam, Me.colLINI_XS, Me.colLINO_XS})
        Me.dgViewLinXS.Location = New System.Drawing.Point(593, 2)
        Me.dgViewLinXS.MultiSelect = False
        Me.dgViewLinXS.Name = "dgViewLinXS"
        Me.dgViewLinXS.RowHeadersWidth = 4
        Me.dgViewLinXS.Size = New System.Drawing.Size(306, 287)
        Me.dgViewLinXS.TabIndex = 3
        '
        'ColParam
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
        Me.ColParam.DefaultCellStyle = DataGridViewCellStyle6
        Me.ColParam.HeaderText = "Ponto"
        Me.ColParam.Name = "ColParam"
        Me.ColParam.ReadOnly = True
        '
        'colLINI_XS
        '
        Me.colLINI_XS.HeaderText = "LINI_XS"
        Me.colLINI_XS.Name = "colLINI_XS"
        '
        'colLINO_XS
        '
        Me.colLINO_XS.HeaderText = "BRIX"
        Me.colLINO_XS.Name = "colLINO_XS"
        '
        'dgViewLinRS
        '
        Me.dgViewLinRS.AllowUserToAddRows = False
        Me.dgViewLinRS.AllowUserToDeleteRows = False
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgViewLinRS.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgViewLinRS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgViewLinRS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgViewLinRS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.colLINI_RS, Me.colLINO_RS})
        Me.dgViewLinRS.Location = New System.Drawing.Point(593, 306)
        Me.dgViewLinRS.MultiSelect = False
        Me.dgViewLinRS.Name = "dgViewLinRS"
        Me.dgViewLinRS.RowHeadersWidth = 4
        Me.dgViewLinRS.Size = New System.Drawing.Size(306, 320)
        Me.dgViewLinRS.TabIndex = 4
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Black
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn1.HeaderText = "Ponto"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'colLINI_RS
        '
        Me.colLINI_RS.HeaderText = "LINI_RS"
        Me.colLINI_RS.Name = "colLINI_RS"
        '
        'colLINO_RS
        '
        Me.colLINO_RS.HeaderText = "BRIX"
        Me.colLINO_RS.Name = "colLINO_RS"
        '
        'cmdValidar
        '
        Me.cmdValidar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdValidar.Location = New System.Drawing.Point(671, 652)
        Me.cmdValidar.Name = "cmdValidar"
        Me.cmdValidar.Size = New System.Drawing.Size(94, 24)
        Me.cmdValidar.TabIndex = 5
        Me.cmdValidar.Text = "Validar"
        Me.cmdValidar.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.Location = New System.Drawing.Point(795, 652)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(94, 24)
        Me.cmdCancelar.TabIndex = 6
        Me.cmdCancelar.Text = "Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'nUDNumFinalRegXS
        '
        Me.nUDNumFinalRegXS.Location = New System.Drawing.Point(167, 19)
        Me.nUDNumFinalRegXS.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nUDNumFinalRegXS.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUDNumFinalRegXS.Name = "nUDNumFinalRegXS"
        Me.nUDNumFinalRegXS.Size = New System.Drawing.Size(72, 20)
        Me.nUDNumFinalRegXS.TabIndex = 7
        Me.nUDNumFinalRegXS.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'nUDNumFinalRegRS
        '
        Me.nUDNumFinalRegRS.Location = New System.Drawing.Point(163, 19)
        Me.nUDNumFinalRegRS.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nUDNumFinalRegRS.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUDNumFinalRegRS.Name = "nUDNumFinalRegRS"
        Me.nUDNumFinalRegRS.Size = New System.Drawing.Size(72, 20)
        Me.nUDNumFinalRegRS.TabIndex = 9
        Me.nUDNumFinalRegRS.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.nUDNumInicialRegXS)
        Me.GroupBox1.Controls.Add(Me.nUDNumFinalRegXS)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 636)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(258, 47)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Quantidade de registros XS"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(124, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "até"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "De"
        '
        'nUDNumInicialRegXS
        '
        Me.nUDNumInicialRegXS.Location = New System.Drawing.Point(32, 19)
        Me.nUDNumInicialRegXS.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nUDNumInicialRegXS.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUDNumInicialRegXS.Name = "nUDNumInicialRegXS"
        Me.nUDNumInicialRegXS.Size = New System.Drawing.Size(72, 20)
        Me.nUDNumInicialRegXS.TabIndex = 8
        Me.nUDNumInicialRegXS.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.nUDNumFinalRegRS)
        Me.GroupBox2.Controls.Add(Me.nUDNumInicialRegRS)
        Me.GroupBox2.Location = New System.Drawing.Point(289, 636)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(258, 47)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Quantidade de registros RS"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(124, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "até"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(5, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(21, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "De"
        '
        'nUDNumInicialRegRS
        '
        Me.nUDNumInicialRegRS.Location = New System.Drawing.Point(32, 19)
        Me.nUDNumInicialRegRS.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nUDNumInicialRegRS.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUDNumInicialRegRS.Name = "nUDNumInicialRegRS"
        Me.nUDNumInicialRegRS.Size = New System.Drawing.Size(72, 20)
        Me.nUDNumInicialRegRS.TabIndex = 8
        Me.nUDNumInicialRegRS.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'frmWBT306_RepGrafLin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(902, 693)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdValidar)
        Me.Controls.Add(Me.dgViewLinRS)
        Me.Controls.Add(Me.dgViewLinXS)
        Me.Controls.Add(Me.m_ChartControlRS)
        Me.Controls.Add(Me.m_ChartControlXS)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWBT306_RepGrafLin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Representação gráfica Linearização - WBT306"
        CType(Me.dgViewLinXS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgViewLinRS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDNumFinalRegXS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDNumFinalRegRS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nUDNumInicialRegXS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nUDNumInicialRegRS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
