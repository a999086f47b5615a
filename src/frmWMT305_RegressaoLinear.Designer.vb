<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWMT305_RegressaoLinear
    Inherits System.Windows.Forms.Form

    'Descartar overrides de bolso form para limpar a lista de componentes.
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
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWMT305_RegressaoLinear))
        Me.dgViewLinXS = New System.Windows.Forms.DataGridView()
        Me.ColParam = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fase = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Brix = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.txtCoef_a = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtCoef_b = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCoef_c = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCoef_d = New System.Windows.Forms.TextBox()
        Me.lblcoef_r2 = New System.Windows.Forms.Label()
        Me.txtCoefR2 = New System.Windows.Forms.TextBox()
        Me.m_ChartControl = New Nevron.Chart.WinForm.NChartControl()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCoef_e = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        CType(Me.dgViewLinXS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgViewLinXS
        '
        Me.dgViewLinXS.AllowUserToAddRows = False
        Me.dgViewLinXS.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dgViewLinXS.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgViewLinXS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgViewLinXS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColParam, Me.Fase, Me.Brix})
        Me.dgViewLinXS.Location = New System.Drawing.Point(610, 6)
        Me.dgViewLinXS.MultiSelect = False
        Me.dgViewLinXS.Name = "dgViewLinXS"
        Me.dgViewLinXS.RowHeadersWidth = 4
        Me.dgViewLinXS.Size = New System.Drawing.Size(306, 289)
        Me.dgViewLinXS.TabIndex = 5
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
        'Fase
        '
        Me.Fase.HeaderText = "FASE"
        Me.Fase.Name = "Fase"
        '
        'Brix
        '
        Me.Brix.HeaderText = "BRIX"
        Me.Brix.Name = "Brix"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 320)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(122, 48)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(165, 320)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(99, 48)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "Regressão"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txtCoef_a
        '
        Me.txtCoef_a.Location = New System.Drawing.Point(596, 335)
        Me.txtCoef_a.Name = "txtCoef_a"
        Me.txtCoef_a.Size = New System.Drawing.Size(49, 20)
        Me.txtCoef_a.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(518, 308)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(300, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Regressão polinomial ordem 4: ax^4 + bx^3 + cx^2 + dx^1 + e"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(518, 338)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Coeficiente a:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(518, 364)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Coeficiente b:"
        '
        'txtCoef_b
        '
        Me.txtCoef_b.Location = New System.Drawing.Point(596, 361)
        Me.txtCoef_b.Name = "txtCoef_b"
        Me.txtCoef_b.Size = New System.Drawing.Size(49, 20)
        Me.txtCoef_b.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(518, 390)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Coeficiente c:"
        '
        'txtCoef_c
        '
        Me.txtCoef_c.Location = New System.Drawing.Point(596, 387)
        Me.txtCoef_c.Name = "txtCoef_c"
        Me.txtCoef_c.Size = New System.Drawing.Size(49, 20)
        Me.txtCoef_c.TabIndex = 14
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(518, 416)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Coeficiente d:"
        '
        'txtCoef_d
        '
        Me.txtCoef_d.Location = New System.Drawing.Point(596, 413)
        Me.txtCoef_d.Name = "txtCoef_d"
        Me.txtCoef_d.Size = New System.Drawing.Size(49, 20)
        Me.txtCoef_d.TabIndex = 16
        '
        'lblcoef_r2
        '
        Me.lblcoef_r2.AutoSize = True
        Me.lblcoef_r2.Location = New System.Drawing.Point(656, 338)
        Me.lblcoef_r2.Name = "lblcoef_r2"
        Me.lblcoef_r2.Size = New System.Drawing.Size(86, 13)
        Me.lblcoef_r2.TabIndex = 19
        Me.lblcoef_r2.Text = "Coeficiente R^2:"
        '
        'txtCoefR2
        '
        Me.txtCoefR2.Location = New System.Drawing.Point(748, 335)
        Me.txtCoefR2.Name = "txtCoefR2"
        Me.txtCoefR2.Size = New System.Drawing.Size(49, 20)
        Me.txtCoefR2.TabIndex = 18
        '
        'm_ChartControl
        '
        Me.m_ChartControl.AutoRefresh = False
        Me.m_ChartControl.BackColor = System.Drawing.SystemColors.Control
        Me.m_ChartControl.InputKeys = New System.Windows.Forms.Keys(-1) {}
        Me.m_ChartControl.Location = New System.Drawing.Point(6, 6)
        Me.m_ChartControl.Name = "m_ChartControl"
        Me.m_ChartControl.Size = New System.Drawing.Size(584, 291)
        Me.m_ChartControl.State = CType(resources.GetObject("m_ChartControl.State"), Nevron.Chart.WinForm.NState)
        Me.m_ChartControl.TabIndex = 20
        Me.m_ChartControl.Text = "NChartControl1"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(518, 442)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 13)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Coeficiente e:"
        '
        'txtCoef_e
        '
        Me.txtCoef_e.Location = New System.Drawing.Point(596, 439)
        Me.txtCoef_e.Name = "txtCoef_e"
        Me.txtCoef_e.Size = New System.Drawing.Size(49, 20)
        Me.txtCoef_e.TabIndex = 21
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(245, 416)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(105, 23)
        Me.Button3.TabIndex = 23
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(54, 399)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(79, 29)
        Me.Button4.TabIndex = 24
        Me.Button4.Text = "Button4"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(397, 328)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(66, 26)
        Me.Button5.TabIndex = 25
        Me.Button5.Text = "Button5"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(735, 395)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(98, 32)
        Me.Button6.TabIndex = 26
        Me.Button6.Text = "Filtro Crescente"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'frmWMT305_RegressaoLinear
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(940, 480)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtCoef_e)
        Me.Controls.Add(Me.m_ChartControl)
        Me.Controls.Add(Me.lblcoef_r2)
        Me.Controls.Add(Me.txtCoefR2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtCoef_d)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtCoef_c)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtCoef_b)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtCoef_a)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.dgViewLinXS)
        Me.Name = "frmWMT305_RegressaoLinear"
        Me.Text = "frmWMT305_RegressaoLinear"
        CType(Me.dgViewLinXS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgViewLinXS As System.Windows.Forms.DataGridView
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ColParam As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fase As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Brix As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtCoef_a As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCoef_b As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCoef_c As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCoef_d As System.Windows.Forms.TextBox
    Friend WithEvents lblcoef_r2 As System.Windows.Forms.Label
    Friend WithEvents txtCoefR2 As System.Windows.Forms.TextBox
    Friend WithEvents m_ChartControl As Nevron.Chart.WinForm.NChartControl
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCoef_e As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
End Class
