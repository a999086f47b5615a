<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWUC711Explorer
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWUC711Explorer))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Canal 1")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Canal 2")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Canal 3")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Canal 4")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Canal 5")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Canal 6")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Canal 7")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Canal 8")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Canal 9")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Canal 10")
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Canal 11")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Canal 12")
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Canal 13")
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Canal 14")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Canal 15")
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Canal 16")
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Configuração", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4, TreeNode5, TreeNode6, TreeNode7, TreeNode8, TreeNode9, TreeNode10, TreeNode11, TreeNode12, TreeNode13, TreeNode14, TreeNode15, TreeNode16})
        Dim TreeNode18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Alarmes Saída")
        Dim TreeNode19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Alarme Status")
        Dim TreeNode20 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Monitoração")
        Dim TreeNode21 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Trend")
        Dim TreeNode22 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Comunicação")
        Dim TreeNode23 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Animação")
        Dim TreeNode24 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("WUC711", New System.Windows.Forms.TreeNode() {TreeNode17, TreeNode18, TreeNode19, TreeNode20, TreeNode21, TreeNode22, TreeNode23})
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.trwWUC711Config = New System.Windows.Forms.TreeView()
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
        Me.ImageList1.Images.SetKeyName(23, "oszillograph.png")
        '
        'trwWUC711Config
        '
        Me.trwWUC711Config.Dock = System.Windows.Forms.DockStyle.Fill
        Me.trwWUC711Config.ImageKey = "text.ico"
        Me.trwWUC711Config.ImageList = Me.ImageList1
        Me.trwWUC711Config.Location = New System.Drawing.Point(0, 0)
        Me.trwWUC711Config.Name = "trwWUC711Config"
        TreeNode1.ImageIndex = 22
        TreeNode1.Name = "nConfigCanal1"
        TreeNode1.SelectedImageKey = "gear.png"
        TreeNode1.Text = "Canal 1"
        TreeNode2.ImageKey = "gear.png"
        TreeNode2.Name = "nConfigCanal2"
        TreeNode2.SelectedImageKey = "gear.png"
        TreeNode2.Text = "Canal 2"
        TreeNode3.ImageKey = "gear.png"
        TreeNode3.Name = "nConfigCanal3"
        TreeNode3.SelectedImageKey = "gear.png"
        TreeNode3.Text = "Canal 3"
        TreeNode4.ImageKey = "gear.png"
        TreeNode4.Name = "nConfigCanal4"
        TreeNode4.SelectedImageKey = "gear.png"
        TreeNode4.Text = "Canal 4"
        TreeNode5.ImageKey = "gear.png"
        TreeNode5.Name = "nConfigCanal5"
        TreeNode5.SelectedImageKey = "gear.png"
        TreeNode5.Text = "Canal 5"
        TreeNode6.ImageKey = "gear.png"
        TreeNode6.Name = "nConfigCanal6"
        TreeNode6.SelectedImageKey = "gear.png"
        TreeNode6.Text = "Canal 6"
        TreeNode7.ImageKey = "gear.png"
        TreeNode7.Name = "nConfigCanal7"
        TreeNode7.SelectedImageKey = "gear.png"
        TreeNode7.Text = "Canal 7"
        TreeNode8.ImageKey = "gear.png"
        TreeNode8.Name = "nConfigCanal8"
        TreeNode8.SelectedImageKey = "gear.png"
        TreeNode8.Text = "Canal 8"
        TreeNode9.ImageKey = "gear.png"
        TreeNode9.Name = "nConfigCanal9"
        TreeNode9.SelectedImageKey = "gear.png"
        TreeNode9.Text = "Canal 9"
        TreeNode10.ImageKey = "gear.png"
        TreeNode10.Name = "nConfigCanal10"
        TreeNode10.SelectedImageKey = "gear.png"
        TreeNode10.Text = "Canal 10"
        TreeNode11.ImageKey = "gear.png"
        TreeNode11.Name = "nConfigCanal11"
        TreeNode11.SelectedImageKey = "gear.png"
        TreeNode11.Text = "Canal 11"
        TreeNode12.ImageKey = "gear.png"
        TreeNode12.Name = "nConfigCanal12"
        TreeNode12.SelectedImageKey = "gear.png"
        TreeNode12.Text = "Canal 12"
        TreeNode13.ImageKey = "gear.png"
        TreeNode13.Name = "nConfigCanal13"
        TreeNode13.SelectedImageKey = "gear.png"
        TreeNode13.Text = "Canal 13"
        TreeNode14.ImageKey = "gear.png"
        TreeNode14.Name = "nConfigCanal14"
        TreeNode14.SelectedImageKey = "gear.png"
        TreeNode14.Text = "Canal 14"
        TreeNode15.ImageKey = "gear.png"
        TreeNode15.Name = "nConfigCanal15"
        TreeNode15.SelectedImageKey = "gear.png"
        TreeNode15.Text = "Canal 15"
        TreeNode16.ImageKey = "gear.png"
        TreeNode16.Name = "nConfigCanal16"
        TreeNode16.SelectedImageKey = "gear.png"
        TreeNode16.Text = "Canal 16"
        TreeNode17.ImageKey = "Control Panel.ico"
        TreeNode17.Name = "nCConfig"
        TreeNode17.SelectedImageKey = "Control Panel.ico"
        TreeNode17.Text = "Configuração"
        TreeNode18.ImageKey = "W95MBX04.ICO"
        TreeNode18.Name = "nAlarmeSaida"
        TreeNode18.SelectedImageKey = "W95MBX04.ICO"
        TreeNode18.Text = "Alarmes Saída"
        TreeNode19.ImageKey = "PEARL.ico"
        TreeNode19.Name = "nAlarmeStatus"
        TreeNode19.SelectedImageKey = "PEARL.ico"
        TreeNode19.Text = "Alarme Status"
        TreeNode20.ImageKey = "computer_32.png"
        TreeNode20.Name = "nMonitoringModbus"
        TreeNode20.SelectedImageKey = "computer_32.png"
        TreeNode20.Text = "Monitoração"
        TreeNode21.ImageKey = "oszillograph.png"
        TreeNode21.Name = "nGrafico"
        TreeNode21.SelectedImageKey = "oszillograph.png"
        TreeNode21.Text = "Trend"
        TreeNode22.ImageKey = "NET10A.ICO"
        TreeNode22.Name = "nCommunication"
        TreeNode22.SelectedImageKey = "NET10A.ICO"
        TreeNode22.Text = "Comunicação"
        TreeNode23.ImageKey = "Control Panel3.ico"
        TreeNode23.Name = "nAnimation"
        TreeNode23.SelectedImageKey = "Control Panel3.ico"
        TreeNode23.Text = "Animação"
        TreeNode24.Checked = True
        TreeNode24.ImageKey = "PREVIOUS.ico"
        TreeNode24.Name = "WUC711"
        TreeNode24.SelectedImageKey = "PREVIOUS.ico"
        TreeNode24.StateImageKey = "(none)"
        TreeNode24.Text = "WUC711"
        Me.trwWUC711Config.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode24})
        Me.trwWUC711Config.SelectedImageIndex = 0
        Me.trwWUC711Config.Size = New System.Drawing.Size(256, 394)
        Me.trwWUC711Config.TabIndex = 1
        '
        'MnuWUC711_CopyPaste
        '
        Me.MnuWUC711_CopyPaste.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuCopiar, Me.MnuColar, Me.MnuColarTodos})
        Me.MnuWUC711_CopyPaste.Name = "ContextMenuStrip_CopyPaste"
        Me.MnuWUC711_CopyPaste.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MnuWUC711_CopyPaste.Size = New System.Drawing.Size(162, 70)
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
        'MnuWUC711_Animation
        '
        Me.MnuWUC711_Animation.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuNovo, Me.MnuEditar, Me.MnuDeletar, Me.MnuRun, Me.mnuParar})
        Me.MnuWUC711_Animation.Name = "ContextMenuStrip_CopyPaste"
        Me.MnuWUC711_Animation.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MnuWUC711_Animation.Size = New System.Drawing.Size(137, 114)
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
        'frmWUC711Explorer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(256, 394)
        Me.Controls.Add(Me.trwWUC711Config)
        Me.Name = "frmWUC711Explorer"
        Me.Text = "WUC711 Explorer"
        Me.MnuWUC711_CopyPaste.ResumeLayout(False)
        Me.MnuWUC711_Animation.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
