<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWMT305_PlotEstat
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWMT305_PlotEstat))
        Me.cmdSair = New System.Windows.Forms.Button()
        Me.m_ChartControl_Validacao = New Nevron.Chart.WinForm.NChartControl()
        Me.SuspendLayout()
        '
        'cmdSair
        '
        Me.cmdSair.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSair.Location = New System.Drawing.Point(599, 12)
        Me.cmdSair.Name = "cmdSair"
        Me.cmdSair.Size = New System.Drawing.Size(98, 32)
        Me.cmdSair.TabIndex = 27
        Me.cmdSair.Text = "SAIR"
        Me.cmdSair.UseVisualStyleBackColor = True
        '
        'm_ChartControl_Validacao
        '
        Me.m_ChartControl_Validacao.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.m_ChartControl_Validacao.AutoRefresh = False
        Me.m_ChartControl_Validacao.BackColor = System.Drawing.SystemColors.Control
        Me.m_ChartControl_Validacao.InputKeys = New System.Windows.Forms.Keys(-1) {}
        Me.m_ChartControl_Validacao.Location = New System.Drawing.Point(0, 1)
        Me.m_ChartControl_Validacao.Name = "m_ChartControl_Validacao"
        Me.m_ChartControl_Validacao.Size = New System.Drawing.Size(593, 462)
        Me.m_ChartControl_Validacao.State = CType(resources.GetObject("m_ChartControl_Validacao.State"), Nevron.Chart.WinForm.NState)
        Me.m_ChartControl_Validacao.TabIndex = 112
        '
        'frmWMT305_PlotEstat
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(709, 463)
        Me.Controls.Add(Me.m_ChartControl_Validacao)
        Me.Controls.Add(Me.cmdSair)
        Me.Name = "frmWMT305_PlotEstat"
        Me.Text = "Validação Cruzada"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdSair As System.Windows.Forms.Button
    Friend WithEvents m_ChartControl_Validacao As Nevron.Chart.WinForm.NChartControl
End Class
