<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWBT301_Explorer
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
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Alarme Status")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Monitoração")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Trend")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Comunicação")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Log Dados")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Animação")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("WBT301", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4, TreeNode5, TreeNode6, TreeNode7})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWBT301_Explorer))
        Me.trwWBT301Config = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.MnuWBT301_CopyPaste = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuCopiar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuColar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuColarTodos = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWBT301_Animation = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuNovo = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuDeletar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRun = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWBT301_CopyPaste.SuspendLayout()
        Me.MnuWBT301_Animation.SuspendLayout()
        Me.SuspendLayout()
        '
        'trwWBT301Config
        '
        Me.trwWBT301Config.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trwWBT301Config.ImageKey = "text.ico"
        Me.trwWBT301Config.ImageList = Me.ImageList1
        Me.trwWBT301Config.Location = New System.Drawing.Point(0, 0)
        Me.trwWBT301Config.Name = "trwWBT301Config"
        TreeNode1.ImageKey = "Control Panel.ico"
        TreeNode1.Name = "nCConfig"
        TreeNode1.SelectedImageKey = "Control Panel.ico"
        TreeNode1.Text = "Configuração"
        TreeNode2.ImageKey = "PEARL.ico"
        TreeNode2.Name = "nVizualizarStatus"
        TreeNode2.SelectedImageKey = "PEARL.ico"
        TreeNode2.Text = "Alarme Status"
        TreeNode3.ImageKey = "computer_32.png"
        TreeNode3.Name = "nMonitoringModbus"
        TreeNode3.SelectedImageKey = "computer_32.png"
        TreeNode3.Text = "Monitoração"
        TreeNode4.ImageKey = "strategy_logo.gif"
        TreeNode4.Name = "nGrafico"
        TreeNode4.SelectedImageKey = "strategy_logo.gif"
        TreeNode4.Text = "Trend"
        TreeNode5.ImageKey = "NET10A.ICO"
        TreeNode5.Name = "nCommunication"
        TreeNode5.SelectedImageKey = "NET10A.ICO"
        TreeNode5.Text = "Comunicação"
        TreeNode6.ImageKey = "data_add.png"
        TreeNode6.Name = "nLogDados"
        TreeNode6.SelectedImageKey = "data_add.png"
        TreeNode6.Text = "Log Dados"
        TreeNode7.ImageKey = "gear.png"
        TreeNode7.Name = "nAnimation"
        TreeNode7.SelectedImageKey = "gear.png"
        TreeNode7.Text = "Animação"
        TreeNode8.Checked = True
        TreeNode8.ImageKey = "PREVIOUS.ico"
        TreeNode8.Name = "WBT301"
        TreeNode8.SelectedImageKey = "PREVIOUS.ico"
        TreeNode8.StateImageKey = "(none)"
        TreeNode8.Text = "WBT301"
        Me.trwWBT301Config.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode8})
        Me.trwWBT301Config.SelectedImageIndex = 0
        Me.trwWBT301Config.Size = New System.Drawing.Size(281, 314)
        Me.trwWBT301Config.TabIndex = 3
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
        Me.ImageList1.Images.SetKeyName(23, "gauge1.png")
        Me.ImageList1.Images.SetKeyName(24, "data_add.png")
        '
        'MnuWBT301_CopyPaste
        '
        Me.MnuWBT301_CopyPaste.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuCopiar, Me.MnuColar, Me.MnuColarTodos})
        Me.MnuWBT301_CopyPaste.Name = "ContextMenuStrip_CopyPaste"
        Me.MnuWBT301_CopyPaste.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MnuWBT301_CopyPaste.Size = New System.Drawing.Size(162, 70)
        '
        'MnuCopiar
        '
        Me.MnuCopiar.Name = "MnuCopiar"
        Me.MnuCopiar.Size = New System.Drawing.Size(161, 22)
        Me.MnuCopiar.Text = "Copiar"
        '
        'MnuColar
        '
        Me.MnuColar.CheckOnClick = True
        Me.MnuColar.Name = "MnuColar"
        Me.MnuColar.Size = New System.Drawing.Size(161, 22)
        Me.MnuColar.Text = "Colar"
        '
        'MnuColarTodos
        '
        Me.MnuColarTodos.CheckOnClick = True
        Me.MnuColarTodos.Name = "MnuColarTodos"
        Me.MnuColarTodos.Size = New System.Drawing.Size(161, 22)
        Me.MnuColarTodos.Text = "Colar para todos"
        '
        'MnuWBT301_Animation
        '
        Me.MnuWBT301_Animation.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuNovo, Me.MnuEditar, Me.MnuDeletar, Me.MnuRun, Me.mnuParar})
        Me.MnuWBT301_Animation.Name = "ContextMenuStrip_CopyPaste"
        Me.MnuWBT301_Animation.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MnuWBT301_Animation.Size = New System.Drawing.Size(138, 114)
        '
        'MnuNovo
        '
        Me.MnuNovo.Image = CType(resources.GetObject("MnuNovo.Image"), System.Drawing.Image)
        Me.MnuNovo.Name = "MnuNovo"
        Me.MnuNovo.Size = New System.Drawing.Size(137, 22)
        Me.MnuNovo.Text = "Nova Tela"
        '
        'MnuEditar
        '
        Me.MnuEditar.CheckOnClick = True
        Me.MnuEditar.Image = CType(resources.GetObject("MnuEditar.Image"), System.Drawing.Image)
        Me.MnuEditar.Name = "MnuEditar"
        Me.MnuEditar.Size = New System.Drawing.Size(137, 22)
        Me.MnuEditar.Text = "Editar Tela"
        '
        'MnuDeletar
        '
        Me.MnuDeletar.CheckOnClick = True
        Me.MnuDeletar.Image = CType(resources.GetObject("MnuDeletar.Image"), System.Drawing.Image)
        Me.MnuDeletar.Name = "MnuDeletar"
        Me.MnuDeletar.Size = New System.Drawing.Size(137, 22)
        Me.MnuDeletar.Text = "Apagar Tela"
        '
        'MnuRun
        '
        Me.MnuRun.Image = CType(resources.GetObject("MnuRun.Image"), System.Drawing.Image)
        Me.MnuRun.Name = "MnuRun"
        Me.MnuRun.Size = New System.Drawing.Size(137, 22)
        Me.MnuRun.Text = "Executar"
        '
        'mnuParar
        '
        Me.mnuParar.Image = CType(resources.GetObject("mnuParar.Image"), System.Drawing.Image)
        Me.mnuParar.Name = "mnuParar"
        Me.mnuParar.Size = New System.Drawing.Size(137, 22)
        Me.mnuParar.Text = "Parar"
        '
        'frmWBT301_Explorer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(281, 314)
        Me.Controls.Add(Me.trwWBT301Config)
        Me.Name = "frmWBT301_Explorer"
        Me.Text = "WBT301 Explorer"
        Me.MnuWBT301_CopyPaste.ResumeLayout(False)
        Me.MnuWBT301_Animation.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents trwWBT301Config As System.Windows.Forms.TreeView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents MnuWBT301_CopyPaste As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MnuCopiar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuColar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuColarTodos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuWBT301_Animation As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MnuNovo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuEditar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuDeletar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MnuRun As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuParar As System.Windows.Forms.ToolStripMenuItem
End Class
