<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWMT305_Dwl_Up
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWMT305_Dwl_Up))
        Me.cmdDownload = New System.Windows.Forms.Button
        Me.cmdUpload = New System.Windows.Forms.Button
        Me.picDwl = New System.Windows.Forms.PictureBox
        Me.picUpload = New System.Windows.Forms.PictureBox
        Me.gbPrmAtuaisP1 = New System.Windows.Forms.GroupBox
        Me.txtAtualParidadeP1 = New System.Windows.Forms.TextBox
        Me.txtAtualBaudRateP1 = New System.Windows.Forms.TextBox
        Me.txtAtualIDP1 = New System.Windows.Forms.TextBox
        Me.lblParP1 = New System.Windows.Forms.Label
        Me.lblBaudRateP1 = New System.Windows.Forms.Label
        Me.lblIDP1 = New System.Windows.Forms.Label
        Me.txtFirmwareVersion = New System.Windows.Forms.TextBox
        Me.lblFirmwareVersion = New System.Windows.Forms.Label
        CType(Me.picDwl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUpload, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'gbPrmAtuaisP1
        '
        Me.gbPrmAtuaisP1.Controls.Add(Me.txtFirmwareVersion)
        Me.gbPrmAtuaisP1.Controls.Add(Me.lblFirmwareVersion)
        Me.gbPrmAtuaisP1.Controls.Add(Me.txtAtualParidadeP1)
        Me.gbPrmAtuaisP1.Controls.Add(Me.txtAtualBaudRateP1)
        Me.gbPrmAtuaisP1.Controls.Add(Me.txtAtualIDP1)
        Me.gbPrmAtuaisP1.Controls.Add(Me.lblParP1)
        Me.gbPrmAtuaisP1.Controls.Add(Me.lblBaudRateP1)
        Me.gbPrmAtuaisP1.Controls.Add(Me.lblIDP1)
        Me.gbPrmAtuaisP1.Location = New System.Drawing.Point(12, 141)
        Me.gbPrmAtuaisP1.Name = "gbPrmAtuaisP1"
        Me.gbPrmAtuaisP1.Size = New System.Drawing.Size(204, 162)
        Me.gbPrmAtuaisP1.TabIndex = 14
        Me.gbPrmAtuaisP1.TabStop = False
        Me.gbPrmAtuaisP1.Text = "Parâmetros Atuais Porta 1"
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
        Me.lblParP1.Location = New System.Drawing.Point(7, 94)
        Me.lblParP1.Name = "lblParP1"
        Me.lblParP1.Size = New System.Drawing.Size(52, 13)
        Me.lblParP1.TabIndex = 2
        Me.lblParP1.Text = "Paridade:"
        '
        'lblBaudRateP1
        '
        Me.lblBaudRateP1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBaudRateP1.AutoSize = True
        Me.lblBaudRateP1.Location = New System.Drawing.Point(7, 58)
        Me.lblBaudRateP1.Name = "lblBaudRateP1"
        Me.lblBaudRateP1.Size = New System.Drawing.Size(61, 13)
        Me.lblBaudRateP1.TabIndex = 1
        Me.lblBaudRateP1.Text = "Baud Rate:"
        '
        'lblIDP1
        '
        Me.lblIDP1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblIDP1.AutoSize = True
        Me.lblIDP1.Location = New System.Drawing.Point(7, 24)
        Me.lblIDP1.Name = "lblIDP1"
        Me.lblIDP1.Size = New System.Drawing.Size(21, 13)
        Me.lblIDP1.TabIndex = 0
        Me.lblIDP1.Text = "ID:"
        '
        'txtFirmwareVersion
        '
        Me.txtFirmwareVersion.AcceptsReturn = True
        Me.txtFirmwareVersion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFirmwareVersion.BackColor = System.Drawing.SystemColors.Control
        Me.txtFirmwareVersion.Location = New System.Drawing.Point(93, 125)
        Me.txtFirmwareVersion.Name = "txtFirmwareVersion"
        Me.txtFirmwareVersion.ReadOnly = True
        Me.txtFirmwareVersion.Size = New System.Drawing.Size(93, 20)
        Me.txtFirmwareVersion.TabIndex = 19
        '
        'lblFirmwareVersion
        '
        Me.lblFirmwareVersion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFirmwareVersion.AutoSize = True
        Me.lblFirmwareVersion.Location = New System.Drawing.Point(7, 128)
        Me.lblFirmwareVersion.Name = "lblFirmwareVersion"
        Me.lblFirmwareVersion.Size = New System.Drawing.Size(85, 13)
        Me.lblFirmwareVersion.TabIndex = 18
        Me.lblFirmwareVersion.Text = "Versão firmware:"
        '
        'frmWMT305_Dwl_Up
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(229, 316)
        Me.Controls.Add(Me.gbPrmAtuaisP1)
        Me.Controls.Add(Me.picUpload)
        Me.Controls.Add(Me.picDwl)
        Me.Controls.Add(Me.cmdUpload)
        Me.Controls.Add(Me.cmdDownload)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWMT305_Dwl_Up"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Comunicação"
        CType(Me.picDwl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUpload, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPrmAtuaisP1.ResumeLayout(False)
        Me.gbPrmAtuaisP1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdDownload As System.Windows.Forms.Button
    Friend WithEvents cmdUpload As System.Windows.Forms.Button
    Friend WithEvents picDwl As System.Windows.Forms.PictureBox
    Friend WithEvents picUpload As System.Windows.Forms.PictureBox
    Friend WithEvents gbPrmAtuaisP1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtAtualParidadeP1 As System.Windows.Forms.TextBox
    Friend WithEvents txtAtualBaudRateP1 As System.Windows.Forms.TextBox
    Friend WithEvents txtAtualIDP1 As System.Windows.Forms.TextBox
    Friend WithEvents lblParP1 As System.Windows.Forms.Label
    Friend WithEvents lblBaudRateP1 As System.Windows.Forms.Label
    Friend WithEvents lblIDP1 As System.Windows.Forms.Label
    Friend WithEvents txtFirmwareVersion As System.Windows.Forms.TextBox
    Friend WithEvents lblFirmwareVersion As System.Windows.Forms.Label
End Class
