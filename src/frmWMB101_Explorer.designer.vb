<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWMB101_Explorer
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
        Me.components = New System.ComponentModel.Container()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Configuração")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("WMB101 Virtual")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Visualizar Status")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Monitoração")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Trend")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Comunicação")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Animação")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("WMB101", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4, TreeNode5, TreeNode6, TreeNode7})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWMB101_Explorer))
        Me.trwWMB101Config = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.MnuWMB101_Animation = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuNovo = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuDeletar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRun = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWMB101_Animation.SuspendLayout()
        Me.SuspendLayout()
        '
        'trwWMB101Config
        '
        Me.trwWMB101Config.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trwWMB101Config.FullRowSelect = True
        Me.trwWMB101Config.HideSelection = False
        Me.trwWMB101Config.ImageKey = "text.ico"
        Me.trwWMB101Config.ImageList = Me.ImageList1
        Me.trwWMB101Config.Location = New System.Drawing.Point(0, 0)
        Me.trwWMB101Config.Name = "trwWMB101Config"
        TreeNode1.ImageKey = "Control Panel.ico"
        TreeNode1.Name = "nCConfig"
        TreeNode1.SelectedImageKey = "Control Panel.ico"
        TreeNode1.Text = "Configuração"
        TreeNode2.ImageIndex = 29
        TreeNode2.Name = "nKMVirtual"
        TreeNode2.SelectedImageKey = "WMB101.jpg"
        TreeNode2.Text = "WMB101 Virtual"
        TreeNode3.ImageKey = "information.png"
        TreeNode3.Name = "nVizualizarStatus"
        TreeNode3.SelectedImageKey = "information.png"
        TreeNode3.Text = "Visualizar Status"
        TreeNode4.ImageKey = "computer_32.png"
        TreeNode4.Name = "nMonitoringModbus"
        TreeNode4.SelectedImageKey = "computer_32.png"
        TreeNode4.Text = "Monitoração"
        TreeNode5.ImageKey = "oszillograph.png"
        TreeNode5.Name = "nGrafico"
        TreeNode5.SelectedImageKey = "oszillograph.png"
        TreeNode5.Text = "Trend"
        TreeNode6.ImageKey = "NET10A.ICO"
        TreeNode6.Name = "nCommunication"
        TreeNode6.SelectedImageKey = "NET10A.ICO"
        TreeNode6.Text = "Comunicação"
        TreeNode7.ImageKey = "Control Panel3.ico"
        TreeNode7.Name = "nAnimation"
        TreeNode7.SelectedImageKey = "Control Panel3.ico"
        TreeNode7.Text = "Animação"
        TreeNode8.Checked = True
        TreeNode8.ImageKey = "PREVIOUS.ico"
        TreeNode8.Name = "WMB101"
        TreeNode8.SelectedImageKey = "PREVIOUS.ico"
        TreeNode8.StateImageKey = "(none)"
        TreeNode8.Text = "WMB101"
        Me.trwWMB101Config.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode8})
        Me.trwWMB101Config.SelectedImageIndex = 0
        Me.trwWMB101Config.Size = New System.Drawing.Size(225, 307)
        Me.trwWMB101Config.TabIndex = 2
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "text.ico")
        Me.ImageList1.Images.SetKeyName(1, "Cpu.ico")
        Me.ImageList1.Images.SetKeyName(2, "strategy_logo.gif")
        Me.ImageList1.Images.SetKeyName(3, "Compass ii.ico")
        Me.ImageList1.Images.SetKeyName(4, "computer_32.png")
        Me.ImageList1.Images.SetKeyName(5, "Control Panel.ico")
        Me.ImageList1.Images.SetKeyName(6, "Control Panel3.ico")
        Me.ImageList1.Images.SetKeyName(7, "Screen_tools.ico")
        Me.ImageList1.Images.SetKeyName(8, "Tools.ico")
        Me.ImageList1.Images.SetKeyName(9, "RELOAD.ico")
        Me.ImageList1.Images.SetKeyName(10, "SEARCH.ico")
        Me.ImageList1.Images.SetKeyName(11, "STOP.ico")
        Me.ImageList1.Images.SetKeyName(12, "PEARL.ico")
        Me.ImageList1.Images.SetKeyName(13, "PREFS.ico")
        Me.ImageList1.Images.SetKeyName(14, "PREVIOUS.ico")
        Me.ImageList1.Images.SetKeyName(15, "Conexao.ico")
        Me.ImageList1.Images.SetKeyName(16, "NET08.ICO")
        Me.ImageList1.Images.SetKeyName(17, "NET09B.ICO")
        Me.ImageList1.Images.SetKeyName(18, "NET10A.ICO")
        Me.ImageList1.Images.SetKeyName(19, "W95MBX04.ICO")
        Me.ImageList1.Images.SetKeyName(20, "INFO.ICO")
        Me.ImageList1.Images.SetKeyName(21, "about.png")
        Me.ImageList1.Images.SetKeyName(22, "information.png")
        Me.ImageList1.Images.SetKeyName(23, "information.ico")
        Me.ImageList1.Images.SetKeyName(24, "about.ico")
        Me.ImageList1.Images.SetKeyName(25, "server_client_exchange.png")
        Me.ImageList1.Images.SetKeyName(26, "server_client_exchange.ico")
        Me.ImageList1.Images.SetKeyName(27, "oszillograph.png")
        Me.ImageList1.Images.SetKeyName(28, "oszillograph.ico")
        Me.ImageList1.Images.SetKeyName(29, "WMB101.jpg")
        '
        'MnuWMB101_Animation
        '
        Me.MnuWMB101_Animation.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuNovo, Me.MnuEditar, Me.MnuDeletar, Me.MnuRun, Me.mnuParar})
        Me.MnuWMB101_Animation.Name = "ContextMenuStrip_CopyPaste"
        Me.MnuWMB101_Animation.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MnuWMB101_Animation.Size = New System.Drawing.Size(137, 114)
        '
        'MnuNovo
        '
        Me.MnuNovo.Image = CType(resources.GetObject("MnuNovo.Image"), System.Drawing.Image)
        Me.MnuNovo.Name = "MnuNovo"
        Me.MnuNovo.Size = New System.Drawing.Size(136, 22)
        Me.MnuNovo.Text = "Nova Tela"
        '
        'MnuEditar
        '
        Me.MnuEditar.CheckOnClick = True
        Me.MnuEditar.Image = CType(resources.GetObject("MnuEditar.Image"), System.Drawing.Image)
        Me.MnuEditar.Name = "MnuEditar"
        Me.MnuEditar.Size = New System.Drawing.Size(136, 22)
        Me.MnuEditar.Text = "Editar Tela"
        '
        'MnuDeletar
        '
        Me.MnuDeletar.CheckOnClick = True
        Me.MnuDeletar.Image = CType(resources.GetObject("MnuDeletar.Image"), System.Drawing.Image)
        Me.MnuDeletar.Name = "MnuDeletar"
        Me.MnuDeletar.Size = New System.Drawing.Size(136, 22)
        Me.MnuDeletar.Text = "Deletar Tela"
        '
        'MnuRun
        '
        Me.MnuRun.Image = CType(resources.GetObject("MnuRun.Image"), System.Drawing.Image)
        Me.MnuRun.Name = "MnuRun"
        Me.MnuRun.Size = New System.Drawing.Size(136, 22)
        Me.MnuRun.Text = "Run"
        '
        'mnuParar
        '
        Me.mnuParar.Image = CType(resources.GetObject("mnuParar.Image"), System.Drawing.Image)
        Me.mnuParar.Name = "mnuParar"
        Me.mnuParar.Size = New System.Drawing.Size(136, 22)
        Me.mnuParar.Text = "Parar"
        '
        'frmWMB101_Explorer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(225, 307)
        Me.Controls.Add(Me.trwWMB101Config)
        Me.Name = "frmWMB101_Explorer"
        Me.Text = "WMB101 Explorer"
        Me.MnuWMB101_Animation.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents trwWMB101Config As System.Windows.Forms.TreeView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents MnuWMB101_Animation As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MnuNovo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEditar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuDeletar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuRun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParar As System.Windows.Forms.ToolStripMenuItem
End Class
