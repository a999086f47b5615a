<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWMT305_PopUp_RF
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
        Me.optRF1 = New System.Windows.Forms.RadioButton()
        Me.optRF2 = New System.Windows.Forms.RadioButton()
        Me.cmdFechar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'optRF1
        '
        Me.optRF1.AutoSize = True
        Me.optRF1.Location = New System.Drawing.Point(74, 26)
        Me.optRF1.Name = "optRF1"
        Me.optRF1.Size = New System.Drawing.Size(96, 21)
        Me.optRF1.TabIndex = 0
        Me.optRF1.TabStop = True
        Me.optRF1.Text = "Curva RF1"
        Me.optRF1.UseVisualStyleBackColor = True
        '
        'optRF2
        '
        Me.optRF2.AutoSize = True
        Me.optRF2.Location = New System.Drawing.Point(74, 63)
        Me.optRF2.Name = "optRF2"
        Me.optRF2.Size = New System.Drawing.Size(96, 21)
        Me.optRF2.TabIndex = 1
        Me.optRF2.TabStop = True
        Me.optRF2.Text = "Curva RF2"
        Me.optRF2.UseVisualStyleBackColor = True
        '
        'cmdFechar
        '
        Me.cmdFechar.Location = New System.Drawing.Point(74, 105)
        Me.cmdFechar.Name = "cmdFechar"
        Me.cmdFechar.Size = New System.Drawing.Size(98, 30)
        Me.cmdFechar.TabIndex = 2
        Me.cmdFechar.Text = "Fechar"
        Me.cmdFechar.UseVisualStyleBackColor = True
        '
        'frmWMT305_PopUp_RF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(265, 161)
        Me.Controls.Add(Me.cmdFechar)
        Me.Controls.Add(Me.optRF2)
        Me.Controls.Add(Me.optRF1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWMT305_PopUp_RF"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Selecione a curva RF1 ou RF2"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents optRF1 As System.Windows.Forms.RadioButton
    Friend WithEvents optRF2 As System.Windows.Forms.RadioButton
    Friend WithEvents cmdFechar As System.Windows.Forms.Button
End Class
