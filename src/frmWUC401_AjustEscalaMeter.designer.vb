<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWUC401_AjustEscalaMeter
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gbPotAtivia = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.nUDPotAtivaMax = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.nUDPotAtivaMin = New System.Windows.Forms.NumericUpDown
        Me.gbPotReativa = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.nUDPotReativaMax = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.nUDPotReativaMin = New System.Windows.Forms.NumericUpDown
        Me.gbPotAparente = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.nUDPotAparenteMax = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.nUDPotAparenteMin = New System.Windows.Forms.NumericUpDown
        Me.gbIac = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.nUDCorrenteMax = New System.Windows.Forms.NumericUpDown
        Me.Label8 = New System.Windows.Forms.Label
        Me.nUDCorrenteMin = New System.Windows.Forms.NumericUpDown
        Me.gbTensao = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.nUDTensaoMax = New System.Windows.Forms.NumericUpDown
        Me.Label10 = New System.Windows.Forms.Label
        Me.nUDTensaoMin = New System.Windows.Forms.NumericUpDown
        Me.cmdAtualizar = New System.Windows.Forms.Button
        Me.cmdFechar = New System.Windows.Forms.Button
        Me.gbPotAtivia.SuspendLayout()
        CType(Me.nUDPotAtivaMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDPotAtivaMin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPotReativa.SuspendLayout()
        CType(Me.nUDPotReativaMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDPotReativaMin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPotAparente.SuspendLayout()
        CType(Me.nUDPotAparenteMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDPotAparenteMin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbIac.SuspendLayout()
        CType(Me.nUDCorrenteMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDCorrenteMin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTensao.SuspendLayout()
        CType(Me.nUDTensaoMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nUDTensaoMin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbPotAtivia
        '
        Me.gbPotAtivia.Controls.Add(Me.Label2)
        Me.gbPotAtivia.Controls.Add(Me.nUDPotAtivaMax)
        Me.gbPotAtivia.Controls.Add(Me.Label1)
        Me.gbPotAtivia.Controls.Add(Me.nUDPotAtivaMin)
        Me.gbPotAtivia.ForeColor = System.Drawing.Color.Red
        Me.gbPotAtivia.Location = New System.Drawing.Point(441, 12)
        Me.gbPotAtivia.Name = "gbPotAtivia"
        Me.gbPotAtivia.Size = New System.Drawing.Size(316, 72)
        Me.gbPotAtivia.TabIndex = 0
        Me.gbPotAtivia.TabStop = False
        Me.gbPotAtivia.Text = "Potência Ativa"
        Me.gbPotAtivia.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(172, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Max:"
        '
        'nUDPotAtivaMax
        '
        Me.nUDPotAtivaMax.Location = New System.Drawing.Point(208, 30)
        Me.nUDPotAtivaMax.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUDPotAtivaMax.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUDPotAtivaMax.Name = "nUDPotAtivaMax"
        Me.nUDPotAtivaMax.Size = New System.Drawing.Size(102, 20)
        Me.nUDPotAtivaMax.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Min:"
        '
        'nUDPotAtivaMin
        '
        Me.nUDPotAtivaMin.Location = New System.Drawing.Point(39, 30)
        Me.nUDPotAtivaMin.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUDPotAtivaMin.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUDPotAtivaMin.Name = "nUDPotAtivaMin"
        Me.nUDPotAtivaMin.Size = New System.Drawing.Size(102, 20)
        Me.nUDPotAtivaMin.TabIndex = 0
        '
        'gbPotReativa
        '
        Me.gbPotReativa.Controls.Add(Me.Label3)
        Me.gbPotReativa.Controls.Add(Me.nUDPotReativaMax)
        Me.gbPotReativa.Controls.Add(Me.Label4)
        Me.gbPotReativa.Controls.Add(Me.nUDPotReativaMin)
        Me.gbPotReativa.ForeColor = System.Drawing.Color.Red
        Me.gbPotReativa.Location = New System.Drawing.Point(441, 90)
        Me.gbPotReativa.Name = "gbPotReativa"
        Me.gbPotReativa.Size = New System.Drawing.Size(316, 72)
        Me.gbPotReativa.TabIndex = 1
        Me.gbPotReativa.TabStop = False
        Me.gbPotReativa.Text = "Potência Reativa"
        Me.gbPotReativa.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(172, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Max:"
        '
        'nUDPotReativaMax
        '
        Me.nUDPotReativaMax.Location = New System.Drawing.Point(208, 26)
        Me.nUDPotReativaMax.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUDPotReativaMax.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUDPotReativaMax.Name = "nUDPotReativaMax"
        Me.nUDPotReativaMax.Size = New System.Drawing.Size(102, 20)
        Me.nUDPotReativaMax.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 13)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Min:"
        '
        'nUDPotReativaMin
        '
        Me.nUDPotReativaMin.Location = New System.Drawing.Point(39, 26)
        Me.nUDPotReativaMin.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUDPotReativaMin.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUDPotReativaMin.Name = "nUDPotReativaMin"
        Me.nUDPotReativaMin.Size = New System.Drawing.Size(102, 20)
        Me.nUDPotReativaMin.TabIndex = 3
        '
        'gbPotAparente
        '
        Me.gbPotAparente.Controls.Add(Me.Label5)
        Me.gbPotAparente.Controls.Add(Me.nUDPotAparenteMax)
        Me.gbPotAparente.Controls.Add(Me.Label6)
        Me.gbPotAparente.Controls.Add(Me.nUDPotAparenteMin)
        Me.gbPotAparente.ForeColor = System.Drawing.Color.Red
        Me.gbPotAparente.Location = New System.Drawing.Point(441, 168)
        Me.gbPotAparente.Name = "gbPotAparente"
        Me.gbPotAparente.Size = New System.Drawing.Size(316, 72)
        Me.gbPotAparente.TabIndex = 2
        Me.gbPotAparente.TabStop = False
        Me.gbPotAparente.Text = "Potência Aparente"
        Me.gbPotAparente.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(172, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Max:"
        '
        'nUDPotAparenteMax
        '
        Me.nUDPotAparenteMax.Location = New System.Drawing.Point(208, 26)
        Me.nUDPotAparenteMax.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUDPotAparenteMax.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUDPotAparenteMax.Name = "nUDPotAparenteMax"
        Me.nUDPotAparenteMax.Size = New System.Drawing.Size(102, 20)
        Me.nUDPotAparenteMax.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(27, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Min:"
        '
        'nUDPotAparenteMin
        '
        Me.nUDPotAparenteMin.Location = New System.Drawing.Point(39, 26)
        Me.nUDPotAparenteMin.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUDPotAparenteMin.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUDPotAparenteMin.Name = "nUDPotAparenteMin"
        Me.nUDPotAparenteMin.Size = New System.Drawing.Size(102, 20)
        Me.nUDPotAparenteMin.TabIndex = 3
        '
        'gbIac
        '
        Me.gbIac.Controls.Add(Me.Label7)
        Me.gbIac.Controls.Add(Me.nUDCorrenteMax)
        Me.gbIac.Controls.Add(Me.Label8)
        Me.gbIac.Controls.Add(Me.nUDCorrenteMin)
        Me.gbIac.Location = New System.Drawing.Point(12, 90)
        Me.gbIac.Name = "gbIac"
        Me.gbIac.Size = New System.Drawing.Size(316, 72)
        Me.gbIac.TabIndex = 3
        Me.gbIac.TabStop = False
        Me.gbIac.Text = "Corrente"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(172, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(30, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Max:"
        '
        'nUDCorrenteMax
        '
        Me.nUDCorrenteMax.Location = New System.Drawing.Point(208, 26)
        Me.nUDCorrenteMax.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUDCorrenteMax.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUDCorrenteMax.Name = "nUDCorrenteMax"
        Me.nUDCorrenteMax.Size = New System.Drawing.Size(102, 20)
        Me.nUDCorrenteMax.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(27, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Min:"
        '
        'nUDCorrenteMin
        '
        Me.nUDCorrenteMin.Location = New System.Drawing.Point(39, 26)
        Me.nUDCorrenteMin.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUDCorrenteMin.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUDCorrenteMin.Name = "nUDCorrenteMin"
        Me.nUDCorrenteMin.Size = New System.Drawing.Size(102, 20)
        Me.nUDCorrenteMin.TabIndex = 3
        '
        'gbTensao
        '
        Me.gbTensao.Controls.Add(Me.Label9)
        Me.gbTensao.Controls.Add(Me.nUDTensaoMax)
        Me.gbTensao.Controls.Add(Me.Label10)
        Me.gbTensao.Controls.Add(Me.nUDTensaoMin)
        Me.gbTensao.Location = New System.Drawing.Point(12, 12)
        Me.gbTensao.Name = "gbTensao"
        Me.gbTensao.Size = New System.Drawing.Size(316, 72)
        Me.gbTensao.TabIndex = 6
        Me.gbTensao.TabStop = False
        Me.gbTensao.Text = "Tensão"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(172, 28)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Max:"
        '
        'nUDTensaoMax
        '
        Me.nUDTensaoMax.Location = New System.Drawing.Point(208, 26)
        Me.nUDTensaoMax.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUDTensaoMax.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUDTensaoMax.Name = "nUDTensaoMax"
        Me.nUDTensaoMax.Size = New System.Drawing.Size(102, 20)
        Me.nUDTensaoMax.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 28)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(27, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Min:"
        '
        'nUDTensaoMin
        '
        Me.nUDTensaoMin.Location = New System.Drawing.Point(39, 26)
        Me.nUDTensaoMin.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.nUDTensaoMin.Minimum = New Decimal(New Integer() {30000, 0, 0, -2147483648})
        Me.nUDTensaoMin.Name = "nUDTensaoMin"
        Me.nUDTensaoMin.Size = New System.Drawing.Size(102, 20)
        Me.nUDTensaoMin.TabIndex = 3
        '
        'cmdAtualizar
        '
        Me.cmdAtualizar.Location = New System.Drawing.Point(12, 175)
        Me.cmdAtualizar.Name = "cmdAtualizar"
        Me.cmdAtualizar.Size = New System.Drawing.Size(82, 28)
        Me.cmdAtualizar.TabIndex = 7
        Me.cmdAtualizar.Text = "Atualizar"
        Me.cmdAtualizar.UseVisualStyleBackColor = True
        '
        'cmdFechar
        '
        Me.cmdFechar.Location = New System.Drawing.Point(246, 175)
        Me.cmdFechar.Name = "cmdFechar"
        Me.cmdFechar.Size = New System.Drawing.Size(82, 28)
        Me.cmdFechar.TabIndex = 8
        Me.cmdFechar.Text = "Sair"
        Me.cmdFechar.UseVisualStyleBackColor = True
        '
        'frmWUC401_AjustEscalaMeter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(349, 222)
        Me.Controls.Add(Me.cmdFechar)
        Me.Controls.Add(Me.cmdAtualizar)
        Me.Controls.Add(Me.gbTensao)
        Me.Controls.Add(Me.gbIac)
        Me.Controls.Add(Me.gbPotAparente)
        Me.Controls.Add(Me.gbPotReativa)
        Me.Controls.Add(Me.gbPotAtivia)
        Me.Name = "frmWUC401_AjustEscalaMeter"
        Me.Text = "WUC401 Ajuste Escala Meter"
        Me.gbPotAtivia.ResumeLayout(False)
        Me.gbPotAtivia.PerformLayout()
        CType(Me.nUDPotAtivaMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDPotAtivaMin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPotReativa.ResumeLayout(False)
        Me.gbPotReativa.PerformLayout()
        CType(Me.nUDPotReativaMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDPotReativaMin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPotAparente.ResumeLayout(False)
        Me.gbPotAparente.PerformLayout()
        CType(Me.nUDPotAparenteMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDPotAparenteMin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbIac.ResumeLayout(False)
        Me.gbIac.PerformLayout()
        CType(Me.nUDCorrenteMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDCorrenteMin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTensao.ResumeLayout(False)
        Me.gbTensao.PerformLayout()
        CType(Me.nUDTensaoMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nUDTensaoMin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbPotAtivia As System.Windows.Forms.GroupBox
    Friend WithEvents gbPotReativa As System.Windows.Forms.GroupBox
    Friend WithEvents gbPotAparente As System.Windows.Forms.GroupBox
    Friend WithEvents gbIac As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nUDPotAtivaMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nUDPotAtivaMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nUDPotReativaMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nUDPotReativaMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nUDPotAparenteMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nUDPotAparenteMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nUDCorrenteMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nUDCorrenteMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents gbTensao As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents nUDTensaoMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nUDTensaoMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdAtualizar As System.Windows.Forms.Button
    Friend WithEvents cmdFechar As System.Windows.Forms.Button
End Class
