<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWUC712_Dwl_Up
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWUC712_Dwl_Up))
        Me.cmdDownload = New System.Windows.Forms.Button
        Me.cmdUpload = New System.Windows.Forms.Button
        Me.picDwl = New System.Windows.Forms.PictureBox
        Me.picUpload = New System.Windows.Forms.PictureBox
        Me.gbPrmAtuaisP2 = New System.Windows.Forms.GroupBox
        Me.txtDR2Atual = New System.Windows.Forms.TextBox
        Me.txtAtualParidadeP2 = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.txtAtualBaudRateP2 = New System.Windows.Forms.TextBox
        Me.lblDR2 = New System.Windows.Forms.Label
        Me.txtAtualIDP2 = New System.Windows.Forms.TextBox
        Me.lblParP2 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblMacAddress = New System.Windows.Forms.Label
        Me.txtMacAddress = New System.Windows.Forms.TextBox
        Me.txtMask = New System.Windows.Forms.TextBox
        Me.txtIPAddress = New System.Windows.Forms.TextBox
        Me.lblMask = New System.Windows.Forms.Label
        Me.lblIP = New System.Windows.Forms.Label
        Me.txtGateway = New System.Windows.Forms.TextBox
        Me.lblGateway = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lblTipoComm = New System.Windows.Forms.Label
        CType(Me.picDwl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUpload, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPrmAtuaisP2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdDownload
        '
        Me.cmdDownload.Location = New System.Drawing.Point(70, 28)
        Me.cmdDownload.Name = "cmdDownload"
        Me.cmdDownload.Size = New System.Drawing.Size(134, 26)
        Me.cmdDownload.TabIndex = 0
        Me.cmdDownload.Text = "Download"
        Me.cmdDownload.UseVisualStyleBackColor = True
        '
        'cmdUpload
        '
        Me.cmdUpload.Location = New System.Drawing.Point(298, 28)
        Me.cmdUpload.Name = "cmdUpload"
        Me.cmdUpload.Size = New System.Drawing.Size(134, 26)
        Me.cmdUpload.TabIndex = 1
        Me.cmdUpload.Text = "Upload"
        Me.cmdUpload.UseVisualStyleBackColor = True
        '
        'picDwl
        '
        Me.picDwl.Image = CType(resources.GetObject("picDwl.Image"), System.Drawing.Image)
        Me.picDwl.Location = New System.Drawing.Point(12, 23)
        Me.picDwl.Name = "picDwl"
        Me.picDwl.Size = New System.Drawing.Size(41, 41)
        Me.picDwl.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picDwl.TabIndex = 2
        Me.picDwl.TabStop = False
        '
        'picUpload
        '
        Me.picUpload.Image = CType(resources.GetObject("picUpload.Image"), System.Drawing.Image)
        Me.picUpload.Location = New System.Drawing.Point(240, 24)
        Me.picUpload.Name = "picUpload"
        Me.picUpload.Size = New System.Drawing.Size(41, 41)
        Me.picUpload.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picUpload.TabIndex = 3
        Me.picUpload.TabStop = False
        '
        'gbPrmAtuaisP2
        '
        Me.gbPrmAtuaisP2.Controls.Add(Me.txtDR2Atual)
        Me.gbPrmAtuaisP2.Controls.Add(Me.txtAtualParidadeP2)
        Me.gbPrmAtuaisP2.Controls.Add(Me.Label24)
        Me.gbPrmAtuaisP2.Controls.Add(Me.txtAtualBaudRateP2)
        Me.gbPrmAtuaisP2.Controls.Add(Me.lblDR2)
        Me.gbPrmAtuaisP2.Controls.Add(Me.txtAtualIDP2)
        Me.gbPrmAtuaisP2.Controls.Add(Me.lblParP2)
        Me.gbPrmAtuaisP2.Controls.Add(Me.Label19)
        Me.gbPrmAtuaisP2.Controls.Add(Me.Label20)
        Me.gbPrmAtuaisP2.Location = New System.Drawing.Point(252, 101)
        Me.gbPrmAtuaisP2.Name = "gbPrmAtuaisP2"
        Me.gbPrmAtuaisP2.Size = New System.Drawing.Size(204, 141)
        Me.gbPrmAtuaisP2.TabIndex = 15
        Me.gbPrmAtuaisP2.TabStop = False
        Me.gbPrmAtuaisP2.Text = "Parâmetros Porta Serial"
        '
        'txtDR2Atual
        '
        Me.txtDR2Atual.AcceptsReturn = True
        Me.txtDR2Atual.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtDR2Atual.BackColor = System.Drawing.SystemColors.Control
        Me.txtDR2Atual.Location = New System.Drawing.Point(93, 98)
        Me.txtDR2Atual.Name = "txtDR2Atual"
        Me.txtDR2Atual.ReadOnly = True
        Me.txtDR2Atual.Size = New System.Drawing.Size(51, 20)
        Me.txtDR2Atual.TabIndex = 20
        '
        'txtAtualParidadeP2
        '
        Me.txtAtualParidadeP2.AcceptsReturn = True
        Me.txtAtualParidadeP2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtAtualParidadeP2.BackColor = System.Drawing.SystemColors.Control
        Me.txtAtualParidadeP2.Location = New System.Drawing.Point(93, 69)
        Me.txtAtualParidadeP2.Name = "txtAtualParidadeP2"
        Me.txtAtualParidadeP2.ReadOnly = True
        Me.txtAtualParidadeP2.Size = New System.Drawing.Size(93, 20)
        Me.txtAtualParidadeP2.TabIndex = 5
        '
        'Label24
        '
        Me.Label24.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(153, 101)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(20, 13)
        Me.Label24.TabIndex = 19
        Me.Label24.Text = "ms"
        '
        'txtAtualBaudRateP2
        '
        Me.txtAtualBaudRateP2.AcceptsReturn = True
        Me.txtAtualBaudRateP2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtAtualBaudRateP2.BackColor = System.Drawing.SystemColors.Control
        Me.txtAtualBaudRateP2.Location = New System.Drawing.Point(93, 43)
        Me.txtAtualBaudRateP2.Name = "txtAtualBaudRateP2"
        Me.txtAtualBaudRateP2.ReadOnly = True
        Me.txtAtualBaudRateP2.Size = New System.Drawing.Size(93, 20)
        Me.txtAtualBaudRateP2.TabIndex = 4
        '
        'lblDR2
        '
        Me.lblDR2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblDR2.AutoSize = True
        Me.lblDR2.Location = New System.Drawing.Point(12, 101)
        Me.lblDR2.Name = "lblDR2"
        Me.lblDR2.Size = New System.Drawing.Size(83, 13)
        Me.lblDR2.TabIndex = 18
        Me.lblDR2.Text = "Atraso resposta:"
        '
        'txtAtualIDP2
        '
        Me.txtAtualIDP2.AcceptsReturn = True
        Me.txtAtualIDP2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.txtAtualIDP2.BackColor = System.Drawing.SystemColors.Control
        Me.txtAtualIDP2.Location = New System.Drawing.Point(93, 17)
        Me.txtAtualIDP2.Name = "txtAtualIDP2"
        Me.txtAtualIDP2.ReadOnly = True
        Me.txtAtualIDP2.Size = New System.Drawing.Size(93, 20)
        Me.txtAtualIDP2.TabIndex = 3
        '
        'lblParP2
        '
        Me.lblParP2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblParP2.AutoSize = True
        Me.lblParP2.Location = New System.Drawing.Point(12, 76)
        Me.lblParP2.Name = "lblParP2"
        Me.lblParP2.Size = New System.Drawing.Size(52, 13)
        Me.lblParP2.TabIndex = 2
        Me.lblParP2.Text = "Paridade:"
        '
        'Label19
        '
        Me.Label19.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(10, 50)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(61, 13)
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "Baud Rate:"
        '
        'Label20
        '
        Me.Label20.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(10, 24)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(21, 13)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "ID:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtGateway)
        Me.GroupBox1.Controls.Add(Me.lblGateway)
        Me.GroupBox1.Controls.Add(Me.txtMask)
        Me.GroupBox1.Controls.Add(Me.txtIPAddress)
        Me.GroupBox1.Controls.Add(Me.lblMask)
        Me.GroupBox1.Controls.Add(Me.lblIP)
        Me.GroupBox1.Controls.Add(Me.lblMacAddress)
        Me.GroupBox1.Controls.Add(Me.txtMacAddress)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 101)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(233, 141)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Parâmetros comunicação Ethernet"
        '
        'lblMacAddress
        '
        Me.lblMacAddress.BackColor = System.Drawing.SystemColors.Control
        Me.lblMacAddress.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMacAddress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMacAddress.Location = New System.Drawing.Point(6, 24)
        Me.lblMacAddress.Name = "lblMacAddress"
        Me.lblMacAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMacAddress.Size = New System.Drawing.Size(86, 21)
        Me.lblMacAddress.TabIndex = 22
        Me.lblMacAddress.Text = "Mac Address:"
        '
        'txtMacAddress
        '
        Me.txtMacAddress.AcceptsReturn = True
        Me.txtMacAddress.BackColor = System.Drawing.SystemColors.Control
        Me.txtMacAddress.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMacAddress.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMacAddress.Location = New System.Drawing.Point(111, 21)
        Me.txtMacAddress.MaxLength = 0
        Me.txtMacAddress.Name = "txtMacAddress"
        Me.txtMacAddress.ReadOnly = True
        Me.txtMacAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMacAddress.Size = New System.Drawing.Size(106, 20)
        Me.txtMacAddress.TabIndex = 21
        '
        'txtMask
        '
        Me.txtMask.AcceptsReturn = True
        Me.txtMask.BackColor = System.Drawing.SystemColors.Control
        Me.txtMask.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMask.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMask.Location = New System.Drawing.Point(111, 75)
        Me.txtMask.MaxLength = 0
        Me.txtMask.Name = "txtMask"
        Me.txtMask.ReadOnly = True
        Me.txtMask.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMask.Size = New System.Drawing.Size(106, 20)
        Me.txtMask.TabIndex = 26
        '
        'txtIPAddress
        '
        Me.txtIPAddress.AcceptsReturn = True
        Me.txtIPAddress.BackColor = System.Drawing.SystemColors.Control
        Me.txtIPAddress.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIPAddress.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIPAddress.Location = New System.Drawing.Point(111, 49)
        Me.txtIPAddress.MaxLength = 0
        Me.txtIPAddress.Name = "txtIPAddress"
        Me.txtIPAddress.ReadOnly = True
        Me.txtIPAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIPAddress.Size = New System.Drawing.Size(106, 20)
        Me.txtIPAddress.TabIndex = 24
        '
        'lblMask
        '
        Me.lblMask.BackColor = System.Drawing.SystemColors.Control
        Me.lblMask.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMask.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMask.Location = New System.Drawing.Point(6, 78)
        Me.lblMask.Name = "lblMask"
        Me.lblMask.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMask.Size = New System.Drawing.Size(81, 21)
        Me.lblMask.TabIndex = 25
        Me.lblMask.Text = "Mask:"
        '
        'lblIP
        '
        Me.lblIP.BackColor = System.Drawing.SystemColors.Control
        Me.lblIP.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIP.Location = New System.Drawing.Point(6, 52)
        Me.lblIP.Name = "lblIP"
        Me.lblIP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIP.Size = New System.Drawing.Size(86, 21)
        Me.lblIP.TabIndex = 23
        Me.lblIP.Text = "IP Address:"
        '
        'txtGateway
        '
        Me.txtGateway.AcceptsReturn = True
        Me.txtGateway.BackColor = System.Drawing.SystemColors.Control
        Me.txtGateway.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtGateway.Enabled = False
        Me.txtGateway.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtGateway.Location = New System.Drawing.Point(111, 101)
        Me.txtGateway.MaxLength = 0
        Me.txtGateway.Name = "txtGateway"
        Me.txtGateway.ReadOnly = True
        Me.txtGateway.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtGateway.Size = New System.Drawing.Size(106, 20)
        Me.txtGateway.TabIndex = 28
        '
        'lblGateway
        '
        Me.lblGateway.BackColor = System.Drawing.SystemColors.Control
        Me.lblGateway.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblGateway.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGateway.Location = New System.Drawing.Point(6, 101)
        Me.lblGateway.Name = "lblGateway"
        Me.lblGateway.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblGateway.Size = New System.Drawing.Size(81, 21)
        Me.lblGateway.TabIndex = 27
        Me.lblGateway.Text = "Gateway:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdDownload)
        Me.GroupBox2.Controls.Add(Me.cmdUpload)
        Me.GroupBox2.Controls.Add(Me.picDwl)
        Me.GroupBox2.Controls.Add(Me.picUpload)
        Me.GroupBox2.Location = New System.Drawing.Point(13, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(442, 83)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblTipoComm)
        Me.GroupBox3.Location = New System.Drawing.Point(13, 248)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(442, 54)
        Me.GroupBox3.TabIndex = 18
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Tipo de comunicação atual"
        '
        'lblTipoComm
        '
        Me.lblTipoComm.BackColor = System.Drawing.SystemColors.Control
        Me.lblTipoComm.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblTipoComm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoComm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTipoComm.Location = New System.Drawing.Point(8, 21)
        Me.lblTipoComm.Name = "lblTipoComm"
        Me.lblTipoComm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblTipoComm.Size = New System.Drawing.Size(86, 21)
        Me.lblTipoComm.TabIndex = 23
        Me.lblTipoComm.Text = "ETHERNET"
        '
        'frmWUC712_Dwl_Up
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(470, 314)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.gbPrmAtuaisP2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWUC712_Dwl_Up"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Comunicação"
        CType(Me.picDwl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUpload, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPrmAtuaisP2.ResumeLayout(False)
        Me.gbPrmAtuaisP2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
