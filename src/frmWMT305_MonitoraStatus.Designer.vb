<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWMT305_MonitoraStatus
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gbAlarmes = New System.Windows.Forms.GroupBox()
        Me.picAlarme1 = New System.Windows.Forms.PictureBox()
        Me.lblAlarme1 = New System.Windows.Forms.Label()
        Me.picAlarme2 = New System.Windows.Forms.PictureBox()
        Me.lblAlarme2 = New System.Windows.Forms.Label()
        Me.picAutoLimpante = New System.Windows.Forms.PictureBox()
        Me.lblAutoLimpante = New System.Windows.Forms.Label()
        Me.gbDataLogger = New System.Windows.Forms.GroupBox()
        Me.picDataLogger = New System.Windows.Forms.PictureBox()
        Me.lblDataLogger = New System.Windows.Forms.Label()
        Me.picFifo = New System.Windows.Forms.PictureBox()
        Me.lblFifo = New System.Windows.Forms.Label()
        Me.cmdFechar = New System.Windows.Forms.Button()
        Me.gbAlarmes.SuspendLayout()
        Me.gbDataLogger.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbAlarmes
        '
        Me.gbAlarmes.Controls.Add(Me.picAlarme1)
        Me.gbAlarmes.Controls.Add(Me.lblAlarme1)
        Me.gbAlarmes.Controls.Add(Me.picAlarme2)
        Me.gbAlarmes.Controls.Add(Me.lblAlarme2)
        Me.gbAlarmes.Controls.Add(Me.picAutoLimpante)
        Me.gbAlarmes.Controls.Add(Me.lblAutoLimpante)
        Me.gbAlarmes.Location = New System.Drawing.Point(12, 12)
        Me.gbAlarmes.Name = "gbAlarmes"
        Me.gbAlarmes.Size = New System.Drawing.Size(260, 110)
        Me.gbAlarmes.TabStop = False
        Me.gbAlarmes.Text = "Alarmes"
        '
        'picAlarme1
        '
        Me.picAlarme1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picAlarme1.Location = New System.Drawing.Point(12, 22)
        Me.picAlarme1.Name = "picAlarme1"
        Me.picAlarme1.Size = New System.Drawing.Size(20, 20)
        '
        'lblAlarme1
        '
        Me.lblAlarme1.Location = New System.Drawing.Point(40, 24)
        Me.lblAlarme1.Name = "lblAlarme1"
        Me.lblAlarme1.Size = New System.Drawing.Size(210, 18)
        Me.lblAlarme1.Text = "Alarme 1"
        '
        'picAlarme2
        '
        Me.picAlarme2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picAlarme2.Location = New System.Drawing.Point(12, 50)
        Me.picAlarme2.Name = "picAlarme2"
        Me.picAlarme2.Size = New System.Drawing.Size(20, 20)
        '
        'lblAlarme2
        '
        Me.lblAlarme2.Location = New System.Drawing.Point(40, 52)
        Me.lblAlarme2.Name = "lblAlarme2"
        Me.lblAlarme2.Size = New System.Drawing.Size(210, 18)
        Me.lblAlarme2.Text = "Alarme 2"
        '
        'picAutoLimpante
        '
        Me.picAutoLimpante.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picAutoLimpante.Location = New System.Drawing.Point(12, 78)
        Me.picAutoLimpante.Name = "picAutoLimpante"
        Me.picAutoLimpante.Size = New System.Drawing.Size(20, 20)
        '
        'lblAutoLimpante
        '
        Me.lblAutoLimpante.Location = New System.Drawing.Point(40, 80)
        Me.lblAutoLimpante.Name = "lblAutoLimpante"
        Me.lblAutoLimpante.Size = New System.Drawing.Size(210, 18)
        Me.lblAutoLimpante.Text = "Autolimpante"
        '
        'gbDataLogger
        '
        Me.gbDataLogger.Controls.Add(Me.picDataLogger)
        Me.gbDataLogger.Controls.Add(Me.lblDataLogger)
        Me.gbDataLogger.Controls.Add(Me.picFifo)
        Me.gbDataLogger.Controls.Add(Me.lblFifo)
        Me.gbDataLogger.Location = New System.Drawing.Point(12, 130)
        Me.gbDataLogger.Name = "gbDataLogger"
        Me.gbDataLogger.Size = New System.Drawing.Size(260, 82)
        Me.gbDataLogger.TabStop = False
        Me.gbDataLogger.Text = "Data logger"
        '
        'picDataLogger
        '
        Me.picDataLogger.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picDataLogger.Location = New System.Drawing.Point(12, 22)
        Me.picDataLogger.Name = "picDataLogger"
        Me.picDataLogger.Size = New System.Drawing.Size(20, 20)
        '
        'lblDataLogger
        '
        Me.lblDataLogger.Location = New System.Drawing.Point(40, 24)
        Me.lblDataLogger.Name = "lblDataLogger"
        Me.lblDataLogger.Size = New System.Drawing.Size(210, 18)
        Me.lblDataLogger.Text = "Status: desligado"
        '
        'picFifo
        '
        Me.picFifo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picFifo.Location = New System.Drawing.Point(12, 50)
        Me.picFifo.Name = "picFifo"
        Me.picFifo.Size = New System.Drawing.Size(20, 20)
        '
        'lblFifo
        '
        Me.lblFifo.Location = New System.Drawing.Point(40, 52)
        Me.lblFifo.Name = "lblFifo"
        Me.lblFifo.Size = New System.Drawing.Size(210, 18)
        Me.lblFifo.Text = "Status: Fifo desabilitado"
        '
        'cmdFechar
        '
        Me.cmdFechar.Location = New System.Drawing.Point(197, 222)
        Me.cmdFechar.Name = "cmdFechar"
        Me.cmdFechar.Size = New System.Drawing.Size(75, 25)
        Me.cmdFechar.Text = "Fechar"
        Me.cmdFechar.UseVisualStyleBackColor = True
        '
        'frmWMT305_MonitoraStatus
        '
        Me.ClientSize = New System.Drawing.Size(284, 257)
        Me.Controls.Add(Me.gbAlarmes)
        Me.Controls.Add(Me.gbDataLogger)
        Me.Controls.Add(Me.cmdFechar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmWMT305_MonitoraStatus"
        Me.Text = "Status"
        Me.gbAlarmes.ResumeLayout(False)
        Me.gbDataLogger.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbAlarmes As System.Windows.Forms.GroupBox
    Friend WithEvents picAlarme1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblAlarme1 As System.Windows.Forms.Label
    Friend WithEvents picAlarme2 As System.Windows.Forms.PictureBox
    Friend WithEvents lblAlarme2 As System.Windows.Forms.Label
    Friend WithEvents picAutoLimpante As System.Windows.Forms.PictureBox
    Friend WithEvents lblAutoLimpante As System.Windows.Forms.Label
    Friend WithEvents gbDataLogger As System.Windows.Forms.GroupBox
    Friend WithEvents picDataLogger As System.Windows.Forms.PictureBox
    Friend WithEvents lblDataLogger As System.Windows.Forms.Label
    Friend WithEvents picFifo As System.Windows.Forms.PictureBox
    Friend WithEvents lblFifo As System.Windows.Forms.Label
    Friend WithEvents cmdFechar As System.Windows.Forms.Button
End Class
