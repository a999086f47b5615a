<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWUC401_Explorer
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
        Me.components = New System.ComponentModel.Container
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Configuração")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Alarme Status")
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Monitoração")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Trend")
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Multímetro")
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Comunicação")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Animação")
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("WUC401", New System.Windows.Forms.TreeNode() {TreeNode9, TreeNode10, TreeNode11, TreeNode12, TreeNode13, TreeNode14, TreeNode15})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWUC401_Explorer))
        Me.trwWUC401Config = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.MnuWUC401_CopyPaste = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuCopiar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuColar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuColarTodos = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWUC401_Animation = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuNovo = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuEditar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuDeletar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRun = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuParar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuWUC401_CopyPaste.SuspendLayout()
        Me.MnuWUC401_Animation.SuspendLayout()
        Me.SuspendLayout()
        '
        'trwWUC401Config
        '
        Me.trwWUC401Config.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trwWUC401Config.ImageKey = "text.ico"
        Me.trwWUC401Config.ImageList = Me.ImageList1
        Me.trwWUC401Config.Location = New System.Drawing.Point(0, 0)
        Me.trwWUC401Config.Name = "trwWUC401Config"
        TreeNode9.ImageKey = "Control Panel.ico"
        TreeNode9.Name = "nCConfig"
        TreeNode9.SelectedImageKey = "Control Panel.ico"
        TreeNode9.Text = "Configuração"
        TreeNode10.ImageKey = "PEARL.ico"
        TreeNode10.Name = "nVizualizarStatus"
        TreeNode10.SelectedImageKey = "PEARL.ico"
        TreeNode10.Text = "Alarme Status"
        TreeNode11.ImageKey = "computer_32.png"
        TreeNode11.Name = "nMonitoringModbus"
        TreeNode11.SelectedImageKey = "computer_32.png"
        TreeNode11.Text = "Monitoração"
        TreeNode12.ImageKey = "strategy_logo.gif"
        TreeNode12.Name = "nGrafico"
        TreeNode12.SelectedImageKey = "strategy_logo.gif"
        TreeNode12.Text = "Trend"
        TreeNode13.ImageKey = "Control Panel3.ico"
        TreeNode13.Name = "nMultimetro"
        TreeNode13.SelectedImageKey = "Control Panel3.ico"
        TreeNode13.Text = "Multímetro"
        TreeNode14.ImageKey = "NET10A.ICO"
        TreeNode14.Name = "nCommunication"
        TreeNode14.SelectedImageKey = "NET10A.ICO"
        TreeNode14.Text = "Comunicação"
        TreeNode15.ImageKey = "gear.png"
        TreeNode15.Name = "nAnimation"
        TreeNode15.SelectedImageKey = "gear.png"
        TreeNode15.Text = "Animação"
        TreeNode16.Checked = True
        TreeNode16.ImageKey = "PREVIOUS.ico"
        TreeNode16.Name = "WUC401"
        TreeNode16.SelectedImageKey = "PREVIOUS.ico"
        TreeNode16.StateImageKey = "(none)"
        TreeNode16.Text = "WUC401"
        Me.trwWUC401Config.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode16})
        Me.trwWUC401Config.SelectedImageIndex = 0
        Me.trwWUC401Config.Size = New System.Drawing.Size(235, 302)
        Me.trwWUC401Config.TabIndex = 3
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
        '
        'MnuWUC401_CopyPaste
        '
        Me.MnuWUC401_CopyPaste.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuCopiar, Me.MnuColar, Me.MnuColarTodos})
        Me.MnuWUC401_CopyPaste.Name = "ContextMenuStrip_CopyPaste"
        Me.MnuWUC401_CopyPaste.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MnuWUC401_CopyPaste.Size = New System.Drawing.Size(166, 70)
        '
        'MnuCopiar
        '
        Me.MnuCopiar.Name = "MnuCopiar"
        Me.MnuCopiar.Size = New System.Drawing.Size(165, 22)
        Me.MnuCopiar.Text = "Copiar"
        '
        'MnuColar
        '
        Me.MnuColar.CheckOnClick = True
        Me.MnuColar.Name = "MnuColar"
        Me.MnuColar.Size = New System.Drawing.Size(165, 22)
        Me.MnuColar.Text = "Colar"
        '
        'MnuColarTodos
        '
        Me.MnuColarTodos.CheckOnClick = True
        Me.MnuColarTodos.Name = "MnuColarTodos"
        Me.MnuColarTodos.Size = New System.Drawing.Size(165, 22)
        Me.MnuColarTodos.Text = "Colar para todos"
        '
        'MnuWUC401_Animation
        '
        Me.MnuWUC401_Animation.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuNovo, Me.MnuEditar, Me.MnuDeletar, Me.MnuRun, Me.mnuParar})
        Me.MnuWUC401_Animation.Name = "ContextMenuStrip_CopyPaste"
        Me.MnuWUC401_Animation.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MnuWUC401_Animation.Size = New System.Drawing.Size(144, 114)
        '
        'MnuNovo
        '
        Me.MnuNovo.Image = CType(resources.GetObject("MnuNovo.Image"), System.Drawing.Image)
        Me.MnuNovo.Name = "MnuNovo"
        Me.MnuNovo.Size = New System.Drawing.Size(143, 22)
        Me.MnuNovo.Text = "Nova Tela"
        '
        'MnuEditar
        '
        Me.MnuEditar.CheckOnClick = True
        Me.MnuEditar.Image = CType(resources.GetObject("MnuEditar.Image"), System.Drawing.Image)
        Me.MnuEditar.Name = "MnuEditar"
        Me.MnuEditar.Size = New System.Drawing.Size(143, 22)
        Me.MnuEditar.Text = "Editar Tela"
        '
        'MnuDeletar
        '
        Me.MnuDeletar.CheckOnClick = True
        Me.MnuDeletar.Image = CType(resources.GetObject("MnuDeletar.Image"), System.Drawing.Image)
        Me.MnuDeletar.Name = "MnuDeletar"
        Me.MnuDeletar.Size = New System.Drawing.Size(143, 22)
        Me.MnuDeletar.Text = "Deletar Tela"
        '
        'MnuRun
        '
        Me.MnuRun.Image = CType(resources.GetObject("MnuRun.Image"), System.Drawing.Image)
        Me.MnuRun.Name = "MnuRun"
        Me.MnuRun.Size = New System.Drawing.Size(143, 22)
        Me.MnuRun.Text = "Run"
        '
        'mnuParar
        '
        Me.mnuParar.Image = CType(resources.GetObject("mnuParar.Image"), System.Drawing.Image)
        Me.mnuParar.Name = "mnuParar"
        Me.mnuParar.Size = New System.Drawing.Size(143, 22)
        Me.mnuParar.Text = "Parar"
        '
        'frmWUC401_Explorer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(235, 302)
        Me.Controls.Add(Me.trwWUC401Config)
        Me.Name = "frmWUC401_Explorer"
        Me.Text = "WUC401 Explorer"
        Me.MnuWUC401_CopyPaste.ResumeLayout(False)
        Me.MnuWUC401_Animation.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
