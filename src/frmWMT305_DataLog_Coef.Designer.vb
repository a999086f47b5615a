<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWMT305_DataLog_Coef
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
        Me.dgCoef = New System.Windows.Forms.DataGridView()
        Me.cmdSalvar = New System.Windows.Forms.Button()
        Me.cmdFechar = New System.Windows.Forms.Button()
        CType(Me.dgCoef, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgCoef
        '
        Me.dgCoef.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgCoef.Location = New System.Drawing.Point(12, 12)
        Me.dgCoef.Name = "dgCoef"
        Me.dgCoef.RowHeadersVisible = False
        Me.dgCoef.Size = New System.Drawing.Size(760, 220)
        '
        'cmdSalvar
        '
        Me.cmdSalvar.Location = New System.Drawing.Point(616, 240)
        Me.cmdSalvar.Name = "cmdSalvar"
        Me.cmdSalvar.Size = New System.Drawing.Size(75, 25)
        Me.cmdSalvar.Text = "Salvar"
        Me.cmdSalvar.UseVisualStyleBackColor = True
        '
        'cmdFechar
        '
        Me.cmdFechar.Location = New System.Drawing.Point(697, 240)
        Me.cmdFechar.Name = "cmdFechar"
        Me.cmdFechar.Size = New System.Drawing.Size(75, 25)
        Me.cmdFechar.Text = "Fechar"
        Me.cmdFechar.UseVisualStyleBackColor = True
        '
        'frmWMT305_DataLog_Coef
        '
        Me.ClientSize = New System.Drawing.Size(784, 276)
        Me.Controls.Add(Me.dgCoef)
        Me.Controls.Add(Me.cmdSalvar)
        Me.Controls.Add(Me.cmdFechar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmWMT305_DataLog_Coef"
        Me.Text = "Coeficientes de compensação de temperatura"
        CType(Me.dgCoef, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgCoef As System.Windows.Forms.DataGridView
    Friend WithEvents cmdSalvar As System.Windows.Forms.Button
    Friend WithEvents cmdFechar As System.Windows.Forms.Button
End Class
