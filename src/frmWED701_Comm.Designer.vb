Partial Class frmWED701_Comm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWED701_Comm))
        Dim VBWidget22 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight()
        Dim VBBulb22 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb()
        Dim VBWidget23 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight()
        Dim VBBulb23 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb()
        Dim VBWidget24 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight()
        Dim VBBulb24 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb()
        Dim VBWidget25 As GraphicsServer.GSNet.Widgets.StopLight = New GraphicsServer.GSNet.Widgets.StopLight()
        Dim VBBulb25 As GraphicsServer.GSNet.Widgets.Bulb = New GraphicsServer.GSNet.Widgets.Bulb()
        Me.fraNetwork = New System.Windows.Forms.GroupBox()
        Me.cmdTesteConexao = New System.Windows.Forms.Button()
        Me.txtMask = New System.Windows.Forms.TextBox()
        Me.cmdComSettApply = New System.Windows.Forms.Button()
        Me.txtIPAddress = New System.Windows.Forms.TextBox()
        Me.lblMask = New System.Windows.Forms.Label()
        Me.lblIP = New System.Windows.Forms.Label()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.tabComm = New System.Windows.Forms.TabControl()
        Me.tabSetting = New System.Windows.Forms.TabPage()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtIPAtual = New System.Windows.Forms.TextBox()
        Me.tabDownUpl = New System.Windows.Forms.TabPage()
        Me.lblMsgDwlRegras = New System.Windows.Forms.Label()
        Me.progBar = New System.Windows.Forms.ProgressBar()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.picUplRegra4_Err = New System.Windows.Forms.PictureBox()
        Me.picUplRegra3_Err = New System.Windows.Forms.PictureBox()
        Me.picUplRegra2_Err = New System.Windows.Forms.PictureBox()
        Me.picUplRegra1_Err = New System.Windows.Forms.PictureBox()
        Me.picUplRegra4_OK = New System.Windows.Forms.PictureBox()
        Me.picUplRegra3_OK = New System.Windows.Forms.PictureBox()
        Me.picUplRegra2_OK = New System.Windows.Forms.PictureBox()
        Me.picUplRegra1_OK = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdUploadRegras = New System.Windows.Forms.Button()
        Me.gbDownload = New System.Windows.Forms.GroupBox()
        Me.picDwlRegra4_Err = New System.Windows.Forms.PictureBox()
        Me.picDwlRegra3_Err = New System.Windows.Forms.PictureBox()
        Me.picDwlRegra2_Err = New System.Windows.Forms.PictureBox()
        Me.picDwlRegra1_Err = New System.Windows.Forms.PictureBox()
        Me.picDwlRegra4_OK = New System.Windows.Forms.PictureBox()
        Me.picDwlRegra3_OK = New System.Windows.Forms.PictureBox()
        Me.picDwlRegra2_OK = New System.Windows.Forms.PictureBox()
        Me.picDwlRegra1_OK = New System.Windows.Forms.PictureBox()
        Me.chkRegra4 = New System.Windows.Forms.CheckBox()
        Me.chkRegra3 = New System.Windows.Forms.CheckBox()
        Me.chkRegra2 = New System.Windows.Forms.CheckBox()
        Me.chkRegra1 = New System.Windows.Forms.CheckBox()
        Me.cmdDownload = New System.Windows.Forms.Button()
        Me.tabIniPararAqui = New System.Windows.Forms.TabPage()
        Me.gdbStatusLogR4 = New System.Windows.Forms.GroupBox()
        Me.cmdAquiR4Parar = New System.Windows.Forms.Button()
        Me.lblStatusRegra4 = New System.Windows.Forms.Label()
        Me.cmdAquiR4Iniciar = New System.Windows.Forms.Button()
        Me.gbStatusR4 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetSRegra4 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gdbStatusLogR3 = New System.Windows.Forms.GroupBox()
        Me.cmdAquiR3Parar = New System.Windows.Forms.Button()
        Me.lblStatusRegra3 = New System.Windows.Forms.Label()
        Me.cmdAquiR3Iniciar = New System.Windows.Forms.Button()
        Me.gbStatusR3 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetSRegra3 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.gdbStatusLogR2 = New System.Windows.Forms.GroupBox()
        Me.lblStatusRegra2 = New System.Windows.Forms.Label()
        Me.cmdAquiR2Parar = New System.Windows.Forms.Button()
        Me.gbStatusR2 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetSRegra2 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.cmdAquiR2Iniciar = New System.Windows.Forms.Button()
        Me.gdbStatusLogR1 = New System.Windows.Forms.GroupBox()
        Me.cmdAquiR1Parar = New System.Windows.Forms.Button()
        Me.cmdAquiR1Iniciar = New System.Windows.Forms.Button()
        Me.lblStatusRegra1 = New System.Windows.Forms.Label()
        Me.gbStatusR1 = New System.Windows.Forms.GroupBox()
        Me.VbWidgetSRegra1 = New GraphicsServer.GSNet.Widgets.VBWidgetWin()
        Me.tabCommandos = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.cmdFormatarMem = New System.Windows.Forms.Button()
        Me.lblStatusFormat = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cmdLerVoltBat = New System.Windows.Forms.Button()
        Me.lblVoltsBat = New System.Windows.Forms.Label()
        Me.tabRelogio = New System.Windows.Forms.TabPage()
        Me.gbR1Data = New System.Windows.Forms.GroupBox()
        Me.cmdEnviarRelogio = New System.Windows.Forms.Button()
        Me.cmdRelogioPC = New System.Windows.Forms.Button()
        Me.dtpTimeRelogioPC = New System.Windows.Forms.DateTimePicker()
        Me.dtpDataRelogioPC = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.cmdLerDataHora = New System.Windows.Forms.Button()
        Me.lblDataHora = New System.Windows.Forms.Label()
        Me.tabExpMemoria = New System.Windows.Forms.TabPage()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtArquivoSelecionado = New System.Windows.Forms.TextBox()
        Me.cmbAbrir = New System.Windows.Forms.Button()
        Me.txtFileOpened = New System.Windows.Forms.TextBox()
        Me.cmdExplorarMem = New System.Windows.Forms.Button()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.tmrProgress = New System.Windows.Forms.Timer(Me.components)
        Me.SckUDP = New AxMSWinsockLib.AxWinsock()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ImageList3 = New System.Windows.Forms.ImageList(Me.components)
        Me.MnuWED701_Animation = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MnuBaixarFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuBaixarTodos = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuAbrirArqNotePad = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuDeletar = New System.Windows.Forms.ToolStripMenuItem()
        Me.bgwThread_Comm_Baixar_WED701 = New System.ComponentModel.BackgroundWorker()
        Me.fraNetwork.SuspendLayout()
        Me.tabComm.SuspendLayout()
        Me.tabSetting.SuspendLayout()
        Me.tabDownUpl.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.picUplRegra4_Err, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUplRegra3_Err, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUplRegra2_Err, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUplRegra1_Err, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUplRegra4_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUplRegra3_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUplRegra2_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picUplRegra1_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDownload.SuspendLayout()
        CType(Me.picDwlRegra4_Err, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDwlRegra3_Err, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDwlRegra2_Err, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDwlRegra1_Err, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDwlRegra4_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDwlRegra3_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDwlRegra2_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDwlRegra1_OK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabIniPararAqui.SuspendLayout()
        Me.gdbStatusLogR4.SuspendLayout()
        Me.gbStatusR4.SuspendLayout()
        CType(Me.VbWidgetSRegra4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gdbStatusLogR3.SuspendLayout()
        Me.gbStatusR3.SuspendLayout()
        CType(Me.VbWidgetSRegra3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gdbStatusLogR2.SuspendLayout()
        Me.gbStatusR2.SuspendLayout()
        CType(Me.VbWidgetSRegra2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gdbStatusLogR1.SuspendLayout()
        Me.gbStatusR1.SuspendLayout()
        CType(Me.VbWidgetSRegra1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCommandos.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.tabRelogio.SuspendLayout()
        Me.gbR1Data.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.tabExpMemoria.SuspendLayout()
        CType(Me.SckUDP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MnuWED701_Animation.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraNetwork
        '
        Me.fraNetwork.BackColor = System.Drawing.Color.Transparent
        Me.fraNetwork.Controls.Add(Me.cmdTesteConexao)
        Me.fraNetwork.Controls.Add(Me.txtMask)
        Me.fraNetwork.Controls.Add(Me.cmdComSettApply)
        Me.fraNetwork.Controls.Add(Me.txtIPAddress)
        Me.fraNetwork.Controls.Add(Me.lblMask)
        Me.fraNetwork.Controls.Add(Me.lblIP)
        Me.fraNetwork.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraNetwork.Location = New System.Drawing.Point(21, 22)
        Me.fraNetwork.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.fraNetwork.Name = "fraNetwork"
        Me.fraNetwork.Padding = New System.Windows.Forms.Padding(0)
        Me.fraNetwork.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraNetwork.Size = New System.Drawing.Size(428, 222)
        Me.fraNetwork.TabIndex = 10
        Me.fraNetwork.TabStop = False
        Me.fraNetwork.Text = "Network Settings"
        '
        'cmdTesteConexao
        '
        Me.cmdTesteConexao.Location = New System.Drawing.Point(167, 166)
        Me.cmdTesteConexao.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdTesteConexao.Name = "cmdTesteConexao"
        Me.cmdTesteConexao.Size = New System.Drawing.Size(141, 31)
        Me.cmdTesteConexao.TabIndex = 19
        Me.cmdTesteConexao.Text = "Teste Conexão"
        Me.cmdTesteConexao.UseVisualStyleBackColor = True
        '
        'txtMask
        '
        Me.txtMask.AcceptsReturn = True
        Me.txtMask.BackColor = System.Drawing.SystemColors.Window
        Me.txtMask.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMask.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMask.Location = New System.Drawing.Point(167, 117)
        Me.txtMask.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtMask.MaxLength = 0
        Me.txtMask.Name = "txtMask"
        Me.txtMask.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMask.Size = New System.Drawing.Size(140, 22)
        Me.txtMask.TabIndex = 18
        '
        'cmdComSettApply
        '
        Me.cmdComSettApply.Location = New System.Drawing.Point(328, 64)
        Me.cmdComSettApply.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdComSettApply.Name = "cmdComSettApply"
        Me.cmdComSettApply.Size = New System.Drawing.Size(76, 31)
        Me.cmdComSettApply.TabIndex = 13
        Me.cmdComSettApply.Text = "Aplicar"
        Me.cmdComSettApply.UseVisualStyleBackColor = True
        '
        'txtIPAddress
        '
        Me.txtIPAddress.AcceptsReturn = True
        Me.txtIPAddress.BackColor = System.Drawing.SystemColors.Window
        Me.txtIPAddress.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIPAddress.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIPAddress.Location = New System.Drawing.Point(167, 68)
        Me.txtIPAddress.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtIPAddress.MaxLength = 0
        Me.txtIPAddress.Name = "txtIPAddress"
        Me.txtIPAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIPAddress.Size = New System.Drawing.Size(140, 22)
        Me.txtIPAddress.TabIndex = 16
        '
        'lblMask
        '
        Me.lblMask.BackColor = System.Drawing.Color.Transparent
        Me.lblMask.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMask.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMask.Location = New System.Drawing.Point(27, 117)
        Me.lblMask.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMask.Name = "lblMask"
        Me.lblMask.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMask.Size = New System.Drawing.Size(108, 26)
        Me.lblMask.TabIndex = 17
        Me.lblMask.Text = "Mask:"
        '
        'lblIP
        '
        Me.lblIP.BackColor = System.Drawing.Color.Transparent
        Me.lblIP.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblIP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIP.Location = New System.Drawing.Point(27, 74)
        Me.lblIP.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblIP.Name = "lblIP"
        Me.lblIP.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblIP.Size = New System.Drawing.Size(115, 26)
        Me.lblIP.TabIndex = 15
        Me.lblIP.Text = "IP Address:"
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.Location = New System.Drawing.Point(577, 455)
        Me.cmdOk.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(120, 31)
        Me.cmdOk.TabIndex = 11
        Me.cmdOk.Text = "OK"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'tabComm
        '
        Me.tabComm.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabComm.Controls.Add(Me.tabSetting)
        Me.tabComm.Controls.Add(Me.tabDownUpl)
        Me.tabComm.Controls.Add(Me.tabIniPararAqui)
        Me.tabComm.Controls.Add(Me.tabCommandos)
        Me.tabComm.Controls.Add(Me.tabRelogio)
        Me.tabComm.Controls.Add(Me.tabExpMemoria)
        Me.tabComm.Location = New System.Drawing.Point(16, 15)
        Me.tabComm.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabComm.Name = "tabComm"
        Me.tabComm.SelectedIndex = 0
        Me.tabComm.Size = New System.Drawing.Size(687, 433)
        Me.tabComm.TabIndex = 12
        '
        'tabSetting
        '
        Me.tabSetting.Controls.Add(Me.Label6)
        Me.tabSetting.Controls.Add(Me.txtIPAtual)
        Me.tabSetting.Controls.Add(Me.fraNetwork)
        Me.tabSetting.Location = New System.Drawing.Point(4, 25)
        Me.tabSetting.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabSetting.Name = "tabSetting"
        Me.tabSetting.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabSetting.Size = New System.Drawing.Size(679, 404)
        Me.tabSetting.TabIndex = 0
        Me.tabSetting.Text = "Comm Settings"
        Me.tabSetting.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(21, 362)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 17)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "IP Atual:"
        '
        'txtIPAtual
        '
        Me.txtIPAtual.Location = New System.Drawing.Point(92, 358)
        Me.txtIPAtual.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtIPAtual.Name = "txtIPAtual"
        Me.txtIPAtual.ReadOnly = True
        Me.txtIPAtual.Size = New System.Drawing.Size(172, 22)
        Me.txtIPAtual.TabIndex = 20
        '
        'tabDownUpl
        '
        Me.tabDownUpl.Controls.Add(Me.lblMsgDwlRegras)
        Me.tabDownUpl.Controls.Add(Me.progBar)
        Me.tabDownUpl.Controls.Add(Me.GroupBox1)
        Me.tabDownUpl.Controls.Add(Me.gbDownload)
        Me.tabDownUpl.Location = New System.Drawing.Point(4, 25)
        Me.tabDownUpl.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabDownUpl.Name = "tabDownUpl"
        Me.tabDownUpl.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabDownUpl.Size = New System.Drawing.Size(679, 404)
        Me.tabDownUpl.TabIndex = 1
        Me.tabDownUpl.Text = "Download/Upload"
        Me.tabDownUpl.UseVisualStyleBackColor = True
        '
        'lblMsgDwlRegras
        '
        Me.lblMsgDwlRegras.Location = New System.Drawing.Point(27, 347)
        Me.lblMsgDwlRegras.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMsgDwlRegras.Name = "lblMsgDwlRegras"
        Me.lblMsgDwlRegras.Size = New System.Drawing.Size(449, 32)
        Me.lblMsgDwlRegras.TabIndex = 17
        Me.lblMsgDwlRegras.Text = "Mensagem"
        Me.lblMsgDwlRegras.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'progBar
        '
        Me.progBar.Location = New System.Drawing.Point(23, 305)
        Me.progBar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.progBar.Name = "progBar"
        Me.progBar.Size = New System.Drawing.Size(455, 28)
        Me.progBar.TabIndex = 16
        Me.progBar.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.picUplRegra4_Err)
        Me.GroupBox1.Controls.Add(Me.picUplRegra3_Err)
        Me.GroupBox1.Controls.Add(Me.picUplRegra2_Err)
        Me.GroupBox1.Controls.Add(Me.picUplRegra1_Err)
        Me.GroupBox1.Controls.Add(Me.picUplRegra4_OK)
        Me.GroupBox1.Controls.Add(Me.picUplRegra3_OK)
        Me.GroupBox1.Controls.Add(Me.picUplRegra2_OK)
        Me.GroupBox1.Controls.Add(Me.picUplRegra1_OK)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cmdUploadRegras)
        Me.GroupBox1.Location = New System.Drawing.Point(273, 26)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(204, 252)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Upload Regras"
        '
        'picUplRegra4_Err
        '
        Me.picUplRegra4_Err.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picUplRegra4_Err.Image = CType(resources.GetObject("picUplRegra4_Err.Image"), System.Drawing.Image)
        Me.picUplRegra4_Err.Location = New System.Drawing.Point(104, 154)
        Me.picUplRegra4_Err.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picUplRegra4_Err.Name = "picUplRegra4_Err"
        Me.picUplRegra4_Err.Size = New System.Drawing.Size(31, 26)
        Me.picUplRegra4_Err.TabIndex = 33
        Me.picUplRegra4_Err.TabStop = False
        '
        'picUplRegra3_Err
        '
        Me.picUplRegra3_Err.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picUplRegra3_Err.Image = CType(resources.GetObject("picUplRegra3_Err.Image"), System.Drawing.Image)
        Me.picUplRegra3_Err.Location = New System.Drawing.Point(104, 116)
        Me.picUplRegra3_Err.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picUplRegra3_Err.Name = "picUplRegra3_Err"
        Me.picUplRegra3_Err.Size = New System.Drawing.Size(31, 26)
        Me.picUplRegra3_Err.TabIndex = 32
        Me.picUplRegra3_Err.TabStop = False
        '
        'picUplRegra2_Err
        '
        Me.picUplRegra2_Err.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picUplRegra2_Err.Image = CType(resources.GetObject("picUplRegra2_Err.Image"), System.Drawing.Image)
        Me.picUplRegra2_Err.Location = New System.Drawing.Point(104, 75)
        Me.picUplRegra2_Err.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picUplRegra2_Err.Name = "picUplRegra2_Err"
        Me.picUplRegra2_Err.Size = New System.Drawing.Size(31, 26)
        Me.picUplRegra2_Err.TabIndex = 31
        Me.picUplRegra2_Err.TabStop = False
        '
        'picUplRegra1_Err
        '
        Me.picUplRegra1_Err.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picUplRegra1_Err.Image = CType(resources.GetObject("picUplRegra1_Err.Image"), System.Drawing.Image)
        Me.picUplRegra1_Err.Location = New System.Drawing.Point(104, 34)
        Me.picUplRegra1_Err.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picUplRegra1_Err.Name = "picUplRegra1_Err"
        Me.picUplRegra1_Err.Size = New System.Drawing.Size(31, 26)
        Me.picUplRegra1_Err.TabIndex = 30
        Me.picUplRegra1_Err.TabStop = False
        '
        'picUplRegra4_OK
        '
        Me.picUplRegra4_OK.Image = CType(resources.GetObject("picUplRegra4_OK.Image"), System.Drawing.Image)
        Me.picUplRegra4_OK.Location = New System.Drawing.Point(104, 154)
        Me.picUplRegra4_OK.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picUplRegra4_OK.Name = "picUplRegra4_OK"
        Me.picUplRegra4_OK.Size = New System.Drawing.Size(31, 26)
        Me.picUplRegra4_OK.TabIndex = 29
        Me.picUplRegra4_OK.TabStop = False
        '
        'picUplRegra3_OK
        '
        Me.picUplRegra3_OK.Image = CType(resources.GetObject("picUplRegra3_OK.Image"), System.Drawing.Image)
        Me.picUplRegra3_OK.Location = New System.Drawing.Point(104, 116)
        Me.picUplRegra3_OK.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picUplRegra3_OK.Name = "picUplRegra3_OK"
        Me.picUplRegra3_OK.Size = New System.Drawing.Size(31, 26)
        Me.picUplRegra3_OK.TabIndex = 28
        Me.picUplRegra3_OK.TabStop = False
        '
        'picUplRegra2_OK
        '
        Me.picUplRegra2_OK.Image = CType(resources.GetObject("picUplRegra2_OK.Image"), System.Drawing.Image)
        Me.picUplRegra2_OK.Location = New System.Drawing.Point(104, 75)
        Me.picUplRegra2_OK.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picUplRegra2_OK.Name = "picUplRegra2_OK"
        Me.picUplRegra2_OK.Size = New System.Drawing.Size(31, 26)
        Me.picUplRegra2_OK.TabIndex = 27
        Me.picUplRegra2_OK.TabStop = False
        '
        'picUplRegra1_OK
        '
        Me.picUplRegra1_OK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picUplRegra1_OK.Image = CType(resources.GetObject("picUplRegra1_OK.Image"), System.Drawing.Image)
        Me.picUplRegra1_OK.Location = New System.Drawing.Point(104, 34)
        Me.picUplRegra1_OK.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picUplRegra1_OK.Name = "picUplRegra1_OK"
        Me.picUplRegra1_OK.Size = New System.Drawing.Size(31, 26)
        Me.picUplRegra1_OK.TabIndex = 26
        Me.picUplRegra1_OK.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(21, 154)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 17)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Regra 4"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(21, 116)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 17)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Regra 3"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(21, 75)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 17)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Regra 2"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 38)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 17)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Regra 1"
        '
        'cmdUploadRegras
        '
        Me.cmdUploadRegras.Location = New System.Drawing.Point(39, 199)
        Me.cmdUploadRegras.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdUploadRegras.Name = "cmdUploadRegras"
        Me.cmdUploadRegras.Size = New System.Drawing.Size(120, 31)
        Me.cmdUploadRegras.TabIndex = 13
        Me.cmdUploadRegras.Text = "Upload"
        Me.cmdUploadRegras.UseVisualStyleBackColor = True
        '
        'gbDownload
        '
        Me.gbDownload.Controls.Add(Me.picDwlRegra4_Err)
        Me.gbDownload.Controls.Add(Me.picDwlRegra3_Err)
        Me.gbDownload.Controls.Add(Me.picDwlRegra2_Err)
        Me.gbDownload.Controls.Add(Me.picDwlRegra1_Err)
        Me.gbDownload.Controls.Add(Me.picDwlRegra4_OK)
        Me.gbDownload.Controls.Add(Me.picDwlRegra3_OK)
        Me.gbDownload.Controls.Add(Me.picDwlRegra2_OK)
        Me.gbDownload.Controls.Add(Me.picDwlRegra1_OK)
        Me.gbDownload.Controls.Add(Me.chkRegra4)
        Me.gbDownload.Controls.Add(Me.chkRegra3)
        Me.gbDownload.Controls.Add(Me.chkRegra2)
        Me.gbDownload.Controls.Add(Me.chkRegra1)
        Me.gbDownload.Controls.Add(Me.cmdDownload)
        Me.gbDownload.Location = New System.Drawing.Point(23, 26)
        Me.gbDownload.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbDownload.Name = "gbDownload"
        Me.gbDownload.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbDownload.Size = New System.Drawing.Size(228, 252)
        Me.gbDownload.TabIndex = 14
        Me.gbDownload.TabStop = False
        Me.gbDownload.Text = "Download Regras"
        '
        'picDwlRegra4_Err
        '
        Me.picDwlRegra4_Err.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picDwlRegra4_Err.Image = CType(resources.GetObject("picDwlRegra4_Err.Image"), System.Drawing.Image)
        Me.picDwlRegra4_Err.Location = New System.Drawing.Point(152, 154)
        Me.picDwlRegra4_Err.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picDwlRegra4_Err.Name = "picDwlRegra4_Err"
        Me.picDwlRegra4_Err.Size = New System.Drawing.Size(31, 26)
        Me.picDwlRegra4_Err.TabIndex = 25
        Me.picDwlRegra4_Err.TabStop = False
        '
        'picDwlRegra3_Err
        '
        Me.picDwlRegra3_Err.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picDwlRegra3_Err.Image = CType(resources.GetObject("picDwlRegra3_Err.Image"), System.Drawing.Image)
        Me.picDwlRegra3_Err.Location = New System.Drawing.Point(152, 116)
        Me.picDwlRegra3_Err.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picDwlRegra3_Err.Name = "picDwlRegra3_Err"
        Me.picDwlRegra3_Err.Size = New System.Drawing.Size(31, 26)
        Me.picDwlRegra3_Err.TabIndex = 24
        Me.picDwlRegra3_Err.TabStop = False
        '
        'picDwlRegra2_Err
        '
        Me.picDwlRegra2_Err.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picDwlRegra2_Err.Image = CType(resources.GetObject("picDwlRegra2_Err.Image"), System.Drawing.Image)
        Me.picDwlRegra2_Err.Location = New System.Drawing.Point(152, 75)
        Me.picDwlRegra2_Err.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picDwlRegra2_Err.Name = "picDwlRegra2_Err"
        Me.picDwlRegra2_Err.Size = New System.Drawing.Size(31, 26)
        Me.picDwlRegra2_Err.TabIndex = 23
        Me.picDwlRegra2_Err.TabStop = False
        '
        'picDwlRegra1_Err
        '
        Me.picDwlRegra1_Err.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picDwlRegra1_Err.Image = CType(resources.GetObject("picDwlRegra1_Err.Image"), System.Drawing.Image)
        Me.picDwlRegra1_Err.Location = New System.Drawing.Point(152, 34)
        Me.picDwlRegra1_Err.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picDwlRegra1_Err.Name = "picDwlRegra1_Err"
        Me.picDwlRegra1_Err.Size = New System.Drawing.Size(31, 26)
        Me.picDwlRegra1_Err.TabIndex = 22
        Me.picDwlRegra1_Err.TabStop = False
        '
        'picDwlRegra4_OK
        '
        Me.picDwlRegra4_OK.Image = CType(resources.GetObject("picDwlRegra4_OK.Image"), System.Drawing.Image)
        Me.picDwlRegra4_OK.Location = New System.Drawing.Point(152, 154)
        Me.picDwlRegra4_OK.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picDwlRegra4_OK.Name = "picDwlRegra4_OK"
        Me.picDwlRegra4_OK.Size = New System.Drawing.Size(31, 26)
        Me.picDwlRegra4_OK.TabIndex = 21
        Me.picDwlRegra4_OK.TabStop = False
        '
        'picDwlRegra3_OK
        '
        Me.picDwlRegra3_OK.Image = CType(resources.GetObject("picDwlRegra3_OK.Image"), System.Drawing.Image)
        Me.picDwlRegra3_OK.Location = New System.Drawing.Point(152, 116)
        Me.picDwlRegra3_OK.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picDwlRegra3_OK.Name = "picDwlRegra3_OK"
        Me.picDwlRegra3_OK.Size = New System.Drawing.Size(31, 26)
        Me.picDwlRegra3_OK.TabIndex = 20
        Me.picDwlRegra3_OK.TabStop = False
        '
        'picDwlRegra2_OK
        '
        Me.picDwlRegra2_OK.Image = CType(resources.GetObject("picDwlRegra2_OK.Image"), System.Drawing.Image)
        Me.picDwlRegra2_OK.Location = New System.Drawing.Point(152, 75)
        Me.picDwlRegra2_OK.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picDwlRegra2_OK.Name = "picDwlRegra2_OK"
        Me.picDwlRegra2_OK.Size = New System.Drawing.Size(31, 26)
        Me.picDwlRegra2_OK.TabIndex = 19
        Me.picDwlRegra2_OK.TabStop = False
        '
        'picDwlRegra1_OK
        '
        Me.picDwlRegra1_OK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picDwlRegra1_OK.Image = CType(resources.GetObject("picDwlRegra1_OK.Image"), System.Drawing.Image)
        Me.picDwlRegra1_OK.Location = New System.Drawing.Point(152, 34)
        Me.picDwlRegra1_OK.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.picDwlRegra1_OK.Name = "picDwlRegra1_OK"
        Me.picDwlRegra1_OK.Size = New System.Drawing.Size(31, 26)
        Me.picDwlRegra1_OK.TabIndex = 18
        Me.picDwlRegra1_OK.TabStop = False
        '
        'chkRegra4
        '
        Me.chkRegra4.AutoSize = True
        Me.chkRegra4.Checked = True
        Me.chkRegra4.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.chkRegra4.Enabled = False
        Me.chkRegra4.Location = New System.Drawing.Point(47, 159)
        Me.chkRegra4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkRegra4.Name = "chkRegra4"
        Me.chkRegra4.Size = New System.Drawing.Size(81, 21)
        Me.chkRegra4.TabIndex = 17
        Me.chkRegra4.Text = "Regra 4"
        Me.chkRegra4.UseVisualStyleBackColor = True
        '
        'chkRegra3
        '
        Me.chkRegra3.AutoSize = True
        Me.chkRegra3.Checked = True
        Me.chkRegra3.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.chkRegra3.Enabled = False
        Me.chkRegra3.Location = New System.Drawing.Point(47, 116)
        Me.chkRegra3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkRegra3.Name = "chkRegra3"
        Me.chkRegra3.Size = New System.Drawing.Size(81, 21)
        Me.chkRegra3.TabIndex = 16
        Me.chkRegra3.Text = "Regra 3"
        Me.chkRegra3.UseVisualStyleBackColor = True
        '
        'chkRegra2
        '
        Me.chkRegra2.AutoSize = True
        Me.chkRegra2.Checked = True
        Me.chkRegra2.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.chkRegra2.Enabled = False
        Me.chkRegra2.Location = New System.Drawing.Point(47, 75)
        Me.chkRegra2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkRegra2.Name = "chkRegra2"
        Me.chkRegra2.Size = New System.Drawing.Size(81, 21)
        Me.chkRegra2.TabIndex = 15
        Me.chkRegra2.Text = "Regra 2"
        Me.chkRegra2.UseVisualStyleBackColor = True
        '
        'chkRegra1
        '
        Me.chkRegra1.AutoSize = True
        Me.chkRegra1.Checked = True
        Me.chkRegra1.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.chkRegra1.Enabled = False
        Me.chkRegra1.Location = New System.Drawing.Point(47, 34)
        Me.chkRegra1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkRegra1.Name = "chkRegra1"
        Me.chkRegra1.Size = New System.Drawing.Size(81, 21)
        Me.chkRegra1.TabIndex = 14
        Me.chkRegra1.Text = "Regra 1"
        Me.chkRegra1.UseVisualStyleBackColor = False
        '
        'cmdDownload
        '
        Me.cmdDownload.Location = New System.Drawing.Point(47, 199)
        Me.cmdDownload.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdDownload.Name = "cmdDownload"
        Me.cmdDownload.Size = New System.Drawing.Size(120, 31)
        Me.cmdDownload.TabIndex = 13
        Me.cmdDownload.Text = "Download"
        Me.cmdDownload.UseVisualStyleBackColor = True
        '
        'tabIniPararAqui
        '
        Me.tabIniPararAqui.Controls.Add(Me.gdbStatusLogR4)
        Me.tabIniPararAqui.Controls.Add(Me.gdbStatusLogR3)
        Me.tabIniPararAqui.Controls.Add(Me.gdbStatusLogR2)
        Me.tabIniPararAqui.Controls.Add(Me.gdbStatusLogR1)
        Me.tabIniPararAqui.Location = New System.Drawing.Point(4, 25)
        Me.tabIniPararAqui.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabIniPararAqui.Name = "tabIniPararAqui"
        Me.tabIniPararAqui.Size = New System.Drawing.Size(679, 404)
        Me.tabIniPararAqui.TabIndex = 2
        Me.tabIniPararAqui.Text = "Iniciar/Parar Aquisição"
        Me.tabIniPararAqui.UseVisualStyleBackColor = True
        '
        'gdbStatusLogR4
        '
        Me.gdbStatusLogR4.Controls.Add(Me.cmdAquiR4Parar)
        Me.gdbStatusLogR4.Controls.Add(Me.lblStatusRegra4)
        Me.gdbStatusLogR4.Controls.Add(Me.cmdAquiR4Iniciar)
        Me.gdbStatusLogR4.Controls.Add(Me.gbStatusR4)
        Me.gdbStatusLogR4.Location = New System.Drawing.Point(277, 188)
        Me.gdbStatusLogR4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gdbStatusLogR4.Name = "gdbStatusLogR4"
        Me.gdbStatusLogR4.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gdbStatusLogR4.Size = New System.Drawing.Size(235, 165)
        Me.gdbStatusLogR4.TabIndex = 36
        Me.gdbStatusLogR4.TabStop = False
        Me.gdbStatusLogR4.Text = "Status Log Regra 4"
        '
        'cmdAquiR4Parar
        '
        Me.cmdAquiR4Parar.Location = New System.Drawing.Point(120, 89)
        Me.cmdAquiR4Parar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdAquiR4Parar.Name = "cmdAquiR4Parar"
        Me.cmdAquiR4Parar.Size = New System.Drawing.Size(81, 31)
        Me.cmdAquiR4Parar.TabIndex = 19
        Me.cmdAquiR4Parar.Text = "Parar"
        Me.cmdAquiR4Parar.UseVisualStyleBackColor = True
        '
        'lblStatusRegra4
        '
        Me.lblStatusRegra4.AutoSize = True
        Me.lblStatusRegra4.Location = New System.Drawing.Point(24, 130)
        Me.lblStatusRegra4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStatusRegra4.Name = "lblStatusRegra4"
        Me.lblStatusRegra4.Size = New System.Drawing.Size(51, 17)
        Me.lblStatusRegra4.TabIndex = 7
        Me.lblStatusRegra4.Text = "Label2"
        Me.lblStatusRegra4.Visible = False
        '
        'cmdAquiR4Iniciar
        '
        Me.cmdAquiR4Iniciar.Location = New System.Drawing.Point(120, 50)
        Me.cmdAquiR4Iniciar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdAquiR4Iniciar.Name = "cmdAquiR4Iniciar"
        Me.cmdAquiR4Iniciar.Size = New System.Drawing.Size(81, 31)
        Me.cmdAquiR4Iniciar.TabIndex = 18
        Me.cmdAquiR4Iniciar.Text = "Iniciar"
        Me.cmdAquiR4Iniciar.UseVisualStyleBackColor = True
        '
        'gbStatusR4
        '
        Me.gbStatusR4.Controls.Add(Me.VbWidgetSRegra4)
        Me.gbStatusR4.Location = New System.Drawing.Point(19, 43)
        Me.gbStatusR4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbStatusR4.Name = "gbStatusR4"
        Me.gbStatusR4.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbStatusR4.Size = New System.Drawing.Size(80, 76)
        Me.gbStatusR4.TabIndex = 5
        Me.gbStatusR4.TabStop = False
        '
        'VbWidgetSRegra4
        '
        Me.VbWidgetSRegra4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetSRegra4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetSRegra4.EnableCopyButton = False
        Me.VbWidgetSRegra4.Enabled = False
        Me.VbWidgetSRegra4.EnableDesignTimeDragResize = False
        Me.VbWidgetSRegra4.EnablePrintButton = False
        Me.VbWidgetSRegra4.EnableSaveButton = False
        Me.VbWidgetSRegra4.Location = New System.Drawing.Point(8, 16)
        Me.VbWidgetSRegra4.LockWidgetObjects = True
        Me.VbWidgetSRegra4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.VbWidgetSRegra4.Name = "VbWidgetSRegra4"
        Me.VbWidgetSRegra4.Size = New System.Drawing.Size(61, 53)
        Me.VbWidgetSRegra4.TabIndex = 2
        Me.VbWidgetSRegra4.Widget.Background.Transparency = 100
        VBWidget22.Background.Color = System.Drawing.Color.Transparent
        VBWidget22.Background.PatternBackgroundColor = System.Drawing.Color.Black
        VBWidget22.Background.PatternForegroundColor = System.Drawing.Color.Gold
        VBWidget22.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        VBWidget22.Background.Transparency = 100
        VBBulb22.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        VBBulb22.ActiveFill.Color = System.Drawing.Color.Red
        VBBulb22.ActiveFill.GradientEndColor = System.Drawing.Color.LimeGreen
        VBBulb22.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Diagonal
        VBBulb22.BulbName = "Stop"
        VBBulb22.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        VBBulb22.InactiveFill.Color = System.Drawing.Color.Gainsboro
        VBBulb22.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        VBBulb22.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Diagonal
        VBWidget22.BulbList.Add(VBBulb22)
        VBWidget22.DeviceName = "StopLight "
        VBWidget22.Location = New System.Drawing.Point(-18, -18)
        VBWidget22.MarginBottom = 20
        VBWidget22.MarginLeft = 20
        VBWidget22.MarginRight = 20
        VBWidget22.MarginTop = 20
        VBWidget22.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetSRegra4.Widget.DeviceList.Add(VBWidget22)
        Me.VbWidgetSRegra4.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gdbStatusLogR3
        '
        Me.gdbStatusLogR3.Controls.Add(Me.cmdAquiR3Parar)
        Me.gdbStatusLogR3.Controls.Add(Me.lblStatusRegra3)
        Me.gdbStatusLogR3.Controls.Add(Me.cmdAquiR3Iniciar)
        Me.gdbStatusLogR3.Controls.Add(Me.gbStatusR3)
        Me.gdbStatusLogR3.Location = New System.Drawing.Point(16, 188)
        Me.gdbStatusLogR3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gdbStatusLogR3.Name = "gdbStatusLogR3"
        Me.gdbStatusLogR3.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gdbStatusLogR3.Size = New System.Drawing.Size(253, 165)
        Me.gdbStatusLogR3.TabIndex = 35
        Me.gdbStatusLogR3.TabStop = False
        Me.gdbStatusLogR3.Text = "Status Log Regra 3"
        '
        'cmdAquiR3Parar
        '
        Me.cmdAquiR3Parar.Location = New System.Drawing.Point(144, 89)
        Me.cmdAquiR3Parar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdAquiR3Parar.Name = "cmdAquiR3Parar"
        Me.cmdAquiR3Parar.Size = New System.Drawing.Size(81, 31)
        Me.cmdAquiR3Parar.TabIndex = 21
        Me.cmdAquiR3Parar.Text = "Parar"
        Me.cmdAquiR3Parar.UseVisualStyleBackColor = True
        '
        'lblStatusRegra3
        '
        Me.lblStatusRegra3.AutoSize = True
        Me.lblStatusRegra3.Location = New System.Drawing.Point(24, 130)
        Me.lblStatusRegra3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStatusRegra3.Name = "lblStatusRegra3"
        Me.lblStatusRegra3.Size = New System.Drawing.Size(51, 17)
        Me.lblStatusRegra3.TabIndex = 7
        Me.lblStatusRegra3.Text = "Label1"
        Me.lblStatusRegra3.Visible = False
        '
        'cmdAquiR3Iniciar
        '
        Me.cmdAquiR3Iniciar.Location = New System.Drawing.Point(144, 50)
        Me.cmdAquiR3Iniciar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdAquiR3Iniciar.Name = "cmdAquiR3Iniciar"
        Me.cmdAquiR3Iniciar.Size = New System.Drawing.Size(81, 31)
        Me.cmdAquiR3Iniciar.TabIndex = 20
        Me.cmdAquiR3Iniciar.Text = "Iniciar"
        Me.cmdAquiR3Iniciar.UseVisualStyleBackColor = True
        '
        'gbStatusR3
        '
        Me.gbStatusR3.Controls.Add(Me.VbWidgetSRegra3)
        Me.gbStatusR3.Location = New System.Drawing.Point(20, 43)
        Me.gbStatusR3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbStatusR3.Name = "gbStatusR3"
        Me.gbStatusR3.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbStatusR3.Size = New System.Drawing.Size(80, 76)
        Me.gbStatusR3.TabIndex = 5
        Me.gbStatusR3.TabStop = False
        '
        'VbWidgetSRegra3
        '
        Me.VbWidgetSRegra3.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetSRegra3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetSRegra3.EnableCopyButton = False
        Me.VbWidgetSRegra3.Enabled = False
        Me.VbWidgetSRegra3.EnableDesignTimeDragResize = False
        Me.VbWidgetSRegra3.EnablePrintButton = False
        Me.VbWidgetSRegra3.EnableSaveButton = False
        Me.VbWidgetSRegra3.Location = New System.Drawing.Point(8, 16)
        Me.VbWidgetSRegra3.LockWidgetObjects = True
        Me.VbWidgetSRegra3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.VbWidgetSRegra3.Name = "VbWidgetSRegra3"
        Me.VbWidgetSRegra3.Size = New System.Drawing.Size(61, 53)
        Me.VbWidgetSRegra3.TabIndex = 2
        Me.VbWidgetSRegra3.Widget.Background.Transparency = 100
        VBWidget23.Background.Color = System.Drawing.Color.Transparent
        VBWidget23.Background.PatternBackgroundColor = System.Drawing.Color.Black
        VBWidget23.Background.PatternForegroundColor = System.Drawing.Color.Gold
        VBWidget23.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        VBWidget23.Background.Transparency = 100
        VBBulb23.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        VBBulb23.ActiveFill.Color = System.Drawing.Color.Red
        VBBulb23.ActiveFill.GradientEndColor = System.Drawing.Color.LimeGreen
        VBBulb23.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Diagonal
        VBBulb23.BulbName = "Stop"
        VBBulb23.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        VBBulb23.InactiveFill.Color = System.Drawing.Color.Gainsboro
        VBBulb23.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        VBBulb23.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Diagonal
        VBWidget23.BulbList.Add(VBBulb23)
        VBWidget23.DeviceName = "StopLight "
        VBWidget23.Location = New System.Drawing.Point(-18, -18)
        VBWidget23.MarginBottom = 20
        VBWidget23.MarginLeft = 20
        VBWidget23.MarginRight = 20
        VBWidget23.MarginTop = 20
        VBWidget23.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetSRegra3.Widget.DeviceList.Add(VBWidget23)
        Me.VbWidgetSRegra3.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'gdbStatusLogR2
        '
        Me.gdbStatusLogR2.Controls.Add(Me.lblStatusRegra2)
        Me.gdbStatusLogR2.Controls.Add(Me.cmdAquiR2Parar)
        Me.gdbStatusLogR2.Controls.Add(Me.gbStatusR2)
        Me.gdbStatusLogR2.Controls.Add(Me.cmdAquiR2Iniciar)
        Me.gdbStatusLogR2.Location = New System.Drawing.Point(276, 16)
        Me.gdbStatusLogR2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gdbStatusLogR2.Name = "gdbStatusLogR2"
        Me.gdbStatusLogR2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gdbStatusLogR2.Size = New System.Drawing.Size(236, 165)
        Me.gdbStatusLogR2.TabIndex = 34
        Me.gdbStatusLogR2.TabStop = False
        Me.gdbStatusLogR2.Text = "Status Log Regra 2"
        '
        'lblStatusRegra2
        '
        Me.lblStatusRegra2.AutoSize = True
        Me.lblStatusRegra2.Location = New System.Drawing.Point(24, 130)
        Me.lblStatusRegra2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStatusRegra2.Name = "lblStatusRegra2"
        Me.lblStatusRegra2.Size = New System.Drawing.Size(109, 17)
        Me.lblStatusRegra2.TabIndex = 7
        Me.lblStatusRegra2.Text = "lblStatusRegra2"
        Me.lblStatusRegra2.Visible = False
        '
        'cmdAquiR2Parar
        '
        Me.cmdAquiR2Parar.Location = New System.Drawing.Point(121, 69)
        Me.cmdAquiR2Parar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdAquiR2Parar.Name = "cmdAquiR2Parar"
        Me.cmdAquiR2Parar.Size = New System.Drawing.Size(81, 31)
        Me.cmdAquiR2Parar.TabIndex = 17
        Me.cmdAquiR2Parar.Text = "Parar"
        Me.cmdAquiR2Parar.UseVisualStyleBackColor = True
        '
        'gbStatusR2
        '
        Me.gbStatusR2.Controls.Add(Me.VbWidgetSRegra2)
        Me.gbStatusR2.Location = New System.Drawing.Point(20, 27)
        Me.gbStatusR2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbStatusR2.Name = "gbStatusR2"
        Me.gbStatusR2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbStatusR2.Size = New System.Drawing.Size(80, 76)
        Me.gbStatusR2.TabIndex = 5
        Me.gbStatusR2.TabStop = False
        '
        'VbWidgetSRegra2
        '
        Me.VbWidgetSRegra2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetSRegra2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetSRegra2.EnableCopyButton = False
        Me.VbWidgetSRegra2.Enabled = False
        Me.VbWidgetSRegra2.EnableDesignTimeDragResize = False
        Me.VbWidgetSRegra2.EnablePrintButton = False
        Me.VbWidgetSRegra2.EnableSaveButton = False
        Me.VbWidgetSRegra2.Location = New System.Drawing.Point(8, 16)
        Me.VbWidgetSRegra2.LockWidgetObjects = True
        Me.VbWidgetSRegra2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.VbWidgetSRegra2.Name = "VbWidgetSRegra2"
        Me.VbWidgetSRegra2.Size = New System.Drawing.Size(61, 53)
        Me.VbWidgetSRegra2.TabIndex = 2
        Me.VbWidgetSRegra2.Widget.Background.Transparency = 100
        VBWidget24.Background.Color = System.Drawing.Color.Transparent
        VBWidget24.Background.PatternBackgroundColor = System.Drawing.Color.Black
        VBWidget24.Background.PatternForegroundColor = System.Drawing.Color.Gold
        VBWidget24.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        VBWidget24.Background.Transparency = 100
        VBBulb24.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        VBBulb24.ActiveFill.Color = System.Drawing.Color.Red
        VBBulb24.ActiveFill.GradientEndColor = System.Drawing.Color.LimeGreen
        VBBulb24.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Diagonal
        VBBulb24.BulbName = "Stop"
        VBBulb24.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        VBBulb24.InactiveFill.Color = System.Drawing.Color.Gainsboro
        VBBulb24.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        VBBulb24.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Diagonal
        VBWidget24.BulbList.Add(VBBulb24)
        VBWidget24.DeviceName = "StopLight "
        VBWidget24.Location = New System.Drawing.Point(-18, -18)
        VBWidget24.MarginBottom = 20
        VBWidget24.MarginLeft = 20
        VBWidget24.MarginRight = 20
        VBWidget24.MarginTop = 20
        VBWidget24.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetSRegra2.Widget.DeviceList.Add(VBWidget24)
        Me.VbWidgetSRegra2.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'cmdAquiR2Iniciar
        '
        Me.cmdAquiR2Iniciar.Location = New System.Drawing.Point(121, 31)
        Me.cmdAquiR2Iniciar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdAquiR2Iniciar.Name = "cmdAquiR2Iniciar"
        Me.cmdAquiR2Iniciar.Size = New System.Drawing.Size(81, 31)
        Me.cmdAquiR2Iniciar.TabIndex = 16
        Me.cmdAquiR2Iniciar.Text = "Iniciar"
        Me.cmdAquiR2Iniciar.UseVisualStyleBackColor = True
        '
        'gdbStatusLogR1
        '
        Me.gdbStatusLogR1.Controls.Add(Me.cmdAquiR1Parar)
        Me.gdbStatusLogR1.Controls.Add(Me.cmdAquiR1Iniciar)
        Me.gdbStatusLogR1.Controls.Add(Me.lblStatusRegra1)
        Me.gdbStatusLogR1.Controls.Add(Me.gbStatusR1)
        Me.gdbStatusLogR1.Location = New System.Drawing.Point(16, 16)
        Me.gdbStatusLogR1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gdbStatusLogR1.Name = "gdbStatusLogR1"
        Me.gdbStatusLogR1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gdbStatusLogR1.Size = New System.Drawing.Size(253, 165)
        Me.gdbStatusLogR1.TabIndex = 33
        Me.gdbStatusLogR1.TabStop = False
        Me.gdbStatusLogR1.Text = "Status Log Regra 1"
        '
        'cmdAquiR1Parar
        '
        Me.cmdAquiR1Parar.Location = New System.Drawing.Point(144, 73)
        Me.cmdAquiR1Parar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdAquiR1Parar.Name = "cmdAquiR1Parar"
        Me.cmdAquiR1Parar.Size = New System.Drawing.Size(81, 31)
        Me.cmdAquiR1Parar.TabIndex = 15
        Me.cmdAquiR1Parar.Text = "Parar"
        Me.cmdAquiR1Parar.UseVisualStyleBackColor = True
        '
        'cmdAquiR1Iniciar
        '
        Me.cmdAquiR1Iniciar.Location = New System.Drawing.Point(144, 34)
        Me.cmdAquiR1Iniciar.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdAquiR1Iniciar.Name = "cmdAquiR1Iniciar"
        Me.cmdAquiR1Iniciar.Size = New System.Drawing.Size(81, 31)
        Me.cmdAquiR1Iniciar.TabIndex = 14
        Me.cmdAquiR1Iniciar.Text = "Iniciar"
        Me.cmdAquiR1Iniciar.UseVisualStyleBackColor = True
        '
        'lblStatusRegra1
        '
        Me.lblStatusRegra1.AutoSize = True
        Me.lblStatusRegra1.Location = New System.Drawing.Point(24, 123)
        Me.lblStatusRegra1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStatusRegra1.Name = "lblStatusRegra1"
        Me.lblStatusRegra1.Size = New System.Drawing.Size(109, 17)
        Me.lblStatusRegra1.TabIndex = 7
        Me.lblStatusRegra1.Text = "lblStatusRegra1"
        Me.lblStatusRegra1.Visible = False
        '
        'gbStatusR1
        '
        Me.gbStatusR1.Controls.Add(Me.VbWidgetSRegra1)
        Me.gbStatusR1.Location = New System.Drawing.Point(20, 27)
        Me.gbStatusR1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbStatusR1.Name = "gbStatusR1"
        Me.gbStatusR1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbStatusR1.Size = New System.Drawing.Size(80, 76)
        Me.gbStatusR1.TabIndex = 5
        Me.gbStatusR1.TabStop = False
        '
        'VbWidgetSRegra1
        '
        Me.VbWidgetSRegra1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.VbWidgetSRegra1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.VbWidgetSRegra1.EnableCopyButton = False
        Me.VbWidgetSRegra1.Enabled = False
        Me.VbWidgetSRegra1.EnableDesignTimeDragResize = False
        Me.VbWidgetSRegra1.EnablePrintButton = False
        Me.VbWidgetSRegra1.EnableSaveButton = False
        Me.VbWidgetSRegra1.Location = New System.Drawing.Point(8, 16)
        Me.VbWidgetSRegra1.LockWidgetObjects = True
        Me.VbWidgetSRegra1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.VbWidgetSRegra1.Name = "VbWidgetSRegra1"
        Me.VbWidgetSRegra1.Size = New System.Drawing.Size(61, 53)
        Me.VbWidgetSRegra1.TabIndex = 2
        Me.VbWidgetSRegra1.Widget.Background.Transparency = 100
        VBWidget25.Background.Color = System.Drawing.Color.Transparent
        VBWidget25.Background.PatternBackgroundColor = System.Drawing.Color.Black
        VBWidget25.Background.PatternForegroundColor = System.Drawing.Color.Gold
        VBWidget25.Background.PatternStyle = System.Drawing.Drawing2D.HatchStyle.LargeConfetti
        VBWidget25.Background.Transparency = 100
        VBBulb25.ActiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        VBBulb25.ActiveFill.Color = System.Drawing.Color.Red
        VBBulb25.ActiveFill.GradientEndColor = System.Drawing.Color.LimeGreen
        VBBulb25.ActiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Diagonal
        VBBulb25.BulbName = "Stop"
        VBBulb25.InactiveFill.BackgroundType = GraphicsServer.GSNet.Charting.BackgroundType.GradientBackground
        VBBulb25.InactiveFill.Color = System.Drawing.Color.Gainsboro
        VBBulb25.InactiveFill.GradientEndColor = System.Drawing.Color.RosyBrown
        VBBulb25.InactiveFill.GradientStyle = GraphicsServer.GSNet.Charting.GradientType.Diagonal
        VBWidget25.BulbList.Add(VBBulb25)
        VBWidget25.DeviceName = "StopLight "
        VBWidget25.Location = New System.Drawing.Point(-18, -18)
        VBWidget25.MarginBottom = 20
        VBWidget25.MarginLeft = 20
        VBWidget25.MarginRight = 20
        VBWidget25.MarginTop = 20
        VBWidget25.Size = New System.Drawing.Size(79, 77)
        Me.VbWidgetSRegra1.Widget.DeviceList.Add(VBWidget25)
        Me.VbWidgetSRegra1.Widget.Size = New System.Drawing.Size(100, 100)
        '
        'tabCommandos
        '
        Me.tabCommandos.Controls.Add(Me.GroupBox7)
        Me.tabCommandos.Controls.Add(Me.GroupBox3)
        Me.tabCommandos.Location = New System.Drawing.Point(4, 25)
        Me.tabCommandos.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabCommandos.Name = "tabCommandos"
        Me.tabCommandos.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabCommandos.Size = New System.Drawing.Size(679, 404)
        Me.tabCommandos.TabIndex = 3
        Me.tabCommandos.Text = "Comandos"
        Me.tabCommandos.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.cmdFormatarMem)
        Me.GroupBox7.Controls.Add(Me.lblStatusFormat)
        Me.GroupBox7.Location = New System.Drawing.Point(21, 138)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox7.Size = New System.Drawing.Size(419, 92)
        Me.GroupBox7.TabIndex = 31
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Formatar Memória"
        '
        'cmdFormatarMem
        '
        Me.cmdFormatarMem.Location = New System.Drawing.Point(8, 36)
        Me.cmdFormatarMem.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdFormatarMem.Name = "cmdFormatarMem"
        Me.cmdFormatarMem.Size = New System.Drawing.Size(81, 31)
        Me.cmdFormatarMem.TabIndex = 14
        Me.cmdFormatarMem.Text = "Formatar"
        Me.cmdFormatarMem.UseVisualStyleBackColor = True
        '
        'lblStatusFormat
        '
        Me.lblStatusFormat.AutoSize = True
        Me.lblStatusFormat.Location = New System.Drawing.Point(109, 43)
        Me.lblStatusFormat.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStatusFormat.Name = "lblStatusFormat"
        Me.lblStatusFormat.Size = New System.Drawing.Size(48, 17)
        Me.lblStatusFormat.TabIndex = 7
        Me.lblStatusFormat.Text = "Status"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmdLerVoltBat)
        Me.GroupBox3.Controls.Add(Me.lblVoltsBat)
        Me.GroupBox3.Location = New System.Drawing.Point(21, 20)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox3.Size = New System.Drawing.Size(419, 92)
        Me.GroupBox3.TabIndex = 30
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Voltagem Bateria"
        '
        'cmdLerVoltBat
        '
        Me.cmdLerVoltBat.Location = New System.Drawing.Point(8, 36)
        Me.cmdLerVoltBat.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdLerVoltBat.Name = "cmdLerVoltBat"
        Me.cmdLerVoltBat.Size = New System.Drawing.Size(81, 31)
        Me.cmdLerVoltBat.TabIndex = 14
        Me.cmdLerVoltBat.Text = "Ler"
        Me.cmdLerVoltBat.UseVisualStyleBackColor = True
        '
        'lblVoltsBat
        '
        Me.lblVoltsBat.AutoSize = True
        Me.lblVoltsBat.Location = New System.Drawing.Point(109, 43)
        Me.lblVoltsBat.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVoltsBat.Name = "lblVoltsBat"
        Me.lblVoltsBat.Size = New System.Drawing.Size(92, 17)
        Me.lblVoltsBat.TabIndex = 7
        Me.lblVoltsBat.Text = "Voltagem Bat"
        '
        'tabRelogio
        '
        Me.tabRelogio.Controls.Add(Me.gbR1Data)
        Me.tabRelogio.Controls.Add(Me.GroupBox5)
        Me.tabRelogio.Location = New System.Drawing.Point(4, 25)
        Me.tabRelogio.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabRelogio.Name = "tabRelogio"
        Me.tabRelogio.Size = New System.Drawing.Size(679, 404)
        Me.tabRelogio.TabIndex = 4
        Me.tabRelogio.Text = "Relógio"
        Me.tabRelogio.UseVisualStyleBackColor = True
        '
        'gbR1Data
        '
        Me.gbR1Data.Controls.Add(Me.cmdEnviarRelogio)
        Me.gbR1Data.Controls.Add(Me.cmdRelogioPC)
        Me.gbR1Data.Controls.Add(Me.dtpTimeRelogioPC)
        Me.gbR1Data.Controls.Add(Me.dtpDataRelogioPC)
        Me.gbR1Data.Location = New System.Drawing.Point(17, 138)
        Me.gbR1Data.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbR1Data.Name = "gbR1Data"
        Me.gbR1Data.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.gbR1Data.Size = New System.Drawing.Size(481, 128)
        Me.gbR1Data.TabIndex = 41
        Me.gbR1Data.TabStop = False
        Me.gbR1Data.Text = "Calendário:"
        '
        'cmdEnviarRelogio
        '
        Me.cmdEnviarRelogio.Location = New System.Drawing.Point(316, 81)
        Me.cmdEnviarRelogio.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdEnviarRelogio.Name = "cmdEnviarRelogio"
        Me.cmdEnviarRelogio.Size = New System.Drawing.Size(132, 31)
        Me.cmdEnviarRelogio.TabIndex = 76
        Me.cmdEnviarRelogio.Text = "Enviar"
        Me.cmdEnviarRelogio.UseVisualStyleBackColor = True
        '
        'cmdRelogioPC
        '
        Me.cmdRelogioPC.Location = New System.Drawing.Point(23, 81)
        Me.cmdRelogioPC.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdRelogioPC.Name = "cmdRelogioPC"
        Me.cmdRelogioPC.Size = New System.Drawing.Size(132, 31)
        Me.cmdRelogioPC.TabIndex = 15
        Me.cmdRelogioPC.Text = "Relógio PC"
        Me.cmdRelogioPC.UseVisualStyleBackColor = True
        '
        'dtpTimeRelogioPC
        '
        Me.dtpTimeRelogioPC.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpTimeRelogioPC.Location = New System.Drawing.Point(285, 34)
        Me.dtpTimeRelogioPC.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dtpTimeRelogioPC.Name = "dtpTimeRelogioPC"
        Me.dtpTimeRelogioPC.ShowUpDown = True
        Me.dtpTimeRelogioPC.Size = New System.Drawing.Size(161, 22)
        Me.dtpTimeRelogioPC.TabIndex = 75
        '
        'dtpDataRelogioPC
        '
        Me.dtpDataRelogioPC.Location = New System.Drawing.Point(23, 34)
        Me.dtpDataRelogioPC.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dtpDataRelogioPC.Name = "dtpDataRelogioPC"
        Me.dtpDataRelogioPC.Size = New System.Drawing.Size(227, 22)
        Me.dtpDataRelogioPC.TabIndex = 39
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cmdLerDataHora)
        Me.GroupBox5.Controls.Add(Me.lblDataHora)
        Me.GroupBox5.Location = New System.Drawing.Point(17, 18)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox5.Size = New System.Drawing.Size(481, 92)
        Me.GroupBox5.TabIndex = 31
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Leitura Data/Hora"
        '
        'cmdLerDataHora
        '
        Me.cmdLerDataHora.Location = New System.Drawing.Point(23, 36)
        Me.cmdLerDataHora.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdLerDataHora.Name = "cmdLerDataHora"
        Me.cmdLerDataHora.Size = New System.Drawing.Size(81, 31)
        Me.cmdLerDataHora.TabIndex = 14
        Me.cmdLerDataHora.Text = "Ler"
        Me.cmdLerDataHora.UseVisualStyleBackColor = True
        '
        'lblDataHora
        '
        Me.lblDataHora.AutoSize = True
        Me.lblDataHora.Location = New System.Drawing.Point(112, 43)
        Me.lblDataHora.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDataHora.Name = "lblDataHora"
        Me.lblDataHora.Size = New System.Drawing.Size(71, 17)
        Me.lblDataHora.TabIndex = 7
        Me.lblDataHora.Text = "Data/hora"
        '
        'tabExpMemoria
        '
        Me.tabExpMemoria.Controls.Add(Me.Label5)
        Me.tabExpMemoria.Controls.Add(Me.txtArquivoSelecionado)
        Me.tabExpMemoria.Controls.Add(Me.cmbAbrir)
        Me.tabExpMemoria.Controls.Add(Me.txtFileOpened)
        Me.tabExpMemoria.Controls.Add(Me.cmdExplorarMem)
        Me.tabExpMemoria.Controls.Add(Me.ListView1)
        Me.tabExpMemoria.Location = New System.Drawing.Point(4, 25)
        Me.tabExpMemoria.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.tabExpMemoria.Name = "tabExpMemoria"
        Me.tabExpMemoria.Size = New System.Drawing.Size(679, 404)
        Me.tabExpMemoria.TabIndex = 5
        Me.tabExpMemoria.Text = "Explorar Memória"
        Me.tabExpMemoria.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(328, 370)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(140, 17)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Arquivo selecionado:"
        '
        'txtArquivoSelecionado
        '
        Me.txtArquivoSelecionado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtArquivoSelecionado.Location = New System.Drawing.Point(477, 367)
        Me.txtArquivoSelecionado.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtArquivoSelecionado.Name = "txtArquivoSelecionado"
        Me.txtArquivoSelecionado.ReadOnly = True
        Me.txtArquivoSelecionado.Size = New System.Drawing.Size(172, 22)
        Me.txtArquivoSelecionado.TabIndex = 18
        '
        'cmbAbrir
        '
        Me.cmbAbrir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbAbrir.Location = New System.Drawing.Point(519, 20)
        Me.cmbAbrir.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmbAbrir.Name = "cmbAbrir"
        Me.cmbAbrir.Size = New System.Drawing.Size(132, 31)
        Me.cmbAbrir.TabIndex = 16
        Me.cmbAbrir.Text = "Local"
        Me.cmbAbrir.UseVisualStyleBackColor = True
        '
        'txtFileOpened
        '
        Me.txtFileOpened.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFileOpened.Location = New System.Drawing.Point(33, 23)
        Me.txtFileOpened.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtFileOpened.Name = "txtFileOpened"
        Me.txtFileOpened.ReadOnly = True
        Me.txtFileOpened.Size = New System.Drawing.Size(476, 22)
        Me.txtFileOpened.TabIndex = 15
        '
        'cmdExplorarMem
        '
        Me.cmdExplorarMem.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdExplorarMem.Location = New System.Drawing.Point(520, 58)
        Me.cmdExplorarMem.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cmdExplorarMem.Name = "cmdExplorarMem"
        Me.cmdExplorarMem.Size = New System.Drawing.Size(129, 31)
        Me.cmdExplorarMem.TabIndex = 13
        Me.cmdExplorarMem.Text = "Ler Memória"
        Me.cmdExplorarMem.UseVisualStyleBackColor = True
        '
        'ListView1
        '
        Me.ListView1.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(33, 96)
        Me.ListView1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(616, 244)
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'SckUDP
        '
        Me.SckUDP.Enabled = True
        Me.SckUDP.Location = New System.Drawing.Point(15, 385)
        Me.SckUDP.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SckUDP.Name = "SckUDP"
        Me.SckUDP.OcxState = CType(resources.GetObject("SckUDP.OcxState"), System.Windows.Forms.AxHost.State)
        Me.SckUDP.Size = New System.Drawing.Size(35, 35)
        Me.SckUDP.TabIndex = 13
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "document.png")
        Me.ImageList1.Images.SetKeyName(1, "document_check.png")
        Me.ImageList1.Images.SetKeyName(2, "document_error.png")
        '
        'ImageList3
        '
        Me.ImageList3.ImageStream = CType(resources.GetObject("ImageList3.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList3.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList3.Images.SetKeyName(0, "text.ico")
        Me.ImageList3.Images.SetKeyName(1, "Cpu.ico")
        Me.ImageList3.Images.SetKeyName(2, "strategy_logo.gif")
        Me.ImageList3.Images.SetKeyName(3, "Compass ii.ico")
        Me.ImageList3.Images.SetKeyName(4, "computer_32.png")
        Me.ImageList3.Images.SetKeyName(5, "Control Panel.ico")
        Me.ImageList3.Images.SetKeyName(6, "Control Panel3.ico")
        Me.ImageList3.Images.SetKeyName(7, "Screen_tools.ico")
        Me.ImageList3.Images.SetKeyName(8, "Tools.ico")
        Me.ImageList3.Images.SetKeyName(9, "RELOAD.ico")
        Me.ImageList3.Images.SetKeyName(10, "SEARCH.ico")
        Me.ImageList3.Images.SetKeyName(11, "STOP.ico")
        Me.ImageList3.Images.SetKeyName(12, "PEARL.ico")
        Me.ImageList3.Images.SetKeyName(13, "PREFS.ico")
        Me.ImageList3.Images.SetKeyName(14, "PREVIOUS.ico")
        Me.ImageList3.Images.SetKeyName(15, "Conexao.ico")
        Me.ImageList3.Images.SetKeyName(16, "NET08.ICO")
        Me.ImageList3.Images.SetKeyName(17, "NET09B.ICO")
        Me.ImageList3.Images.SetKeyName(18, "NET10A.ICO")
        Me.ImageList3.Images.SetKeyName(19, "W95MBX04.ICO")
        Me.ImageList3.Images.SetKeyName(20, "INFO.ICO")
        '
        'MnuWED701_Animation
        '
        Me.MnuWED701_Animation.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MnuWED701_Animation.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuBaixarFile, Me.MnuBaixarTodos, Me.MnuAbrirArqNotePad, Me.MnuDeletar})
        Me.MnuWED701_Animation.Name = "ContextMenuStrip_CopyPaste"
        Me.MnuWED701_Animation.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.MnuWED701_Animation.Size = New System.Drawing.Size(309, 108)
        '
        'MnuBaixarFile
        '
        Me.MnuBaixarFile.Image = CType(resources.GetObject("MnuBaixarFile.Image"), System.Drawing.Image)
        Me.MnuBaixarFile.Name = "MnuBaixarFile"
        Me.MnuBaixarFile.Size = New System.Drawing.Size(308, 26)
        Me.MnuBaixarFile.Text = "Baixar Arquivo do WED701"
        Me.MnuBaixarFile.ToolTipText = "Baixar arquivo que esta no WED701."
        '
        'MnuBaixarTodos
        '
        Me.MnuBaixarTodos.Image = CType(resources.GetObject("MnuBaixarTodos.Image"), System.Drawing.Image)
        Me.MnuBaixarTodos.Name = "MnuBaixarTodos"
        Me.MnuBaixarTodos.Size = New System.Drawing.Size(308, 26)
        Me.MnuBaixarTodos.Text = "Baixar todos arquivos do WED701"
        Me.MnuBaixarTodos.ToolTipText = "Baixa todos os arquivos que estão no WED701."
        '
        'MnuAbrirArqNotePad
        '
        Me.MnuAbrirArqNotePad.Image = CType(resources.GetObject("MnuAbrirArqNotePad.Image"), System.Drawing.Image)
        Me.MnuAbrirArqNotePad.Name = "MnuAbrirArqNotePad"
        Me.MnuAbrirArqNotePad.Size = New System.Drawing.Size(308, 26)
        Me.MnuAbrirArqNotePad.Text = "Abrir Arquivo"
        Me.MnuAbrirArqNotePad.ToolTipText = "Abre arquivo gravado no PC."
        '
        'MnuDeletar
        '
        Me.MnuDeletar.Image = CType(resources.GetObject("MnuDeletar.Image"), System.Drawing.Image)
        Me.MnuDeletar.Name = "MnuDeletar"
        Me.MnuDeletar.Size = New System.Drawing.Size(308, 26)
        Me.MnuDeletar.Text = "Apagar Arquivo no WED701"
        Me.MnuDeletar.ToolTipText = "Apaga arquivo no WED701"
        '
        'bgwThread_Comm_Baixar_WED701
        '
        Me.bgwThread_Comm_Baixar_WED701.WorkerReportsProgress = True
        Me.bgwThread_Comm_Baixar_WED701.WorkerSupportsCancellation = True
        '
        'frmWED701_Comm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(712, 496)
        Me.Controls.Add(Me.SckUDP)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.tabComm)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmWED701_Comm"
        Me.Text = "Parâmetros comunicação"
        Me.fraNetwork.ResumeLayout(False)
        Me.fraNetwork.PerformLayout()
        Me.tabComm.ResumeLayout(False)
        Me.tabSetting.ResumeLayout(False)
        Me.tabSetting.PerformLayout()
        Me.tabDownUpl.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.picUplRegra4_Err, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUplRegra3_Err, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUplRegra2_Err, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUplRegra1_Err, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUplRegra4_OK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUplRegra3_OK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUplRegra2_OK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picUplRegra1_OK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDownload.ResumeLayout(False)
        Me.gbDownload.PerformLayout()
        CType(Me.picDwlRegra4_Err, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDwlRegra3_Err, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDwlRegra2_Err, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDwlRegra1_Err, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDwlRegra4_OK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDwlRegra3_OK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDwlRegra2_OK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDwlRegra1_OK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabIniPararAqui.ResumeLayout(False)
        Me.gdbStatusLogR4.ResumeLayout(False)
        Me.gdbStatusLogR4.PerformLayout()
        Me.gbStatusR4.ResumeLayout(False)
        CType(Me.VbWidgetSRegra4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gdbStatusLogR3.ResumeLayout(False)
        Me.gdbStatusLogR3.PerformLayout()
        Me.gbStatusR3.ResumeLayout(False)
        CType(Me.VbWidgetSRegra3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gdbStatusLogR2.ResumeLayout(False)
        Me.gdbStatusLogR2.PerformLayout()
        Me.gbStatusR2.ResumeLayout(False)
        CType(Me.VbWidgetSRegra2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gdbStatusLogR1.ResumeLayout(False)
        Me.gdbStatusLogR1.PerformLayout()
        Me.gbStatusR1.ResumeLayout(False)
        CType(Me.VbWidgetSRegra1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCommandos.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.tabRelogio.ResumeLayout(False)
        Me.gbR1Data.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.tabExpMemoria.ResumeLayout(False)
        Me.tabExpMemoria.PerformLayout()
        CType(Me.SckUDP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MnuWED701_Animation.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
