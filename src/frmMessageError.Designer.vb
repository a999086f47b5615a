<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMessageError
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmdOffline = New System.Windows.Forms.Button
        Me.cmdOk = New System.Windows.Forms.Button
        Me.lblDica = New System.Windows.Forms.Label
        Me.lblErroGerado = New System.Windows.Forms.Label
        Me.lblMessageError = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.cmdOffline)
        Me.Panel1.Controls.Add(Me.cmdOk)
        Me.Panel1.Controls.Add(Me.lblDica)
        Me.Panel1.Controls.Add(Me.lblErroGerado)
        Me.Panel1.Controls.Add(Me.lblMessageError)
        Me.Panel1.Location = New System.Drawing.Point(24, 25)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(407, 304)
        Me.Panel1.TabIndex = 0
        '
        'cmdOffline
        '
        Me.cmdOffline.Location = New System.Drawing.Point(227, 261)
        Me.cmdOffline.Name = "cmdOffline"
        Me.cmdOffline.Size = New System.Drawing.Size(80, 23)
        Me.cmdOffline.TabIndex = 4
        Me.cmdOffline.Text = "Ir Offline"
        Me.cmdOffline.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(106, 261)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(80, 23)
        Me.cmdOk.TabIndex = 3
        Me.cmdOk.Text = "Fechar"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'lblDica
        '
        Me.lblDica.BackColor = System.Drawing.Color.White
        Me.lblDica.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDica.Location = New System.Drawing.Point(8, 163)
        Me.lblDica.Name = "lblDica"
        Me.lblDica.Size = New System.Drawing.Size(386, 82)
        Me.lblDica.TabIndex = 2
        Me.lblDica.Text = "Label1"
        '
        'lblErroGerado
        '
        Me.lblErroGerado.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblErroGerado.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblErroGerado.Location = New System.Drawing.Point(8, 64)
        Me.lblErroGerado.Name = "lblErroGerado"
        Me.lblErroGerado.Size = New System.Drawing.Size(386, 85)
        Me.lblErroGerado.TabIndex = 1
        Me.lblErroGerado.Text = "Label1"
        '
        'lblMessageError
        '
        Me.lblMessageError.AutoSize = True
        Me.lblMessageError.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessageError.ForeColor = System.Drawing.Color.Red
        Me.lblMessageError.Location = New System.Drawing.Point(115, 17)
        Me.lblMessageError.Name = "lblMessageError"
        Me.lblMessageError.Size = New System.Drawing.Size(160, 20)
        Me.lblMessageError.TabIndex = 0
        Me.lblMessageError.Text = "Mensagem de Erro"
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(12, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(431, 330)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frmMessageError
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(455, 354)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmMessageError"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lblMessageError As System.Windows.Forms.Label
    Friend WithEvents lblDica As System.Windows.Forms.Label
    Friend WithEvents lblErroGerado As System.Windows.Forms.Label
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdOffline As System.Windows.Forms.Button
End Class
