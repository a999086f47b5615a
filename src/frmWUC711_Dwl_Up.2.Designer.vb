<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWUC711_Dwl_Up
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWUC711_Dwl_Up))
        Me.cmdDownload = New System.Windows.Forms.Button()
        Me.cmdUpload = New System.Windows.Forms.Button()
        Me.picDwl = New System.Windows.Forms.PictureBox()
        Me.picUpload = New System.Windows.Forms.PictureBox()
        Me.gbComm = New System.Windows.Forms.GroupBox()
        Me.lblPortaUltEscrita = New System.Windows.Forms.Label()
        Me.txtUltimaEscrita = New System.Windows.Forms.TextBox()
        Me.lblStatusPorta = New System.Windows.Forms.Label()
        Me.txtStatusPorta = New System.Windows.Forms.TextBox()
        Me.lblPortaConec = New System.Windows.Forms.Label()
        Me.txtPortaConec = New System.Windows.Forms.TextBox()
        Me.gbPrmAtuaisP2 = New System.Windows.Forms.GroupBox()
        Me.txtDR2Atual = New System.Windows.Forms.TextBox()
        Me.txtAtualParidadeP2 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtAtualBaudRateP2 = New System.Windows.Forms.TextBox()
        Me.lblDR2 = New System.Windows.Forms.Label()
        Me.txtAtualIDP2 = New System.Windows.Forms.TextBox()
        Me.lblParP2 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.gbPrmAtuaisP1 = New System.Windows.Forms.GroupBox()
        Me.txtDR1Atual = New System.Windows.Forms.TextBox()
        Me.lblDR1Un = New System.Windows.Forms.Label()
        Me.lblDR1 = New System.Windows.Forms.Label()
        Me.txtAtualParidadeP1 = New System.Windows.Forms.TextBox()
        Me.txtAtualBaudRateP1 = New System.Windows.Forms.TextBox()
        Me.txtAtualIDP1 = New System.Windows.Forms.TextBox()
        Me.lblParP1 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        CType(Me.picDwl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUpload, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbComm.SuspendLayout()
        Me.gbPrmAtuaisP2.SuspendLayout()
        Me.gbPrmAtuaisP1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdDownload
        '
        Me.cmdDownload.Location = New System.Drawing.Point(70, 12)
        Me.cmdDownload.Name = "cmdDownload"
        Me.cmdDownload.Size = New System.Drawing.Size(134, 26)
        Me.cmdDownload.TabIndex = 0
        Me.cmdDownload.Text = "Download"
        Me.cmdDownload.UseVisualStyleBackColor = True
        '
        'cmdUpload
        '
        Me.cmdUpload.Location = New System.Drawing.Point(70, 92)
        Me.cmdUpload.Name = "cmdUpload"
        Me.cmdUpload.Size = New System.Drawing.Size(134, 26)
        Me.cmdUpload.TabIndex = 1
        Me.cmdUpload.Text = "Upload"
        Me.cmdUpload.UseVisualStyleBackColor = True
        '
        'picDwl
        '
        Me.picDwl.Image = CType(resources.GetObject("picDwl.Image"), System.Drawing.Image)
        Me.picDwl.Location = New System.Drawing.Point(12, 7)
        Me.picDwl.Name = "picDwl"
        Me.picDwl.Size = New System.Drawing.Size(41, 41)
        Me.picDwl.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picDwl.TabIndex = 2
        Me.picDwl.TabStop = False
        '
        'picUpload
        '
        Me.picUpload.Image = CType(resources.GetObject("picUpload.Image"), System.Drawing.Image)
        Me.picUpload.Location = New System.Drawing.Point(12, 81)
        Me.picUpload.Name = "picUpload"
        Me.picUpload.Size = New System.Drawing.Size(41, 41)
        Me.picUpload.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picUpload.TabIndex = 3
        Me.picUpload.TabStop = False
        '
        'gbComm
        '
        Me.gbComm.Controls.Add(Me.lblPortaUltEscrita)
        Me.gbComm.Controls.Add(Me.txtUltimaEscrita)
        Me.gbComm.Controls.Add(Me.lblStatusPorta)
        Me.gbComm.Controls.Add(Me.txtStatusPorta)
        Me.gbComm.Controls.Add(Me.lblPortaConec)
        Me.gbComm.Controls.Add(Me.txtPortaConec)
        Me.gbComm.Location = New System.Drawing.Point(222, 12)
        Me.gbComm.Name = "gbComm"
        Me.gbComm.Size = New System.Drawing.Size(210, 106)
        Me.gbComm.TabIndex = 13
        Me.gbComm.TabStop = False
        Me.gbComm.Text = "Status Comunicação"
        '
        'lblPortaUltEscrita
        '
        Me.lblPortaUltEscrita.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblPortaUltEscrita.AutoSize = True
        Me.lblPortaUltEscrita.Location = New System.Drawing.Point(10, 78)
        Me.lblPortaUltEscrita.Name = "lblPortaUltEscrita"
        Me.lblPortaUltEscrita.Size = New System.Drawing.Size(99, 13)
        Me.lblPortaUltEscrita.TabIndex = 11
        Me.lblPortaUltEscrita.Text = "Porta última escrita:"
        '
        'txtUltimaEscrita
        '
        Me.txtUltimaEscrita.AcceptsReturn = True
        Me.txtUltimaEscrita.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtUltimaEscrita.BackColor = System.Drawing.SystemColors.Control
        Me.txtUltimaEscrita.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUltimaEscrita.Location = New System.Drawing.Point(115, 77)
        Me.txtUltimaEscrita.Name = "txtUltimaEscrita"
        Me.txtUltimaEscrita.ReadOnly = True
        Me.txtUltimaEscrita.Size = New System.Drawing.Size(81, 20)
        Me.txtUltimaEscrita.TabIndex = 10
        '
        'lblStatusPorta
        '
        Me.lblStatusPorta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblStatusPorta.AutoSize = True
        Me.lblStatusPorta.Location = New System.Drawing.Point(8, 54)
        Me.lblStatusPorta.Name = "lblStatusPorta"
        Me.lblStatusPorta.Size = New System.Drawing.Size(68, 13)
        Me.lblStatusPorta.TabIndex = 8
        Me.lblStatusPorta.Text = "Status Porta:"
        '
        'txtStatusPorta
        '
        Me.txtStatusPorta.AcceptsReturn = True
        Me.txtStatusPorta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtStatusPorta.BackColor = System.Drawing.SystemColors.Control
        Me.txtStatusPorta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStatusPorta.Location = New System.Drawing.Point(115, 53)
        Me.txtStatusPorta.Name = "txtStatusPorta"
        Me.txtStatusPorta.ReadOnly = True
        Me.txtStatusPorta.Size = New System.Drawing.Size(81, 20)
        Me.txtStatusPorta.TabIndex = 7
        '
        'lblPortaConec
        '
        Me.lblPortaConec.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblPortaConec.AutoSize = True
        Me.lblPortaConec.Location = New System.Drawing.Point(8, 28)
        Me.lblPortaConec.Name = "lblPortaConec"
        Me.lblPortaConec.Size = New System.Drawing.Size(90, 13)
        Me.lblPortaConec.TabIndex = 6
        Me.lblPortaConec.Text = "Porta Conectada:"
        '
        'txtPortaConec
        '
        Me.txtPortaConec.AcceptsReturn = True
        Me.txtPortaConec.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtPortaConec.BackColor = System.Drawing.SystemColors.Control
        Me.txtPortaConec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPortaConec.Location = New System.Drawing.Point(115, 27)
        Me.txtPortaConec.Name = "txtPortaConec"
        Me.txtPortaConec.ReadOnly = True
        Me.txtPortaConec.Size = New System.Drawing.Size(81, 20)
        Me.txtPortaConec.TabIndex = 6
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
        Me.gbPrmAtuaisP2.Location = New System.Drawing.Point(228, 141)
        Me.gbPrmAtuaisP2.Name = "gbPrmAtuaisP2"
        Me.gbPrmAtuaisP2.Size = New System.Drawing.Size(204, 162)
        Me.gbPrmAtuaisP2.TabIndex = 15
        Me.gbPrmAtuaisP2.TabStop = False
        Me.gbPrmAtuaisP2.Text = "Parâmetros Atuais Porta 2"
        '
        'txtDR2Atual
        '
        Me.txtDR2Atual.AcceptsReturn = True
        Me.txtDR2Atual.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDR2Atual.BackColor = System.Drawing.SystemColors.Control
        Me.txtDR2Atual.Location = New System.Drawing.Point(93, 121)
        Me.txtDR2Atual.Name = "txtDR2Atual"
        Me.txtDR2Atual.ReadOnly = True
        Me.txtDR2Atual.Size = New System.Drawing.Size(51, 20)
        Me.txtDR2Atual.TabIndex = 20
        '
        'txtAtualParidadeP2
        '
        Me.txtAtualParidadeP2.AcceptsReturn = True
        Me.txtAtualParidadeP2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAtualParidadeP2.BackColor = System.Drawing.SystemColors.Control
        Me.txtAtualParidadeP2.Location = New System.Drawing.Point(93, 87)
        Me.txtAtualParidadeP2.Name = "txtAtualParidadeP2"
        Me.txtAtualParidadeP2.ReadOnly = True
        Me.txtAtualParidadeP2.Size = New System.Drawing.Size(93, 20)
        Me.txtAtualParidadeP2.TabIndex = 5
        '
        'Label24
        '
        Me.Label24.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(153, 124)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(20, 13)
        Me.Label24.TabIndex = 19
        Me.Label24.Text = "ms"
        '
        'txtAtualBaudRateP2
        '
        Me.txtAtualBaudRateP2.AcceptsReturn = True
        Me.txtAtualBaudRateP2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAtualBaudRateP2.BackColor = System.Drawing.SystemColors.Control
        Me.txtAtualBaudRateP2.Location = New System.Drawing.Point(93, 51)
        Me.txtAtualBaudRateP2.Name = "txtAtualBaudRateP2"
        Me.txtAtualBaudRateP2.ReadOnly = True
        Me.txtAtualBaudRateP2.Size = New System.Drawing.Size(93, 20)
        Me.txtAtualBaudRateP2.TabIndex = 4
        '
        'lblDR2
        '
        Me.lblDR2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDR2.AutoSize = True
        Me.lblDR2.Location = New System.Drawing.Point(12, 124)
        Me.lblDR2.Name = "lblDR2"
        Me.lblDR2.Size = New System.Drawing.Size(83, 13)
        Me.lblDR2.TabIndex = 18
        Me.lblDR2.Text = "Atraso resposta:"
        '
        'txtAtualIDP2
        '
        Me.txtAtualIDP2.AcceptsReturn = True
        Me.txtAtualIDP2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAtualIDP2.BackColor = System.Drawing.SystemColors.Control
        Me.txtAtualIDP2.Location = New System.Drawing.Point(93, 17)
        Me.txtAtualIDP2.Name = "txtAtualIDP2"
        Me.txtAtualIDP2.ReadOnly = True
        Me.txtAtualIDP2.Size = New System.Drawing.Size(93, 20)
        Me.txtAtualIDP2.TabIndex = 3
        '
        'lblParP2
        '
        Me.lblParP2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblParP2.AutoSize = True
        Me.lblParP2.Location = New System.Drawing.Point(12, 94)
        Me.lblParP2.Name = "lblParP2"
        Me.lblParP2.Size = New System.Drawing.Size(52, 13)
        Me.lblParP2.TabIndex = 2
        Me.lblParP2.Text = "Paridade:"
        '
        'Label19
        '
        Me.Label19.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(10, 58)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(61, 13)
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "Baud Rate:"
        '
        'Label20
        '
        Me.Label20.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(10, 24)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(21, 13)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "ID:"
        '
        'gbPrmAtuaisP1
        '
        Me.gbPrmAtuaisP1.Controls.Add(Me.txtDR1Atual)
        Me.gbPrmAtuaisP1.Controls.Add(Me.lblDR1Un)
        Me.gbPrmAtuaisP1.Controls.Add(Me.lblDR1)
        Me.gbPrmAtuaisP1.Controls.Add(Me.txtAtualParidadeP1)
        Me.gbPrmAtuaisP1.Controls.Add(Me.txtAtualBaudRateP1)
        Me.gbPrmAtuaisP1.Controls.Add(Me.txtAtualIDP1)
        Me.gbPrmAtuaisP1.Controls.Add(Me.lblParP1)
        Me.gbPrmAtuaisP1.Controls.Add(Me.Label13)
        Me.gbPrmAtuaisP1.Controls.Add(Me.Label14)
        Me.gbPrmAtuaisP1.Location = New System.Drawing.Point(12, 141)
        Me.gbPrmAtuaisP1.Name = "gbPrmAtuaisP1"
        Me.gbPrmAtuaisP1.Size = New System.Drawing.Size(204, 162)
        Me.gbPrmAtuaisP1.TabIndex = 14
        Me.gbPrmAtuaisP1.TabStop = False
        Me.gbPrmAtuaisP1.Text = "Parâmetros Atuais Porta 1"
        '
        'txtDR1Atual
        '
        Me.txtDR1Atual.AcceptsReturn = True
        Me.txtDR1Atual.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDR1Atual.BackColor = System.Drawing.SystemColors.Control
        Me.txtDR1Atual.Location = New System.Drawing.Point(93, 121)
        Me.txtDR1Atual.Name = "txtDR1Atual"
        Me.txtDR1Atual.ReadOnly = True
        Me.txtDR1Atual.Size = New System.Drawing.Size(51, 20)
        Me.txtDR1Atual.TabIndex = 17
        '
        'lblDR1Un
        '
        Me.lblDR1Un.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDR1Un.AutoSize = True
        Me.lblDR1Un.Location = New System.Drawing.Point(153, 124)
        Me.lblDR1Un.Name = "lblDR1Un"
        Me.lblDR1Un.Size = New System.Drawing.Size(20, 13)
        Me.lblDR1Un.TabIndex = 16
        Me.lblDR1Un.Text = "ms"
        '
        'lblDR1
        '
        Me.lblDR1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDR1.AutoSize = True
        Me.lblDR1.Location = New System.Drawing.Point(7, 124)
        Me.lblDR1.Name = "lblDR1"
        Me.lblDR1.Size = New System.Drawing.Size(83, 13)
        Me.lblDR1.TabIndex = 15
        Me.lblDR1.Text = "Atraso resposta:"
        '
        'txtAtualParidadeP1
        '
        Me.txtAtualParidadeP1.AcceptsReturn = True
        Me.txtAtualParidadeP1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAtualParidadeP1.BackColor = System.Drawing.SystemColors.Control
        Me.txtAtualParidadeP1.Location = New System.Drawing.Point(93, 87)
        Me.txtAtualParidadeP1.Name = "txtAtualParidadeP1"
        Me.txtAtualParidadeP1.ReadOnly = True
        Me.txtAtualParidadeP1.Size = New System.Drawing.Size(93, 20)
        Me.txtAtualParidadeP1.TabIndex = 5
        '
        'txtAtualBaudRateP1
        '
        Me.txtAtualBaudRateP1.AcceptsReturn = True
        Me.txtAtualBaudRateP1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAtualBaudRateP1.BackColor = System.Drawing.SystemColors.Control
        Me.txtAtualBaudRateP1.Location = New System.Drawing.Point(93, 51)
        Me.txtAtualBaudRateP1.Name = "txtAtualBaudRateP1"
        Me.txtAtualBaudRateP1.ReadOnly = True
        Me.txtAtualBaudRateP1.Size = New System.Drawing.Size(93, 20)
        Me.txtAtualBaudRateP1.TabIndex = 4
        '
        'txtAtualIDP1
        '
        Me.txtAtualIDP1.AcceptsReturn = True
        Me.txtAtualIDP1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAtualIDP1.BackColor = System.Drawing.SystemColors.Control
        Me.txtAtualIDP1.Location = New System.Drawing.Point(93, 17)
        Me.txtAtualIDP1.Name = "txtAtualIDP1"
        Me.txtAtualIDP1.ReadOnly = True
        Me.txtAtualIDP1.Size = New System.Drawing.Size(93, 20)
        Me.txtAtualIDP1.TabIndex = 3
        '
        'lblParP1
        '
        Me.lblParP1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblParP1.AutoSize = True
        Me.lblParP1.Location = New System.Drawing.Point(12, 94)
        Me.lblParP1.Name = "lblParP1"
        Me.lblParP1.Size = New System.Drawing.Size(52, 13)
        Me.lblParP1.TabIndex = 2
        Me.lblParP1.Text = "Paridade:"
        '
        'Label13
        '
        Me.Label13.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 58)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(61, 13)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Baud Rate:"
        '
        'Label14
        '
        Me.Label14.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(10, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(21, 13)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "ID:"
        '
        'frmWUC711_Dwl_Up
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(444, 316)
        Me.Controls.Add(Me.gbPrmAtuaisP2)
        Me.Controls.Add(Me.gbPrmAtuaisP1)
        Me.Controls.Add(Me.gbComm)
        Me.Controls.Add(Me.picUpload)
        Me.Controls.Add(Me.picDwl)
        Me.Controls.Add(Me.cmdUpload)
        Me.Controls.Add(Me.cmdDownload)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWUC711_Dwl_Up"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Comunicação"
        CType(Me.picDwl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUpload, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbComm.ResumeLayout(False)
        Me.gbComm.PerformLayout()
        Me.gbPrmAtuaisP2.ResumeLayout(False)
        Me.gbPrmAtuaisP2.PerformLayout()
        Me.gbPrmAtuaisP1.ResumeLayout(False)
        Me.gbPrmAtuaisP1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
