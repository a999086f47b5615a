<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWBT306_WizardLinPasso1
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
        Me.cmdPasso1Avancar = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdPasso1Retornar = New DevExpress.XtraEditors.SimpleButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cmdPasso1Avancar
        '
        Me.cmdPasso1Avancar.Location = New System.Drawing.Point(393, 579)
        Me.cmdPasso1Avancar.Name = "cmdPasso1Avancar"
        Me.cmdPasso1Avancar.Size = New System.Drawing.Size(105, 30)
        Me.cmdPasso1Avancar.TabIndex = 0
        Me.cmdPasso1Avancar.Text = "Avançar"
        '
        'cmdPasso1Retornar
        '
        Me.cmdPasso1Retornar.Location = New System.Drawing.Point(282, 579)
        Me.cmdPasso1Retornar.Name = "cmdPasso1Retornar"
        Me.cmdPasso1Retornar.Size = New System.Drawing.Size(105, 30)
        Me.cmdPasso1Retornar.TabIndex = 1
        Me.cmdPasso1Retornar.Text = "Cancelar"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(89, 119)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(376, 149)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Bem vindo ao guia de ajuda para determinação da curva de linearização ºBrix. Este" & _
            " guia consiste de 4 Passos."
        '
        'frmWBT306_WizardLinPasso1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(541, 621)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdPasso1Retornar)
        Me.Controls.Add(Me.cmdPasso1Avancar)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWBT306_WizardLinPasso1"
        Me.Text = "Guia de Ajuda Linearização Brix - Passo 1"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdPasso1Avancar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdPasso1Retornar As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
