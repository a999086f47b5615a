<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmADLogger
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
        Me.cmdExport = New System.Windows.Forms.Button()
        Me.cmdAbrir = New System.Windows.Forms.Button()
        Me.txtFileOpened = New System.Windows.Forms.TextBox()
        Me.lbInfo = New System.Windows.Forms.Label()
        Me.gbADLogger = New System.Windows.Forms.GroupBox()
        Me.gbUsers = New System.Windows.Forms.GroupBox()
        Me.lbUsers = New System.Windows.Forms.ListBox()
        Me.btnRemover = New System.Windows.Forms.Button()
        Me.gbCadastro = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtSenha = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtUser = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSobrenome = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.btnCadastrar = New System.Windows.Forms.Button()
        Me.gbSenhaADLogger = New System.Windows.Forms.GroupBox()
        Me.btnConfirmar = New System.Windows.Forms.Button()
        Me.txtSenhaADLogger = New System.Windows.Forms.TextBox()
        Me.gbBancoADLog = New System.Windows.Forms.GroupBox()
        Me.cmdLimpar = New System.Windows.Forms.Button()
        Me.gbADLogger.SuspendLayout()
        Me.gbUsers.SuspendLayout()
        Me.gbCadastro.SuspendLayout()
        Me.gbSenhaADLogger.SuspendLayout()
        Me.gbBancoADLog.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdExport
        '
        Me.cmdExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExport.Location = New System.Drawing.Point(123, 54)
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(109, 27)
        Me.cmdExport.TabIndex = 7
        Me.cmdExport.Text = "Exportar para Excel"
        Me.cmdExport.UseVisualStyleBackColor = True
        '
        'cmdAbrir
        '
        Me.cmdAbrir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAbrir.Location = New System.Drawing.Point(17, 54)
        Me.cmdAbrir.Name = "cmdAbrir"
        Me.cmdAbrir.Size = New System.Drawing.Size(100, 27)
        Me.cmdAbrir.TabIndex = 6
        Me.cmdAbrir.Text = "Escolher Arquivo"
        Me.cmdAbrir.UseVisualStyleBackColor = True
        '
        'txtFileOpened
        '
        Me.txtFileOpened.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFileOpened.Location = New System.Drawing.Point(18, 28)
        Me.txtFileOpened.Name = "txtFileOpened"
        Me.txtFileOpened.ReadOnly = True
        Me.txtFileOpened.Size = New System.Drawing.Size(533, 20)
        Me.txtFileOpened.TabIndex = 4
        '
        'lbInfo
        '
        Me.lbInfo.AutoSize = True
        Me.lbInfo.Location = New System.Drawing.Point(16, 84)
        Me.lbInfo.Name = "lbInfo"
        Me.lbInfo.Size = New System.Drawing.Size(161, 13)
        Me.lbInfo.TabIndex = 9
        Me.lbInfo.Text = "Arquivo exportado com sucesso!"
        '
        'gbADLogger
        '
        Me.gbADLogger.Controls.Add(Me.gbUsers)
        Me.gbADLogger.Controls.Add(Me.gbCadastro)
        Me.gbADLogger.Location = New System.Drawing.Point(12, 12)
        Me.gbADLogger.Name = "gbADLogger"
        Me.gbADLogger.Size = New System.Drawing.Size(616, 296)
        Me.gbADLogger.TabIndex = 10
        Me.gbADLogger.TabStop = False
        Me.gbADLogger.Text = "Controle de Usuários"
        '
        'gbUsers
        '
        Me.gbUsers.Controls.Add(Me.lbUsers)
        Me.gbUsers.Controls.Add(Me.btnRemover)
        Me.gbUsers.Location = New System.Drawing.Point(260, 21)
        Me.gbUsers.Name = "gbUsers"
        Me.gbUsers.Size = New System.Drawing.Size(340, 260)
        Me.gbUsers.TabIndex = 14
        Me.gbUsers.TabStop = False
        Me.gbUsers.Text = "Lista de Usuários"
        '
        'lbUsers
        '
        Me.lbUsers.FormattingEnabled = True
        Me.lbUsers.Location = New System.Drawing.Point(18, 31)
        Me.lbUsers.Name = "lbUsers"
        Me.lbUsers.Size = New System.Drawing.Size(304, 160)
        Me.lbUsers.TabIndex = 23
        '
        'btnRemover
        '
        Me.btnRemover.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRemover.Location = New System.Drawing.Point(115, 217)
        Me.btnRemover.Name = "btnRemover"
        Me.btnRemover.Size = New System.Drawing.Size(110, 27)
        Me.btnRemover.TabIndex = 12
        Me.btnRemover.Text = "Remover Usuário"
        Me.btnRemover.UseVisualStyleBackColor = True
        '
        'gbCadastro
        '
        Me.gbCadastro.Controls.Add(Me.Label7)
        Me.gbCadastro.Controls.Add(Me.txtSenha)
        Me.gbCadastro.Controls.Add(Me.Label4)
        Me.gbCadastro.Controls.Add(Me.txtUser)
        Me.gbCadastro.Controls.Add(Me.Label3)
        Me.gbCadastro.Controls.Add(Me.txtSobrenome)
        Me.gbCadastro.Controls.Add(Me.Label2)
        Me.gbCadastro.Controls.Add(Me.txtNome)
        Me.gbCadastro.Controls.Add(Me.btnCadastrar)
        Me.gbCadastro.Location = New System.Drawing.Point(16, 21)
        Me.gbCadastro.Name = "gbCadastro"
        Me.gbCadastro.Size = New System.Drawing.Size(238, 260)
        Me.gbCadastro.TabIndex = 13
        Me.gbCadastro.TabStop = False
        Me.gbCadastro.Text = "Cadastro de Usuários"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(15, 157)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 13)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "Senha:"
        '
        'txtSenha
        '
        Me.txtSenha.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSenha.Location = New System.Drawing.Point(18, 173)
        Me.txtSenha.Name = "txtSenha"
        Me.txtSenha.Size = New System.Drawing.Size(110, 20)
        Me.txtSenha.TabIndex = 27
        Me.txtSenha.UseSystemPasswordChar = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 114)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 13)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "Usuário:"
        '
        'txtUser
        '
        Me.txtUser.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUser.Location = New System.Drawing.Point(18, 130)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(110, 20)
        Me.txtUser.TabIndex = 25
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 13)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Sobrenome:"
        '
        'txtSobrenome
        '
        Me.txtSobrenome.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSobrenome.Location = New System.Drawing.Point(18, 88)
        Me.txtSobrenome.Name = "txtSobrenome"
        Me.txtSobrenome.Size = New System.Drawing.Size(142, 20)
        Me.txtSobrenome.TabIndex = 23
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Nome:"
        '
        'txtNome
        '
        Me.txtNome.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNome.Location = New System.Drawing.Point(18, 47)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(142, 20)
        Me.txtNome.TabIndex = 14
        '
        'btnCadastrar
        '
        Me.btnCadastrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCadastrar.Location = New System.Drawing.Point(64, 217)
        Me.btnCadastrar.Name = "btnCadastrar"
        Me.btnCadastrar.Size = New System.Drawing.Size(110, 27)
        Me.btnCadastrar.TabIndex = 12
        Me.btnCadastrar.Text = "Cadastrar Usuário"
        Me.btnCadastrar.UseVisualStyleBackColor = True
        '
        'gbSenhaADLogger
        '
        Me.gbSenhaADLogger.Controls.Add(Me.btnConfirmar)
        Me.gbSenhaADLogger.Controls.Add(Me.txtSenhaADLogger)
        Me.gbSenhaADLogger.Location = New System.Drawing.Point(12, 14)
        Me.gbSenhaADLogger.Name = "gbSenhaADLogger"
        Me.gbSenhaADLogger.Size = New System.Drawing.Size(190, 100)
        Me.gbSenhaADLogger.TabIndex = 10
        Me.gbSenhaADLogger.TabStop = False
        Me.gbSenhaADLogger.Text = "Senha"
        '
        'btnConfirmar
        '
        Me.btnConfirmar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnConfirmar.Location = New System.Drawing.Point(60, 58)
        Me.btnConfirmar.Name = "btnConfirmar"
        Me.btnConfirmar.Size = New System.Drawing.Size(70, 25)
        Me.btnConfirmar.TabIndex = 7
        Me.btnConfirmar.Text = "Confirmar"
        Me.btnConfirmar.UseVisualStyleBackColor = True
        '
        'txtSenhaADLogger
        '
        Me.txtSenhaADLogger.Location = New System.Drawing.Point(25, 31)
        Me.txtSenhaADLogger.Name = "txtSenhaADLogger"
        Me.txtSenhaADLogger.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSenhaADLogger.Size = New System.Drawing.Size(140, 20)
        Me.txtSenhaADLogger.TabIndex = 0
        '
        'gbBancoADLog
        '
        Me.gbBancoADLog.Controls.Add(Me.cmdLimpar)
        Me.gbBancoADLog.Controls.Add(Me.cmdExport)
        Me.gbBancoADLog.Controls.Add(Me.cmdAbrir)
        Me.gbBancoADLog.Controls.Add(Me.txtFileOpened)
        Me.gbBancoADLog.Controls.Add(Me.lbInfo)
        Me.gbBancoADLog.Location = New System.Drawing.Point(12, 314)
        Me.gbBancoADLog.Name = "gbBancoADLog"
        Me.gbBancoADLog.Size = New System.Drawing.Size(616, 111)
        Me.gbBancoADLog.TabIndex = 15
        Me.gbBancoADLog.TabStop = False
        Me.gbBancoADLog.Text = "Controle do Banco ADLog.log"
        '
        'cmdLimpar
        '
        Me.cmdLimpar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdLimpar.Location = New System.Drawing.Point(238, 54)
        Me.cmdLimpar.Name = "cmdLimpar"
        Me.cmdLimpar.Size = New System.Drawing.Size(109, 27)
        Me.cmdLimpar.TabIndex = 10
        Me.cmdLimpar.Text = "Limpar"
        Me.cmdLimpar.UseVisualStyleBackColor = True
        '
        'frmADLogger
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 437)
        Me.Controls.Add(Me.gbBancoADLog)
        Me.Controls.Add(Me.gbADLogger)
        Me.Controls.Add(Me.gbSenhaADLogger)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmADLogger"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gerenciador"
        Me.gbADLogger.ResumeLayout(False)
        Me.gbUsers.ResumeLayout(False)
        Me.gbCadastro.ResumeLayout(False)
        Me.gbCadastro.PerformLayout()
        Me.gbSenhaADLogger.ResumeLayout(False)
        Me.gbSenhaADLogger.PerformLayout()
        Me.gbBancoADLog.ResumeLayout(False)
        Me.gbBancoADLog.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdExport As System.Windows.Forms.Button
    Friend WithEvents cmdAbrir As System.Windows.Forms.Button
    Friend WithEvents txtFileOpened As System.Windows.Forms.TextBox
    Friend WithEvents lbInfo As System.Windows.Forms.Label
    Friend WithEvents gbADLogger As System.Windows.Forms.GroupBox
    Friend WithEvents gbSenhaADLogger As System.Windows.Forms.GroupBox
    Friend WithEvents btnConfirmar As System.Windows.Forms.Button
    Friend WithEvents txtSenhaADLogger As System.Windows.Forms.TextBox
    Friend WithEvents gbCadastro As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents btnCadastrar As System.Windows.Forms.Button
    Friend WithEvents lbUsers As System.Windows.Forms.ListBox
    Friend WithEvents gbUsers As System.Windows.Forms.GroupBox
    Friend WithEvents btnRemover As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtSenha As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSobrenome As System.Windows.Forms.TextBox
    Friend WithEvents gbBancoADLog As System.Windows.Forms.GroupBox
    Friend WithEvents cmdLimpar As System.Windows.Forms.Button
End Class
