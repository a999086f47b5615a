<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWUC211_RepGrafLin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWUC211_RepGrafLin))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.m_ChartControl = New Nevron.Chart.WinForm.NChartControl()
        Me.dgViewLin = New System.Windows.Forms.DataGridView()
        Me.cmdValidar = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.nUDNumFinalReg = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nUDNumInicialReg = New System.Windows.Forms.NumericUpDown()
        Me.ColParam = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLIN_IN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colLIN_OUT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgViewLin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDNumFinalReg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nUDNumInicialReg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'm_ChartControl
        '
        Me.m_ChartControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.m_ChartControl.AutoRefresh = False
        Me.m_ChartControl.BackColor = System.Drawing.SystemColors.Control
        Me.m_ChartControl.InputKeys = New System.Windows.Forms.Keys(-1) {}
        Me.m_ChartControl.Location = New System.Drawing.Point(4, 12)
        Me.m_ChartControl.Name = "m_ChartControl"
        Me.m_ChartControl.Size = New System.Drawing.Size(584, 331)
        Me.m_ChartControl.State = CType(resources.GetObject("m_ChartControl.State"), Nevron.Chart.WinForm.NState)
        Me.m_ChartControl.TabIndex = 0
        Me.m_ChartControl.Text = "NChartControl1"
        '
        'dgViewLin
        '
        Me.dgViewLin.AllowUserToAddRows = False
        Me.dgViewLin.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgViewLin.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgViewLin.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgViewLin.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgViewLin.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColParam, Me.colLIN_IN, Me.colLIN_OUT})
        Me.dgViewLin.Location = New System.Drawing.Point(592, 12)
        Me.dgViewLin.MultiSelect = False
        Me.dgViewLin.Name = "dgViewLin"
        Me.dgViewLin.RowHeadersWidth = 4
        Me.dgViewLin.Size = New System.Drawing.Size(306, 331)
        Me.dgViewLin.TabIndex = 3
        '
        'cmdValidar
        '
        Me.cmdValidar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdValidar.Location = New System.Drawing.Point(678, 364)
        Me.cmdValidar.Name = "cmdValidar"
        Me.cmdValidar.Size = New System.Drawing.Size(94, 24)
        Me.cmdValidar.TabIndex = 5
        Me.cmdValidar.Text = "Validar"
        Me.cmdValidar.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.Location = New System.Drawing.Point(802, 364)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(94, 24)
        Me.cmdCancelar.TabIndex = 6
        Me.cmdCancelar.Text = "Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'nUDNumFinalReg
        '
        Me.nUDNumFinalReg.Location = New System.Drawing.Point(167, 19)
        Me.nUDNumFinalReg.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nUDNumFinalReg.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUDNumFinalReg.Name = "nUDNumFinalReg"
        Me.nUDNumFinalReg.Size = New System.Drawing.Size(72, 20)
        Me.nUDNumFinalReg.TabIndex = 7
        Me.nUDNumFinalReg.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.nUDNumInicialReg)
        Me.GroupBox1.Controls.Add(Me.nUDNumFinalReg)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 349)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(258, 47)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Quantidade de registros"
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
        'nUDNumInicialReg
        '
        Me.nUDNumInicialReg.Location = New System.Drawing.Point(32, 19)
        Me.nUDNumInicialReg.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nUDNumInicialReg.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUDNumInicialReg.Name = "nUDNumInicialReg"
        Me.nUDNumInicialReg.Size = New System.Drawing.Size(72, 20)
        Me.nUDNumInicialReg.TabIndex = 8
        Me.nUDNumInicialReg.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ColParam
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.ColParam.DefaultCellStyle = DataGridViewCellStyle2
        Me.ColParam.HeaderText = "Ponto"
        Me.ColParam.Name = "ColParam"
        Me.ColParam.ReadOnly = True
        '
        'colLIN_IN
        '
        Me.colLIN_IN.HeaderText = "LIN_IN"
        Me.colLIN_IN.Name = "colLIN_IN"
        '
        'colLIN_OUT
        '
        Me.colLIN_OUT.HeaderText = "LIN_OUT"
        Me.colLIN_OUT.Name = "colLIN_OUT"
        '
        'frmWUI101_RepGrafLin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(902, 407)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdValidar)
        Me.Controls.Add(Me.dgViewLin)
        Me.Controls.Add(Me.m_ChartControl)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWUI101_RepGrafLin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Representação gráfica Linearização - WBT306"
        CType(Me.dgViewLin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDNumFinalReg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nUDNumInicialReg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
