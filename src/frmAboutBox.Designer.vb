<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAboutBox
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAboutBox))
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblBuild = New System.Windows.Forms.Label
        Me.lblBETA = New System.Windows.Forms.Label
        Me.lblCopyrights = New System.Windows.Forms.Label
        Me.lblDescricao = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("BankGothic Lt BT", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(345, 117)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(134, 21)
        Me.Label1.TabIndex = 22
        Me.Label1.Tag = "Version"
        Me.Label1.Text = "Windows 10"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblBuild
        '
        Me.lblBuild.AutoSize = True
        Me.lblBuild.BackColor = System.Drawing.Color.Transparent
        Me.lblBuild.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBuild.Font = New System.Drawing.Font("BankGothic Lt BT", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblBuild.ForeColor = System.Drawing.Color.Red
        Me.lblBuild.Location = New System.Drawing.Point(232, 212)
        Me.lblBuild.Name = "lblBuild"
        Me.lblBuild.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBuild.Size = New System.Drawing.Size(61, 17)
        Me.lblBuild.TabIndex = 21
        Me.lblBuild.Tag = "Platform"
        Me.lblBuild.Text = "Build"
        Me.lblBuild.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblBETA
        '
        Me.lblBETA.BackColor = System.Drawing.Color.Transparent
        Me.lblBETA.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblBETA.Font = New System.Drawing.Font("BankGothic Lt BT", 24.0!, System.Drawing.FontStyle.Bold)
        Me.lblBETA.ForeColor = System.Drawing.Color.Red
        Me.lblBETA.Location = New System.Drawing.Point(229, 104)
        Me.lblBETA.Name = "lblBETA"
        Me.lblBETA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblBETA.Size = New System.Drawing.Size(110, 34)
        Me.lblBETA.TabIndex = 20
        Me.lblBETA.Tag = "Product"
        Me.lblBETA.Text = "BETA"
        Me.lblBETA.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCopyrights
        '
        Me.lblCopyrights.BackColor = System.Drawing.Color.Transparent
        Me.lblCopyrights.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCopyrights.ForeColor = System.Drawing.Color.Navy
        Me.lblCopyrights.Location = New System.Drawing.Point(96, 276)
        Me.lblCopyrights.Name = "lblCopyrights"
        Me.lblCopyrights.Size = New System.Drawing.Size(385, 21)
        Me.lblCopyrights.TabIndex = 19
        Me.lblCopyrights.Text = "Copyright © 2023 - Fenbenix Technology and Innovation"
        Me.lblCopyrights.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDescricao
        '
        Me.lblDescricao.BackColor = System.Drawing.Color.Transparent
        Me.lblDescricao.Font = New System.Drawing.Font("BankGothic Lt BT", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblDescricao.ForeColor = System.Drawing.Color.Navy
        Me.lblDescricao.Location = New System.Drawing.Point(232, 18)
        Me.lblDescricao.Name = "lblDescricao"
        Me.lblDescricao.Size = New System.Drawing.Size(243, 58)
        Me.lblDescricao.TabIndex = 18
        Me.lblDescricao.Text = "Software configurador para equipamentos Fenbenix"
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVersion.Font = New System.Drawing.Font("BankGothic Lt BT", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblVersion.ForeColor = System.Drawing.Color.Navy
        Me.lblVersion.Location = New System.Drawing.Point(286, 175)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVersion.Size = New System.Drawing.Size(189, 21)
        Me.lblVersion.TabIndex = 17
        Me.lblVersion.Tag = "Version"
        Me.lblVersion.Text = "Versão"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmAboutBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(487, 303)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblBuild)
        Me.Controls.Add(Me.lblBETA)
        Me.Controls.Add(Me.lblCopyrights)
        Me.Controls.Add(Me.lblDescricao)
        Me.Controls.Add(Me.lblVersion)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAboutBox"
        Me.Padding = New System.Windows.Forms.Padding(9, 9, 9, 9)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Garravel"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lblBuild As System.Windows.Forms.Label
    Public WithEvents lblBETA As System.Windows.Forms.Label
    Friend WithEvents lblCopyrights As System.Windows.Forms.Label
    Friend WithEvents lblDescricao As System.Windows.Forms.Label
    Public WithEvents lblVersion As System.Windows.Forms.Label

End Class
