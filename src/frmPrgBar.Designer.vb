<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmPrgBar
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents imgRXOff As System.Windows.Forms.PictureBox
	Public WithEvents imgRXOn As System.Windows.Forms.PictureBox
	Public WithEvents picRXLight As System.Windows.Forms.Panel
	Public WithEvents lblRX As System.Windows.Forms.Label
	Public WithEvents picGL As System.Windows.Forms.Panel
	Public WithEvents prgDwlUpBar As System.Windows.Forms.ProgressBar
	Public WithEvents lblOnLine As System.Windows.Forms.Label
	Public WithEvents lblStatus As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrgBar))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.picGL = New System.Windows.Forms.Panel()
        Me.picRXLight = New System.Windows.Forms.Panel()
        Me.imgRXOff = New System.Windows.Forms.PictureBox()
        Me.imgRXOn = New System.Windows.Forms.PictureBox()
        Me.lblRX = New System.Windows.Forms.Label()
        Me.prgDwlUpBar = New System.Windows.Forms.ProgressBar()
        Me.lblOnLine = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.lblTimer = New System.Windows.Forms.Label()
        Me.picGL.SuspendLayout()
        Me.picRXLight.SuspendLayout()
        CType(Me.imgRXOff, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgRXOn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picGL
        '
        Me.picGL.BackColor = System.Drawing.SystemColors.Control
        Me.picGL.Controls.Add(Me.picRXLight)
        Me.picGL.Controls.Add(Me.lblRX)
        Me.picGL.Cursor = System.Windows.Forms.Cursors.Default
        Me.picGL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picGL.Location = New System.Drawing.Point(202, 114)
        Me.picGL.Name = "picGL"
        Me.picGL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picGL.Size = New System.Drawing.Size(108, 34)
        Me.picGL.TabIndex = 1
        Me.picGL.TabStop = True
        '
        'picRXLight
        '
        Me.picRXLight.BackColor = System.Drawing.SystemColors.Control
        Me.picRXLight.Controls.Add(Me.imgRXOff)
        Me.picRXLight.Controls.Add(Me.imgRXOn)
        Me.picRXLight.Cursor = System.Windows.Forms.Cursors.Default
        Me.picRXLight.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picRXLight.Location = New System.Drawing.Point(91, 7)
        Me.picRXLight.Name = "picRXLight"
        Me.picRXLight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picRXLight.Size = New System.Drawing.Size(14, 17)
        Me.picRXLight.TabIndex = 2
        Me.picRXLight.TabStop = True
        '
        'imgRXOff
        '
        Me.imgRXOff.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgRXOff.Image = CType(resources.GetObject("imgRXOff.Image"), System.Drawing.Image)
        Me.imgRXOff.Location = New System.Drawing.Point(-8, -8)
        Me.imgRXOff.Name = "imgRXOff"
        Me.imgRXOff.Size = New System.Drawing.Size(32, 32)
        Me.imgRXOff.TabIndex = 0
        Me.imgRXOff.TabStop = False
        '
        'imgRXOn
        '
        Me.imgRXOn.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgRXOn.Image = CType(resources.GetObject("imgRXOn.Image"), System.Drawing.Image)
        Me.imgRXOn.Location = New System.Drawing.Point(-8, -8)
        Me.imgRXOn.Name = "imgRXOn"
        Me.imgRXOn.Size = New System.Drawing.Size(32, 32)
        Me.imgRXOn.TabIndex = 1
        Me.imgRXOn.TabStop = False
        '
        'lblRX
        '
        Me.lblRX.BackColor = System.Drawing.SystemColors.Control
        Me.lblRX.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblRX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRX.Location = New System.Drawing.Point(14, 8)
        Me.lblRX.Name = "lblRX"
        Me.lblRX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblRX.Size = New System.Drawing.Size(48, 13)
        Me.lblRX.TabIndex = 3
        Me.lblRX.Text = "Online"
        '
        'prgDwlUpBar
        '
        Me.prgDwlUpBar.Location = New System.Drawing.Point(29, 75)
        Me.prgDwlUpBar.Name = "prgDwlUpBar"
        Me.prgDwlUpBar.Size = New System.Drawing.Size(281, 19)
        Me.prgDwlUpBar.TabIndex = 0
        '
        'lblOnLine
        '
        Me.lblOnLine.BackColor = System.Drawing.SystemColors.Control
        Me.lblOnLine.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblOnLine.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOnLine.Location = New System.Drawing.Point(29, 101)
        Me.lblOnLine.Name = "lblOnLine"
        Me.lblOnLine.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblOnLine.Size = New System.Drawing.Size(148, 13)
        Me.lblOnLine.TabIndex = 5
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.SystemColors.Control
        Me.lblStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStatus.Location = New System.Drawing.Point(21, 9)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblStatus.Size = New System.Drawing.Size(277, 63)
        Me.lblStatus.TabIndex = 4
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(121, 121)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancelar.TabIndex = 6
        Me.cmdCancelar.Text = "Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        Me.cmdCancelar.Visible = False
        '
        'lblTimer
        '
        Me.lblTimer.AutoSize = True
        Me.lblTimer.Location = New System.Drawing.Point(14, 95)
        Me.lblTimer.Name = "lblTimer"
        Me.lblTimer.Size = New System.Drawing.Size(0, 13)
        Me.lblTimer.TabIndex = 7
        '
        'frmPrgBar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(322, 160)
        Me.Controls.Add(Me.lblTimer)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.picGL)
        Me.Controls.Add(Me.prgDwlUpBar)
        Me.Controls.Add(Me.lblOnLine)
        Me.Controls.Add(Me.lblStatus)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrgBar"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Download"
        Me.picGL.ResumeLayout(False)
        Me.picRXLight.ResumeLayout(False)
        CType(Me.imgRXOff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgRXOn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents lblTimer As System.Windows.Forms.Label
#End Region 
End Class
