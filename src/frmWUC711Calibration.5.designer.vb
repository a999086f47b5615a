Partial Class frmWUC711Calibration
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        '
        'lblTamanho
        '
        Me.lblTamanho.Name = "lblTamanho"
        Me.lblTamanho.Size = New System.Drawing.Size(0, 13)
        Me.lblTamanho.TabIndex = 9
        '
        'lblArquiAcess
        '
        Me.lblArquiAcess.AutoSize = True
        Me.lblArquiAcess.Location = New System.Drawing.Point(7, 172)
        Me.lblArquiAcess.Name = "lblArquiAcess"
        Me.lblArquiAcess.Size = New System.Drawing.Size(74, 13)
        Me.lblArquiAcess.TabIndex = 8
        Me.lblArquiAcess.Text = "Acessado em:"
        '
        'lblArquivoMod
        '
        Me.lblArquivoMod.AutoSize = True
        Me.lblArquivoMod.Location = New System.Drawing.Point(7, 148)
        Me.lblArquivoMod.Name = "lblArquivoMod"
        Me.lblArquivoMod.Size = New System.Drawing.Size(79, 13)
        Me.lblArquivoMod.TabIndex = 7
        Me.lblArquivoMod.Text = "Modificado em:"
        '
        'lblArquivoCriado
        '
        Me.lblArquivoCriado.AutoSize = True
        Me.lblArquivoCriado.Location = New System.Drawing.Point(7, 124)
        Me.lblArquivoCriado.Name = "lblArquivoCriado"
        Me.lblArquivoCriado.Size = New System.Drawing.Size(57, 13)
        Me.lblArquivoCriado.TabIndex = 6
        Me.lblArquivoCriado.Text = "Criado em:"
        '
        'lblTam
        '
        Me.lblTam.AutoSize = True
        Me.lblTam.Location = New System.Drawing.Point(7, 102)
        Me.lblTam.Name = "lblTam"
        Me.lblTam.Size = New System.Drawing.Size(90, 13)
        Me.lblTam.TabIndex = 5
        Me.lblTam.Text = "Tamanho (Bytes):"
        '
        'cmdDownload
        '
        Me.cmdDownload.Location = New System.Drawing.Point(425, 64)
        Me.cmdDownload.Name = "cmdDownload"
        Me.cmdDownload.Size = New System.Drawing.Size(72, 20)
        Me.cmdDownload.TabIndex = 4
        Me.cmdDownload.Text = "Download"
        Me.cmdDownload.UseVisualStyleBackColor = True
        '
        'cmdAbrir
        '
        Me.cmdAbrir.Location = New System.Drawing.Point(425, 34)
        Me.cmdAbrir.Name = "cmdAbrir"
        Me.cmdAbrir.Size = New System.Drawing.Size(72, 20)
        Me.cmdAbrir.TabIndex = 3
        Me.cmdAbrir.Text = "Abrir"
        Me.cmdAbrir.UseVisualStyleBackColor = True
        '
        'gbAcesso
        '
        Me.gbAcesso.Controls.Add(Me.lblnomeCompleto)
        Me.gbAcesso.Controls.Add(Me.Label90)
        Me.gbAcesso.Location = New System.Drawing.Point(9, 3)
        Me.gbAcesso.Name = "gbAcesso"
        Me.gbAcesso.Size = New System.Drawing.Size(424, 55)
        Me.gbAcesso.TabIndex = 25
        Me.gbAcesso.TabStop = False
        Me.gbAcesso.Text = "Logged in"
        Me.gbAcesso.Visible = False
        '
        'lblnomeCompleto
        '
        Me.lblnomeCompleto.AutoSize = True
        Me.lblnomeCompleto.Location = New System.Drawing.Point(45, 25)
        Me.lblnomeCompleto.Name = "lblnomeCompleto"
        Me.lblnomeCompleto.Size = New System.Drawing.Size(0, 13)
        Me.lblnomeCompleto.TabIndex = 8
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(8, 25)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(38, 13)
        Me.Label90.TabIndex = 6
        Me.Label90.Text = "Nome:"
        '
        'gbLogin
        '
        Me.gbLogin.Controls.Add(Me.btnLogin)
        Me.gbLogin.Controls.Add(Me.lblSenha)
        Me.gbLogin.Controls.Add(Me.lblUsuario)
        Me.gbLogin.Controls.Add(Me.txtSenha)
        Me.gbLogin.Controls.Add(Me.txtUsuario)
        Me.gbLogin.Location = New System.Drawing.Point(10, 3)
        Me.gbLogin.Name = "gbLogin"
        Me.gbLogin.Size = New System.Drawing.Size(423, 55)
        Me.gbLogin.TabIndex = 24
        Me.gbLogin.TabStop = False
        Me.gbLogin.Text = "Login"
        '
        'btnLogin
        '
        Me.btnLogin.Location = New System.Drawing.Point(340, 19)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(59, 25)
        Me.btnLogin.TabIndex = 8
        Me.btnLogin.Text = "Confirmar"
        Me.btnLogin.UseVisualStyleBackColor = True
        '
        'lblSenha
        '
        Me.lblSenha.AutoSize = True
        Me.lblSenha.Location = New System.Drawing.Point(172, 25)
        Me.lblSenha.Name = "lblSenha"
        Me.lblSenha.Size = New System.Drawing.Size(41, 13)
        Me.lblSenha.TabIndex = 7
        Me.lblSenha.Text = "Senha:"
        '
        'lblUsuario
        '
        Me.lblUsuario.AutoSize = True
        Me.lblUsuario.Location = New System.Drawing.Point(8, 25)
        Me.lblUsuario.Name = "lblUsuario"
        Me.lblUsuario.Size = New System.Drawing.Size(46, 13)
        Me.lblUsuario.TabIndex = 6
        Me.lblUsuario.Text = "Usuário:"
        '
        'txtSenha
        '
        Me.txtSenha.Location = New System.Drawing.Point(214, 22)
        Me.txtSenha.Name = "txtSenha"
        Me.txtSenha.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSenha.Size = New System.Drawing.Size(96, 20)
        Me.txtSenha.TabIndex = 3
        Me.txtSenha.UseSystemPasswordChar = True
        '
        'txtUsuario
        '
        Me.txtUsuario.Location = New System.Drawing.Point(54, 22)
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.Size = New System.Drawing.Size(96, 20)
        Me.txtUsuario.TabIndex = 1
        '
        'frmWUC711Calibration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(875, 607)
        Me.Controls.Add(Me.gbLogin)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.gbCalibracao)
        Me.Controls.Add(Me.gbAcesso)
        Me.Name = "frmWUC711Calibration"
        Me.Text = "WUC711 Calibration"
        Me.GroupBox1.ResumeLayout(False)
        Me.gbCalibracao.ResumeLayout(False)
        Me.tabCalibracao.ResumeLayout(False)
        Me.TabTrocaSerial.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.gdbSerial.ResumeLayout(False)
        Me.gdbSerial.PerformLayout()
        CType(Me.nUDSerial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabGeral.ResumeLayout(False)
        Me.gbTemp.ResumeLayout(False)
        Me.gbTemp.PerformLayout()
        Me.gbEscala.ResumeLayout(False)
        Me.gbEscala.PerformLayout()
        Me.gbEscala44mV.ResumeLayout(False)
        Me.gbEscala44mV.PerformLayout()
        Me.gbEscala10V.ResumeLayout(False)
        Me.gbEscala10V.PerformLayout()
        Me.gbEscala88mV.ResumeLayout(False)
        Me.gbEscala88mV.PerformLayout()
        Me.gbSaidaAnalogica.ResumeLayout(False)
        Me.gbSaidaAnalogica.PerformLayout()
        Me.gbEscala5V.ResumeLayout(False)
        Me.gbEscala5V.PerformLayout()
        Me.gbEscalaCorrente20mV.ResumeLayout(False)
        Me.gbEscalaCorrente20mV.PerformLayout()
        Me.gbTRefAD.ResumeLayout(False)
        Me.gbTRefAD.PerformLayout()
        Me.tabCorrente.ResumeLayout(False)
        Me.tabCorrente20mA.ResumeLayout(False)
        Me.tabSpan20mA.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C1.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C1.PerformLayout()
        Me.gbEscalaCorrente20mV_C16.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C16.PerformLayout()
        Me.gbEscalaCorrente20mV_C2.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C2.PerformLayout()
        Me.gbEscalaCorrente20mV_C15.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C15.PerformLayout()
        Me.gbEscalaCorrente20mV_C3.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C3.PerformLayout()
        Me.gbEscalaCorrente20mV_C14.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C14.PerformLayout()
        Me.gbEscalaCorrente20mV_C4.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C4.PerformLayout()
        Me.gbEscalaCorrente20mV_C13.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C13.PerformLayout()
        Me.gbEscalaCorrente20mV_C5.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C5.PerformLayout()
        Me.gbEscalaCorrente20mV_C12.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C12.PerformLayout()
        Me.gbEscalaCorrente20mV_C6.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C6.PerformLayout()
        Me.gbEscalaCorrente20mV_C11.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C11.PerformLayout()
        Me.gbEscalaCorrente20mV_C7.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C7.PerformLayout()
        Me.gbEscalaCorrente20mV_C10.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C10.PerformLayout()
        Me.gbEscalaCorrente20mV_C8.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C8.PerformLayout()
        Me.gbEscalaCorrente20mV_C9.ResumeLayout(False)
        Me.gbEscalaCorrente20mV_C9.PerformLayout()
        Me.tabZero20mA.ResumeLayout(False)
        Me.gbZeroCorrente20mV_C1.ResumeLayout(False)
        Me.gbZeroCorrente20mV_C1.PerformLayout()
        Me.gbZeroCorrente20mV_C16.ResumeLayout(False)
        Me.gbZeroCorrente20mV_C16.PerformLayout()
        Me.gbZeroCorrente20mV_C2.ResumeLayout(False)
        Me.gbZeroCorrente20mV_C2.PerformLayout()
        Me.gbZeroCorrente20mV_C15.ResumeLayout(False)
        Me.gbZeroCorrente20mV_C15.PerformLayout()
        Me.gbZeroCorrente20mV_C3.ResumeLayout(False)
        Me.gbZeroCorrente20mV_C3.PerformLayout()
        Me.gbZeroCorrente20mV_C14.ResumeLayout(False)
        Me.gbZeroCorrente20mV_C14.PerformLayout()
        Me.gbZeroCorrente20mV_C4.ResumeLayout(False)
        Me.gbZeroCorrente20mV_C4.PerformLayout()
        Me.gbZeroCorrente20mV_C13.ResumeLayout(False)
        Me.gbZeroCorrente20mV_C13.PerformLayout()
        Me.gbZeroCorrente20mV_C5.ResumeLayout(False)
        Me.gbZeroCorrente20mV_C5.PerformLayout()
        Me.gbZeroCorrente20mV_C12.ResumeLayout(False)
        Me.gbZeroCorrente20mV_C12.PerformLayout()
        Me.gbZeroCorrente20mV_C6.ResumeLayout(False)
        Me.gbZeroCorrente20mV_C6.PerformLayout()
        Me.gbZeroCorrente20mV_C11.ResumeLayout(False)
        Me.gbZeroCorrente20mV_C11.PerformLayout()
        Me.gbZeroCorrente20mV_C7.ResumeLayout(False)
        Me.gbZeroCorrente20mV_C7.PerformLayout()
        Me.gbZeroCorrente20mV_C10.ResumeLayout(False)
        Me.gbZeroCorrente20mV_C10.PerformLayout()
        Me.gbZeroCorrente20mV_C8.ResumeLayout(False)
        Me.gbZeroCorrente20mV_C8.PerformLayout()
        Me.gbZeroCorrente20mV_C9.ResumeLayout(False)
        Me.gbZeroCorrente20mV_C9.PerformLayout()
        Me.tabPT100_1.ResumeLayout(False)
        Me.tabPT100.ResumeLayout(False)
        Me.tabPT100Zero.ResumeLayout(False)
        Me.gbZeroPT100_C16.ResumeLayout(False)
        Me.gbZeroPT100_C16.PerformLayout()
        Me.gbZeroPT100_C15.ResumeLayout(False)
        Me.gbZeroPT100_C15.PerformLayout()
        Me.gbZeroPT100_C1.ResumeLayout(False)
        Me.gbZeroPT100_C1.PerformLayout()
        Me.gbZeroPT100_C14.ResumeLayout(False)
        Me.gbZeroPT100_C14.PerformLayout()
        Me.gbZeroPT100_C13.ResumeLayout(False)
        Me.gbZeroPT100_C13.PerformLayout()
        Me.gbZeroPT100_C12.ResumeLayout(False)
        Me.gbZeroPT100_C12.PerformLayout()
        Me.gbZeroPT100_C11.ResumeLayout(False)
        Me.gbZeroPT100_C11.PerformLayout()
        Me.gbZeroPT100_C10.ResumeLayout(False)
        Me.gbZeroPT100_C10.PerformLayout()
        Me.gbZeroPT100_C5.ResumeLayout(False)
        Me.gbZeroPT100_C5.PerformLayout()
        Me.gbZeroPT100_C9.ResumeLayout(False)
        Me.gbZeroPT100_C9.PerformLayout()
        Me.gbZeroPT100_C4.ResumeLayout(False)
        Me.gbZeroPT100_C4.PerformLayout()
        Me.gbZeroPT100_C8.ResumeLayout(False)
        Me.gbZeroPT100_C8.PerformLayout()
        Me.gbZeroPT100_C3.ResumeLayout(False)
        Me.gbZeroPT100_C3.PerformLayout()
        Me.gbZeroPT100_C7.ResumeLayout(False)
        Me.gbZeroPT100_C7.PerformLayout()
        Me.gbZeroPT100_C2.ResumeLayout(False)
        Me.gbZeroPT100_C2.PerformLayout()
        Me.gbZeroPT100_C6.ResumeLayout(False)
        Me.gbZeroPT100_C6.PerformLayout()
        Me.tabCorrentePT100.ResumeLayout(False)
        Me.gbCurrPT100_C16.ResumeLayout(False)
        Me.gbCurrPT100_C16.PerformLayout()
        Me.gbCurrPT100_C15.ResumeLayout(False)
        Me.gbCurrPT100_C15.PerformLayout()
        Me.gbCurrPT100_C14.ResumeLayout(False)
        Me.gbCurrPT100_C14.PerformLayout()
        Me.gbCurrPT100_C13.ResumeLayout(False)
        Me.gbCurrPT100_C13.PerformLayout()
        Me.gbCurrPT100_C12.ResumeLayout(False)
        Me.gbCurrPT100_C12.PerformLayout()
        Me.gbCurrPT100_C11.ResumeLayout(False)
        Me.gbCurrPT100_C11.PerformLayout()
        Me.gbCurrPT100_C10.ResumeLayout(False)
        Me.gbCurrPT100_C10.PerformLayout()
        Me.gbCurrPT100_C9.ResumeLayout(False)
        Me.gbCurrPT100_C9.PerformLayout()
        Me.gbCurrPT100_C8.ResumeLayout(False)
        Me.gbCurrPT100_C8.PerformLayout()
        Me.gbCurrPT100_C7.ResumeLayout(False)
        Me.gbCurrPT100_C7.PerformLayout()
        Me.gbCurrPT100_C6.ResumeLayout(False)
        Me.gbCurrPT100_C6.PerformLayout()
        Me.gbCurrPT100_C5.ResumeLayout(False)
        Me.gbCurrPT100_C5.PerformLayout()
        Me.gbCurrPT100_C4.ResumeLayout(False)
        Me.gbCurrPT100_C4.PerformLayout()
        Me.gbCurrPT100_C3.ResumeLayout(False)
        Me.gbCurrPT100_C3.PerformLayout()
        Me.gbCurrPT100_C2.ResumeLayout(False)
        Me.gbCurrPT100_C2.PerformLayout()
        Me.gbCurrPT100_C1.ResumeLayout(False)
        Me.gbCurrPT100_C1.PerformLayout()
        Me.tabReadCanais.ResumeLayout(False)
        Me.gbPT100_1Canais.ResumeLayout(False)
        CType(Me.dgPT100_Canais, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabOutrasEscalas.ResumeLayout(False)
        Me.gbEscalaPT620mV.ResumeLayout(False)
        Me.gbEscalaPT620mV.PerformLayout()
        Me.gbSpanPT100Linha.ResumeLayout(False)
        Me.gbSpanPT100Linha.PerformLayout()
        Me.tabArquivo.ResumeLayout(False)
        Me.gbArquivo.ResumeLayout(False)
        Me.gbArquivo.PerformLayout()
        Me.gbAcesso.ResumeLayout(False)
        Me.gbAcesso.PerformLayout()
        Me.gbLogin.ResumeLayout(False)
        Me.gbLogin.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
