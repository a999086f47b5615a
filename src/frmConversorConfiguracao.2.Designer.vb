<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConversorConfiguracao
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

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtFileOpened = New System.Windows.Forms.TextBox()
        Me.cmbAbrir = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblEquip = New System.Windows.Forms.Label()
        Me.lblDesc = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblConfig = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblVersao = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblDataInicial = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblTag = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdConverterToWMT305_V1 = New System.Windows.Forms.Button()
        Me.gbConverter = New System.Windows.Forms.GroupBox()
        Me.cmdConverterToWMT306_V2 = New System.Windows.Forms.Button()
        Me.cmdConverterToWMT305_V2 = New System.Windows.Forms.Button()
        Me.cmdConverterToWMT306_V1 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.gbConverter.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtFileOpened
        '
        Me.txtFileOpened.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtFileOpened.Enabled = False
        Me.txtFileOpened.Location = New System.Drawing.Point(7, 33)
        Me.txtFileOpened.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFileOpened.Name = "txtFileOpened"
        Me.txtFileOpened.Size = New System.Drawing.Size(677, 22)
        Me.txtFileOpened.TabIndex = 0
        '
        'cmbAbrir
        '
        Me.cmbAbrir.Location = New System.Drawing.Point(705, 30)
        Me.cmbAbrir.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbAbrir.Name = "cmbAbrir"
        Me.cmbAbrir.Size = New System.Drawing.Size(79, 25)
        Me.cmbAbrir.TabIndex = 2
        Me.cmbAbrir.Text = "Arquivo"
        Me.cmbAbrir.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Equipamento:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(24, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Descrição:"
        '
        'lblEquip
        '
        Me.lblEquip.AutoSize = True
        Me.lblEquip.Location = New System.Drawing.Point(135, 21)
        Me.lblEquip.Name = "lblEquip"
        Me.lblEquip.Size = New System.Drawing.Size(44, 17)
        Me.lblEquip.TabIndex = 3
        Me.lblEquip.Text = "Equip"
        '
        'lblDesc
        '
        Me.lblDesc.AutoSize = True
        Me.lblDesc.Location = New System.Drawing.Point(135, 54)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.Size = New System.Drawing.Size(40, 17)
        Me.lblDesc.TabIndex = 4
        Me.lblDesc.Text = "Desc"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(24, 86)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 17)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Configuração:"
        '
        'lblConfig
        '
        Me.lblConfig.AutoSize = True
        Me.lblConfig.Location = New System.Drawing.Point(135, 86)
        Me.lblConfig.Name = "lblConfig"
        Me.lblConfig.Size = New System.Drawing.Size(48, 17)
        Me.lblConfig.TabIndex = 6
        Me.lblConfig.Text = "Config"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(24, 119)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 17)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Versão:"
        '
        'lblVersao
        '
        Me.lblVersao.AutoSize = True
        Me.lblVersao.Location = New System.Drawing.Point(135, 119)
        Me.lblVersao.Name = "lblVersao"
        Me.lblVersao.Size = New System.Drawing.Size(53, 17)
        Me.lblVersao.TabIndex = 8
        Me.lblVersao.Text = "Versão"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(24, 182)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 17)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Data:"
        '
        'lblDataInicial
        '
        Me.lblDataInicial.AutoSize = True
        Me.lblDataInicial.Location = New System.Drawing.Point(135, 182)
        Me.lblDataInicial.Name = "lblDataInicial"
        Me.lblDataInicial.Size = New System.Drawing.Size(77, 17)
        Me.lblDataInicial.TabIndex = 10
        Me.lblDataInicial.Text = "Data Inicial"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(24, 150)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 17)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Tag:"
        '
        'lblTag
        '
        Me.lblTag.AutoSize = True
        Me.lblTag.Location = New System.Drawing.Point(135, 150)
        Me.lblTag.Name = "lblTag"
        Me.lblTag.Size = New System.Drawing.Size(33, 17)
        Me.lblTag.TabIndex = 12
        Me.lblTag.Text = "Tag"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.lblEquip)
        Me.GroupBox1.Controls.Add(Me.lblDesc)
        Me.GroupBox1.Controls.Add(Me.lblTag)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblDataInicial)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.lblConfig)
        Me.GroupBox1.Controls.Add(Me.lblVersao)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 110)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(808, 213)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        '
        'cmdConverterToWMT305_V1
        '
        Me.cmdConverterToWMT305_V1.Location = New System.Drawing.Point(16, 39)
        Me.cmdConverterToWMT305_V1.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdConverterToWMT305_V1.Name = "cmdConverterToWMT305_V1"
        Me.cmdConverterToWMT305_V1.Size = New System.Drawing.Size(218, 25)
        Me.cmdConverterToWMT305_V1.TabIndex = 14
        Me.cmdConverterToWMT305_V1.Text = "WMT-305 V1 (PROFIBUS PA)"
        Me.cmdConverterToWMT305_V1.UseVisualStyleBackColor = True
        '
        'gbConverter
        '
        Me.gbConverter.Controls.Add(Me.cmdConverterToWMT306_V2)
        Me.gbConverter.Controls.Add(Me.cmdConverterToWMT305_V2)
        Me.gbConverter.Controls.Add(Me.cmdConverterToWMT306_V1)
        Me.gbConverter.Controls.Add(Me.cmdConverterToWMT305_V1)
        Me.gbConverter.Location = New System.Drawing.Point(14, 338)
        Me.gbConverter.Name = "gbConverter"
        Me.gbConverter.Size = New System.Drawing.Size(806, 131)
        Me.gbConverter.TabIndex = 15
        Me.gbConverter.TabStop = False
        Me.gbConverter.Text = "Converter a configuração para:"
        '
        'cmdConverterToWMT306_V2
        '
        Me.cmdConverterToWMT306_V2.Location = New System.Drawing.Point(312, 82)
        Me.cmdConverterToWMT306_V2.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdConverterToWMT306_V2.Name = "cmdConverterToWMT306_V2"
        Me.cmdConverterToWMT306_V2.Size = New System.Drawing.Size(218, 25)
        Me.cmdConverterToWMT306_V2.TabIndex = 17
        Me.cmdConverterToWMT306_V2.Text = "WMT-306 V2 (MODBUS RTU)"
        Me.cmdConverterToWMT306_V2.UseVisualStyleBackColor = True
        '
        'cmdConverterToWMT305_V2
        '
        Me.cmdConverterToWMT305_V2.Location = New System.Drawing.Point(312, 39)
        Me.cmdConverterToWMT305_V2.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdConverterToWMT305_V2.Name = "cmdConverterToWMT305_V2"
        Me.cmdConverterToWMT305_V2.Size = New System.Drawing.Size(218, 25)
        Me.cmdConverterToWMT305_V2.TabIndex = 16
        Me.cmdConverterToWMT305_V2.Text = "WMT-305 V2 (PROFIBUS PA)"
        Me.cmdConverterToWMT305_V2.UseVisualStyleBackColor = True
        '
        'cmdConverterToWMT306_V1
        '
        Me.cmdConverterToWMT306_V1.Location = New System.Drawing.Point(16, 82)
        Me.cmdConverterToWMT306_V1.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdConverterToWMT306_V1.Name = "cmdConverterToWMT306_V1"
        Me.cmdConverterToWMT306_V1.Size = New System.Drawing.Size(218, 25)
        Me.cmdConverterToWMT306_V1.TabIndex = 15
        Me.cmdConverterToWMT306_V1.Text = "WMT-306 V1 (MODBUS RTU)"
        Me.cmdConverterToWMT306_V1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtFileOpened)
        Me.GroupBox2.Controls.Add(Me.cmbAbrir)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 19)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(810, 87)
        Me.GroupBox2.TabIndex = 16
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Selecione o arquivo para conversão"
        '
        'frmConversorConfiguracao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(832, 480)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.gbConverter)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConversorConfiguracao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ferramenta de conversão de configuação SPECTRA"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbConverter.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public Sub New()

        ' Esta chamada é requerida pelo Windows Form Designer.
        Me.InitializeComponent()
        Me.MdiParent = frmMain

        ' Adicione qualquer inicialização após a chamada InitializeComponent().
        frmMain.Show()

    End Sub
End Class
