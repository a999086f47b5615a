<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportToExcel
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtFileOpened = New System.Windows.Forms.TextBox()
        Me.txtFileExported = New System.Windows.Forms.TextBox()
        Me.cmbAbrir = New System.Windows.Forms.Button()
        Me.cmdExport = New System.Windows.Forms.Button()
        Me.cmdSair = New System.Windows.Forms.Button()
        Me.lblResultado = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtFileOpened
        '
        Me.txtFileOpened.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtFileOpened.Location = New System.Drawing.Point(17, 21)
        Me.txtFileOpened.Name = "txtFileOpened"
        Me.txtFileOpened.Size = New System.Drawing.Size(391, 20)
        Me.txtFileOpened.TabIndex = 0
        '
        'txtFileExported
        '
        Me.txtFileExported.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtFileExported.Location = New System.Drawing.Point(17, 66)
        Me.txtFileExported.Name = "txtFileExported"
        Me.txtFileExported.Size = New System.Drawing.Size(391, 20)
        Me.txtFileExported.TabIndex = 1
        '
        'cmbAbrir
        '
        Me.cmbAbrir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbAbrir.Location = New System.Drawing.Point(427, 20)
        Me.cmbAbrir.Name = "cmbAbrir"
        Me.cmbAbrir.Size = New System.Drawing.Size(59, 20)
        Me.cmbAbrir.TabIndex = 2
        Me.cmbAbrir.Text = "Arquivo"
        Me.cmbAbrir.UseVisualStyleBackColor = True
        '
        'cmdExport
        '
        Me.cmdExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExport.Enabled = False
        Me.cmdExport.Location = New System.Drawing.Point(427, 64)
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(59, 20)
        Me.cmdExport.TabIndex = 3
        Me.cmdExport.Text = "Exportar"
        Me.cmdExport.UseVisualStyleBackColor = True
        '
        'cmdSair
        '
        Me.cmdSair.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSair.Location = New System.Drawing.Point(427, 103)
        Me.cmdSair.Name = "cmdSair"
        Me.cmdSair.Size = New System.Drawing.Size(59, 20)
        Me.cmdSair.TabIndex = 4
        Me.cmdSair.Text = "Sair"
        Me.cmdSair.UseVisualStyleBackColor = True
        '
        'lblResultado
        '
        Me.lblResultado.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblResultado.Location = New System.Drawing.Point(14, 104)
        Me.lblResultado.Name = "lblResultado"
        Me.lblResultado.Size = New System.Drawing.Size(394, 24)
        Me.lblResultado.TabIndex = 5
        Me.lblResultado.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmExportToExcel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(504, 140)
        Me.Controls.Add(Me.lblResultado)
        Me.Controls.Add(Me.cmdSair)
        Me.Controls.Add(Me.cmdExport)
        Me.Controls.Add(Me.cmbAbrir)
        Me.Controls.Add(Me.txtFileExported)
        Me.Controls.Add(Me.txtFileOpened)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExportToExcel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Exportar "
        Me.ResumeLayout(False)
        Me.PerformLayout

End Sub
    Friend WithEvents txtFileOpened As System.Windows.Forms.TextBox
    Friend WithEvents txtFileExported As System.Windows.Forms.TextBox
    Friend WithEvents cmbAbrir As System.Windows.Forms.Button
    Friend WithEvents cmdExport As System.Windows.Forms.Button
    Friend WithEvents cmdSair As System.Windows.Forms.Button
    Friend WithEvents lblResultado As System.Windows.Forms.Label
End Class
