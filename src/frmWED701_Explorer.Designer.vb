<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWED701_Explorer
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWED701_Explorer))
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Regra 1")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Regra 2")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Regra 3")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Regra 4")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Configuração", New System.Windows.Forms.TreeNode() {TreeNode2, TreeNode3, TreeNode4, TreeNode8})
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Status")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Comunicação")
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("WED701", New System.Windows.Forms.TreeNode() {TreeNode9, TreeNode10, TreeNode12})
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.trwWED701Config = New System.Windows.Forms.TreeView()
        Me.MnuWUC711_CopyPaste = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuCopiar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuColar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuColarTodos = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWUC711_Animation = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuNovo = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuDeletar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRun = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWUC711_CopyPaste.SuspendLayout()
        Me.MnuWUC711_Animation.SuspendLayout()
        Me.SuspendLayout()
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
        Me.ImageList1.Images.SetKeyName(16, "NET10B.ICO")
        Me.ImageList1.Images.SetKeyName(17, "NET08.ICO")
        Me.ImageList1.Images.SetKeyName(18, "NET09B.ICO")
        Me.ImageList1.Images.SetKeyName(19, "NET10A.ICO")
        Me.ImageList1.Images.SetKeyName(20, "W95MBX04.ICO")
        Me.ImageList1.Images.SetKeyName(21, "INFO.ICO")
        Me.ImageList1.Images.SetKeyName(22, "gear.png")
        Me.ImageList1.Images.SetKeyName(23, "plug.png")
        '
        'trwWED701Config
        '
        Me.trwWED701Config.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trwWED701Config.FullRowSelect = True
        Me.trwWED701Config.HideSelection = False
        Me.trwWED701Config.HotTracking = True
        Me.trwWED701Config.ImageKey = "text.ico"
        Me.trwWED701Config.ImageList = Me.ImageList1
        Me.trwWED701Config.Location = New System.Drawing.Point(0, 0)
        Me.trwWED701Config.Name = "trwWED701Config"
        TreeNode2.ImageIndex = 22
        TreeNode2.Name = "nConfigRegra1"
        TreeNode2.SelectedImageKey = "gear.png"
        TreeNode2.Text = "Regra 1"
        TreeNode3.ImageKey = "gear.png"
        TreeNode3.Name = "nConfigRegra2"
        TreeNode3.SelectedImageKey = "gear.png"
        TreeNode3.Text = "Regra 2"
        TreeNode4.ImageKey = "gear.png"
        TreeNode4.Name = "nConfigRegra3"
        TreeNode4.SelectedImageKey = "gear.png"
        TreeNode4.Text = "Regra 3"
        TreeNode8.ImageKey = "gear.png"
        TreeNode8.Name = "nConfigRegra4"
        TreeNode8.SelectedImageKey = "gear.png"
        TreeNode8.Text = "Regra 4"
        TreeNode9.ImageKey = "Control Panel.ico"
        TreeNode9.Name = "nCConfig"
        TreeNode9.SelectedImageKey = "Control Panel.ico"
        TreeNode9.Text = "Configuração"
        TreeNode10.ImageKey = "PEARL.ico"
        TreeNode10.Name = "nAlarmeStatus"
        TreeNode10.SelectedImageKey = "PEARL.ico"
        TreeNode10.Text = "Status"
        TreeNode12.ImageKey = "plug.png"
        TreeNode12.Name = "nCommunication"
        TreeNode12.SelectedImageKey = "plug.png"
        TreeNode12.Text = "Comunicação"
        TreeNode1.Checked = True
        TreeNode1.ImageKey = "PREVIOUS.ico"
        TreeNode1.Name = "WED701"
        TreeNode1.SelectedImageKey = "PREVIOUS.ico"
        TreeNode1.StateImageKey = "(none)"
        TreeNode1.Text = "WED701"
        Me.trwWED701Config.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1})
        Me.trwWED701Config.SelectedImageIndex = 0
        Me.trwWED701Config.Size = New System.Drawing.Size(256, 363)
        Me.trwWED701Config.TabIndex = 1
        '
        'MnuWUC711_CopyPaste
        '
        Me.MnuWUC711_CopyPaste.Enabled = False
        Me.MnuWUC711_CopyPaste.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuCopiar, Me.MnuColar, Me.MnuColarTodos})
        Me.MnuWUC711_CopyPaste.Name = "ContextMenuStrip_CopyPaste"
        Me.MnuWUC711_CopyPaste.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MnuWUC711_CopyPaste.Size = New System.Drawing.Size(162, 70)
        '
        'MnuCopiar
        '
        Me.MnuCopiar.Enabled = False
        Me.MnuCopiar.Name = "MnuCopiar"
        Me.MnuCopiar.Size = New System.Drawing.Size(161, 22)
        Me.MnuCopiar.Text = "Copiar"
        '
        'MnuColar
        '
        Me.MnuColar.CheckOnClick = True
        Me.MnuColar.Enabled = False
        Me.MnuColar.Name = "MnuColar"
        Me.MnuColar.Size = New System.Drawing.Size(161, 22)
        Me.MnuColar.Text = "Colar"
        '
        'MnuColarTodos
        '
        Me.MnuColarTodos.CheckOnClick = True
        Me.MnuColarTodos.Enabled = False
        Me.MnuColarTodos.Name = "MnuColarTodos"
        Me.MnuColarTodos.Size = New System.Drawing.Size(161, 22)
        Me.MnuColarTodos.Text = "Colar para todos"
        '
        'MnuWUC711_Animation
        '
        Me.MnuWUC711_Animation.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuNovo, Me.MnuEditar, Me.MnuDeletar, Me.MnuRun, Me.mnuParar})
        Me.MnuWUC711_Animation.Name = "ContextMenuStrip_CopyPaste"
        Me.MnuWUC711_Animation.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MnuWUC711_Animation.Size = New System.Drawing.Size(136, 114)
        '
        'MnuNovo
        '
        Me.MnuNovo.Image = CType(resources.GetObject("MnuNovo.Image"), System.Drawing.Image)
        Me.MnuNovo.Name = "MnuNovo"
        Me.MnuNovo.Size = New System.Drawing.Size(135, 22)
        Me.MnuNovo.Text = "Nova Tela"
        '
        'MnuEditar
        '
        Me.MnuEditar.CheckOnClick = True
        Me.MnuEditar.Image = CType(resources.GetObject("MnuEditar.Image"), System.Drawing.Image)
        Me.MnuEditar.Name = "MnuEditar"
        Me.MnuEditar.Size = New System.Drawing.Size(135, 22)
        Me.MnuEditar.Text = "Editar Tela"
        '
        'MnuDeletar
        '
        Me.MnuDeletar.CheckOnClick = True
        Me.MnuDeletar.Image = CType(resources.GetObject("MnuDeletar.Image"), System.Drawing.Image)
        Me.MnuDeletar.Name = "MnuDeletar"
        Me.MnuDeletar.Size = New System.Drawing.Size(135, 22)
        Me.MnuDeletar.Text = "Deletar Tela"
        '
        'MnuRun
        '
        Me.MnuRun.Image = CType(resources.GetObject("MnuRun.Image"), System.Drawing.Image)
        Me.MnuRun.Name = "MnuRun"
        Me.MnuRun.Size = New System.Drawing.Size(135, 22)
        Me.MnuRun.Text = "Run"
        '
        'mnuParar
        '
        Me.mnuParar.Image = CType(resources.GetObject("mnuParar.Image"), System.Drawing.Image)
        Me.mnuParar.Name = "mnuParar"
        Me.mnuParar.Size = New System.Drawing.Size(135, 22)
        Me.mnuParar.Text = "Parar"
        '
        'frmWED701_Explorer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(256, 363)
        Me.Controls.Add(Me.trwWED701Config)
        Me.Name = "frmWED701_Explorer"
        Me.Text = "WED701 Explorer"
        Me.MnuWUC711_CopyPaste.ResumeLayout(False)
        Me.MnuWUC711_Animation.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents trwWED701Config As System.Windows.Forms.TreeView
    Friend WithEvents MnuWUC711_CopyPaste As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MnuCopiar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuColar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuColarTodos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuWUC711_Animation As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MnuNovo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEditar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuDeletar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuRun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParar As System.Windows.Forms.ToolStripMenuItem
End Class
