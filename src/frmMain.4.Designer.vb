Partial Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code"
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.mnuFileSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHistoryFilePath0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHistoryFilePath1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHistoryFilePath2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHistoryFilePath3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SepHistoryFilePath3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuComunicacao = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMonitoracao = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuConfiguracao = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTestComm = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuConversorConfiguracao = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuGrafico = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuMonitAlarms = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuGoOnline = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuDownload = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuADLogger = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuCalibracao = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEquipamento = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuGateway = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPreferencia = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuLangPortuguese = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLangEnglish = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RedoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileHorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuWebBrowser = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbToolBar = New System.Windows.Forms.ToolStrip()
        Me._tbToolBar_New = New System.Windows.Forms.ToolStripButton()
        Me._tbToolBar_Open = New System.Windows.Forms.ToolStripButton()
        Me._tbToolBar_Save = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me._tbToolBar_Print = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me._tbToolBar_Online = New System.Windows.Forms.ToolStripButton()
        Me._tbToolBar_Download = New System.Windows.Forms.ToolStripButton()
        Me._tbToolBar_Configuracao = New System.Windows.Forms.ToolStripButton()
        Me._tbToolBar_Grafico = New System.Windows.Forms.ToolStripButton()
        Me._tbToolBar_Gateway = New System.Windows.Forms.ToolStripButton()
        Me._tbToolBar_Monitoracao = New System.Windows.Forms.ToolStripButton()
        Me._tbToolBar_Exportar = New System.Windows.Forms.ToolStripButton()
        Me._tbToolBar_Help = New System.Windows.Forms.ToolStripButton()
        Me._tbToolBar_Web = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.sbStatusBar = New System.Windows.Forms.StatusStrip()
        Me.stBarLblFenbenix = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sbStatusBar_Panel3 = New System.Windows.Forms.ToolStripProgressBar()
        Me.stBarTitle = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stBarLblStatusIDEquip = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stBarLblEquip = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stBarLblOnOff = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stBarLblStatusFileModify = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stBarLblStatusTypeComm = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sbarLbl_Rx = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sbarLbl_Tx = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stBarLblStatusBetaVersion = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dlgCommonDialogSave = New System.Windows.Forms.SaveFileDialog()
        Me.dlgCommonDialogOpen = New System.Windows.Forms.OpenFileDialog()
        Me.dlgCommonDialogPrint = New System.Windows.Forms.PrintDialog()
        Me.imlToolbarIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.tmrOnLineComm = New System.Windows.Forms.Timer(Me.components)
        Me.tmrFormShow = New System.Windows.Forms.Timer(Me.components)
        Me.tmrReadModbusTable = New System.Windows.Forms.Timer(Me.components)
        Me.bgwThread_Comm_1B = New System.ComponentModel.BackgroundWorker()
        Me.bgwThread_Comm_11 = New System.ComponentModel.BackgroundWorker()
        Me.bgwThread_Comm_03 = New System.ComponentModel.BackgroundWorker()
        Me.bgwThread_Comm_03_WMP511 = New System.ComponentModel.BackgroundWorker()
        Me.bgwThread_Comm_Status_WED701 = New System.ComponentModel.BackgroundWorker()
        Me.bgwThread_Comm_Upload_WED701 = New System.ComponentModel.BackgroundWorker()
        Me.MenuStrip.SuspendLayout()
        Me.tbToolBar.SuspendLayout()
        Me.sbStatusBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuFileSaveAs
        '
        Me.mnuFileSaveAs.Name = "mnuFileSaveAs"
        Me.mnuFileSaveAs.Size = New System.Drawing.Size(146, 22)
        Me.mnuFileSaveAs.Text = "Save &As"
        '
        'MenuStrip
        '
        Me.MenuStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.ToolsMenu, Me.ViewMenu, Me.EditMenu, Me.WindowsMenu, Me.HelpMenu})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.MdiWindowListItem = Me.WindowsMenu
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip.Size = New System.Drawing.Size(960, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNew, Me.mnuFileOpen, Me.ToolStripSeparator3, Me.mnuFileSave, Me.mnuFileSaveAs, Me.ToolStripSeparator4, Me.mnuFilePrint, Me.mnuFileClose, Me.ToolStripSeparator5, Me.mnuHistoryFilePath0, Me.mnuHistoryFilePath1, Me.mnuHistoryFilePath2, Me.mnuHistoryFilePath3, Me.SepHistoryFilePath3, Me.mnuFileExit})
        Me.FileMenu.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(37, 20)
        Me.FileMenu.Text = "&File"
        '
        'mnuFileNew
        '
        Me.mnuFileNew.Image = CType(resources.GetObject("mnuFileNew.Image"), System.Drawing.Image)
        Me.mnuFileNew.ImageTransparentColor = System.Drawing.Color.Black
        Me.mnuFileNew.Name = "mnuFileNew"
        Me.mnuFileNew.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuFileNew.Size = New System.Drawing.Size(146, 22)
        Me.mnuFileNew.Text = "&New"
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Image = CType(resources.GetObject("mnuFileOpen.Image"), System.Drawing.Image)
        Me.mnuFileOpen.ImageTransparentColor = System.Drawing.Color.Black
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuFileOpen.Size = New System.Drawing.Size(146, 22)
        Me.mnuFileOpen.Text = "&Open"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(143, 6)
        '
        'mnuFileSave
        '
        Me.mnuFileSave.Image = CType(resources.GetObject("mnuFileSave.Image"), System.Drawing.Image)
        Me.mnuFileSave.ImageTransparentColor = System.Drawing.Color.Black
        Me.mnuFileSave.Name = "mnuFileSave"
        Me.mnuFileSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuFileSave.Size = New System.Drawing.Size(146, 22)
        Me.mnuFileSave.Text = "&Save"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(143, 6)
        '
        'mnuFilePrint
        '
        Me.mnuFilePrint.Image = CType(resources.GetObject("mnuFilePrint.Image"), System.Drawing.Image)
        Me.mnuFilePrint.ImageTransparentColor = System.Drawing.Color.Black
        Me.mnuFilePrint.Name = "mnuFilePrint"
        Me.mnuFilePrint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuFilePrint.Size = New System.Drawing.Size(146, 22)
        Me.mnuFilePrint.Text = "&Print"
        '
        'mnuFileClose
        '
        Me.mnuFileClose.ImageTransparentColor = System.Drawing.Color.Black
        Me.mnuFileClose.Name = "mnuFileClose"
        Me.mnuFileClose.Size = New System.Drawing.Size(146, 22)
        Me.mnuFileClose.Text = "&Close"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(143, 6)
        '
        'mnuHistoryFilePath0
        '
        Me.mnuHistoryFilePath0.Name = "mnuHistoryFilePath0"
        Me.mnuHistoryFilePath0.Size = New System.Drawing.Size(146, 22)
        Me.mnuHistoryFilePath0.Text = "FilePath0"
        '
        'mnuHistoryFilePath1
        '
        Me.mnuHistoryFilePath1.Name = "mnuHistoryFilePath1"
        Me.mnuHistoryFilePath1.Size = New System.Drawing.Size(146, 22)
        Me.mnuHistoryFilePath1.Text = "FilePath1"
        '
        'mnuHistoryFilePath2
        '
        Me.mnuHistoryFilePath2.Name = "mnuHistoryFilePath2"
        Me.mnuHistoryFilePath2.Size = New System.Drawing.Size(146, 22)
        Me.mnuHistoryFilePath2.Text = "FilePath2"
        '
        'mnuHistoryFilePath3
        '
        Me.mnuHistoryFilePath3.Name = "mnuHistoryFilePath3"
        Me.mnuHistoryFilePath3.Size = New System.Drawing.Size(146, 22)
        Me.mnuHistoryFilePath3.Text = "FilePath3"
        '
        'SepHistoryFilePath3
        '
        Me.SepHistoryFilePath3.Name = "SepHistoryFilePath3"
        Me.SepHistoryFilePath3.Size = New System.Drawing.Size(143, 6)
        Me.SepHistoryFilePath3.Visible = False
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(146, 22)
        Me.mnuFileExit.Text = "E&xit"
        '
        'ToolsMenu
        '
        Me.ToolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuComunicacao, Me.ToolStripSeparator9, Me.mnuMonitoracao, Me.ToolStripSeparator10, Me.mnuConfiguracao, Me.ToolStripSeparator11, Me.mnuTestComm, Me.ToolStripSeparator12, Me.mnuConversorConfiguracao, Me.ToolStripSeparator8, Me.mnuGrafico, Me.ToolStripSeparator13, Me.mnuExport, Me.ToolStripSeparator14, Me.MnuMonitAlarms, Me.ToolStripSeparator16, Me.MnuGoOnline, Me.ToolStripSeparator17, Me.MnuDownload, Me.ToolStripSeparator19, Me.mnuADLogger, Me.ToolStripSeparator23, Me.MnuCalibracao, Me.ToolStripSeparator20, Me.mnuEquipamento, Me.ToolStripSeparator21, Me.MnuGateway, Me.ToolStripSeparator15, Me.mnuPreferencia, Me.ToolStripSeparator22, Me.mnuLangPortuguese, Me.mnuLangEnglish})
        Me.ToolsMenu.Name = "ToolsMenu"
        Me.ToolsMenu.Size = New System.Drawing.Size(46, 20)
        Me.ToolsMenu.Text = "&Tools"
        '
        'mnuComunicacao
        '
        Me.mnuComunicacao.Name = "mnuComunicacao"
        Me.mnuComunicacao.Size = New System.Drawing.Size(203, 22)
        Me.mnuComunicacao.Text = "&Communication"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(200, 6)
        '
        'mnuMonitoracao
        '
        Me.mnuMonitoracao.Name = "mnuMonitoracao"
        Me.mnuMonitoracao.Size = New System.Drawing.Size(203, 22)
        Me.mnuMonitoracao.Text = "&Monitoring"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(200, 6)
        '
        'mnuConfiguracao
        '
        Me.mnuConfiguracao.Name = "mnuConfiguracao"
        Me.mnuConfiguracao.Size = New System.Drawing.Size(203, 22)
        Me.mnuConfiguracao.Text = "C&onfiguration"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(200, 6)
        '
        'mnuTestComm
        '
        Me.mnuTestComm.Name = "mnuTestComm"
        Me.mnuTestComm.Size = New System.Drawing.Size(203, 22)
        Me.mnuTestComm.Text = "Communication &Test"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(200, 6)
        '
        'mnuConversorConfiguracao
        '
        Me.mnuConversorConfiguracao.Name = "mnuConversorConfiguracao"
        Me.mnuConversorConfiguracao.Size = New System.Drawing.Size(203, 22)
        Me.mnuConversorConfiguracao.Text = "Conversor Configuração"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(200, 6)
        '
        'mnuGrafico
        '
        Me.mnuGrafico.Name = "mnuGrafico"
        Me.mnuGrafico.Size = New System.Drawing.Size(203, 22)
        Me.mnuGrafico.Text = "&Graphics"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(200, 6)
        '
        'mnuExport
        '
        Me.mnuExport.Name = "mnuExport"
        Me.mnuExport.Size = New System.Drawing.Size(203, 22)
        Me.mnuExport.Text = "Exportar"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(200, 6)
        '
        'MnuMonitAlarms
        '
        Me.MnuMonitAlarms.Enabled = False
        Me.MnuMonitAlarms.Name = "MnuMonitAlarms"
        Me.MnuMonitAlarms.Size = New System.Drawing.Size(203, 22)
        Me.MnuMonitAlarms.Text = "Monitoring Alarms"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(200, 6)
        '
        'MnuGoOnline
        '
        Me.MnuGoOnline.Name = "MnuGoOnline"
        Me.MnuGoOnline.Size = New System.Drawing.Size(203, 22)
        Me.MnuGoOnline.Text = "Online"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(200, 6)
        '
        'MnuDownload
        '
        Me.MnuDownload.Name = "MnuDownload"
        Me.MnuDownload.Size = New System.Drawing.Size(203, 22)
        Me.MnuDownload.Text = "Download"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(200, 6)
        '
        'mnuADLogger
        '
        Me.mnuADLogger.Name = "mnuADLogger"
        Me.mnuADLogger.Size = New System.Drawing.Size(203, 22)
        Me.mnuADLogger.Text = "Gerenciador"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(200, 6)
        '
        'MnuCalibracao
        '
        Me.MnuCalibracao.Name = "MnuCalibracao"
        Me.MnuCalibracao.Size = New System.Drawing.Size(203, 22)
        Me.MnuCalibracao.Text = "Calibração"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(200, 6)
        '
        'mnuEquipamento
        '
        Me.mnuEquipamento.Name = "mnuEquipamento"
        Me.mnuEquipamento.Size = New System.Drawing.Size(203, 22)
        Me.mnuEquipamento.Text = "Equipamento"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(200, 6)
        '
        'MnuGateway
        '
        Me.MnuGateway.Name = "MnuGateway"
        Me.MnuGateway.Size = New System.Drawing.Size(203, 22)
        Me.MnuGateway.Text = "Gateway"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(200, 6)
        '
        'mnuPreferencia
        '
        Me.mnuPreferencia.Name = "mnuPreferencia"
        Me.mnuPreferencia.Size = New System.Drawing.Size(203, 22)
        Me.mnuPreferencia.Text = "Preferência"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(200, 6)
        '
        'mnuLangPortuguese
        '
        Me.mnuLangPortuguese.Enabled = False
        Me.mnuLangPortuguese.Name = "mnuLangPortuguese"
        Me.mnuLangPortuguese.Size = New System.Drawing.Size(203, 22)
        Me.mnuLangPortuguese.Text = "Portuguese"
        '
        'mnuLangEnglish
        '
        Me.mnuLangEnglish.Name = "mnuLangEnglish"
        Me.mnuLangEnglish.Size = New System.Drawing.Size(203, 22)
        Me.mnuLangEnglish.Text = "English"
        '
        'ViewMenu
        '
        Me.ViewMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolBarToolStripMenuItem, Me.StatusBarToolStripMenuItem})
        Me.ViewMenu.Name = "ViewMenu"
        Me.ViewMenu.Size = New System.Drawing.Size(44, 20)
        Me.ViewMenu.Text = "&View"
        '
        'ToolBarToolStripMenuItem
        '
        Me.ToolBarToolStripMenuItem.Checked = True
        Me.ToolBarToolStripMenuItem.CheckOnClick = True
        Me.ToolBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolBarToolStripMenuItem.Name = "ToolBarToolStripMenuItem"
        Me.ToolBarToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.ToolBarToolStripMenuItem.Text = "&Toolbar"
        '
        'StatusBarToolStripMenuItem
        '
        Me.StatusBarToolStripMenuItem.Checked = True
        Me.StatusBarToolStripMenuItem.CheckOnClick = True
        Me.StatusBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.StatusBarToolStripMenuItem.Name = "StatusBarToolStripMenuItem"
        Me.StatusBarToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.StatusBarToolStripMenuItem.Text = "&Status Bar"
        '
        'EditMenu
        '
        Me.EditMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem, Me.RedoToolStripMenuItem, Me.ToolStripSeparator6, Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.ToolStripSeparator7, Me.SelectAllToolStripMenuItem})
        Me.EditMenu.Name = "EditMenu"
        Me.EditMenu.Size = New System.Drawing.Size(39, 20)
        Me.EditMenu.Text = "&Edit"
        Me.EditMenu.Visible = False
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Image = CType(resources.GetObject("UndoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UndoToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.UndoToolStripMenuItem.Text = "&Undo"
        '
        'RedoToolStripMenuItem
        '
        Me.RedoToolStripMenuItem.Image = CType(resources.GetObject("RedoToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RedoToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.RedoToolStripMenuItem.Name = "RedoToolStripMenuItem"
        Me.RedoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.RedoToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.RedoToolStripMenuItem.Text = "&Redo"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(161, 6)
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Image = CType(resources.GetObject("CutToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CutToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.CutToolStripMenuItem.Text = "Cu&t"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Image = CType(resources.GetObject("CopyToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopyToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.CopyToolStripMenuItem.Text = "&Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Image = CType(resources.GetObject("PasteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PasteToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.PasteToolStripMenuItem.Text = "&Paste"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(161, 6)
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.SelectAllToolStripMenuItem.Text = "Select &All"
        '
        'WindowsMenu
        '
        Me.WindowsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CascadeToolStripMenuItem, Me.TileVerticalToolStripMenuItem, Me.TileHorizontalToolStripMenuItem, Me.CloseAllToolStripMenuItem})
        Me.WindowsMenu.Name = "WindowsMenu"
        Me.WindowsMenu.Size = New System.Drawing.Size(68, 20)
        Me.WindowsMenu.Text = "&Windows"
        '
        'CascadeToolStripMenuItem
        '
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        Me.CascadeToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.CascadeToolStripMenuItem.Text = "&Cascade"
        '
        'TileVerticalToolStripMenuItem
        '
        Me.TileVerticalToolStripMenuItem.Name = "TileVerticalToolStripMenuItem"
        Me.TileVerticalToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.TileVerticalToolStripMenuItem.Text = "Tile &Vertical"
        '
        'TileHorizontalToolStripMenuItem
        '
        Me.TileHorizontalToolStripMenuItem.Name = "TileHorizontalToolStripMenuItem"
        Me.TileHorizontalToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.TileHorizontalToolStripMenuItem.Text = "Tile &Horizontal"
        '
        'CloseAllToolStripMenuItem
        '
        Me.CloseAllToolStripMenuItem.Name = "CloseAllToolStripMenuItem"
        Me.CloseAllToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.CloseAllToolStripMenuItem.Text = "C&lose All"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem, Me.ToolStripSeparator18, Me.mnuWebBrowser})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(44, 20)
        Me.HelpMenu.Text = "&Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.AboutToolStripMenuItem.Text = "&About"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(163, 6)
        '
        'mnuWebBrowser
        '
        Me.mnuWebBrowser.Name = "mnuWebBrowser"
        Me.mnuWebBrowser.Size = New System.Drawing.Size(166, 22)
        Me.mnuWebBrowser.Text = "Fenbenix Web Site"
        '
        'tbToolBar
        '
        Me.tbToolBar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tbToolBar.ImageScalingSize = New System.Drawing.Size(30, 30)
        Me.tbToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._tbToolBar_New, Me._tbToolBar_Open, Me._tbToolBar_Save, Me.ToolStripSeparator1, Me._tbToolBar_Print, Me.ToolStripSeparator2, Me._tbToolBar_Online, Me._tbToolBar_Download, Me._tbToolBar_Configuracao, Me._tbToolBar_Grafico, Me._tbToolBar_Gateway, Me._tbToolBar_Monitoracao, Me._tbToolBar_Exportar, Me._tbToolBar_Help, Me._tbToolBar_Web, Me.ToolStripButton1})
        Me.tbToolBar.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tbToolBar.Location = New System.Drawing.Point(0, 24)
        Me.tbToolBar.Name = "tbToolBar"
        Me.tbToolBar.Padding = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.tbToolBar.Size = New System.Drawing.Size(960, 47)
        Me.tbToolBar.TabIndex = 6
        Me.tbToolBar.Text = "ToolStrip"
        '
        '_tbToolBar_New
        '
        Me._tbToolBar_New.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolBar_New.Image = CType(resources.GetObject("_tbToolBar_New.Image"), System.Drawing.Image)
        Me._tbToolBar_New.ImageTransparentColor = System.Drawing.Color.Black
        Me._tbToolBar_New.Name = "_tbToolBar_New"
        Me._tbToolBar_New.Size = New System.Drawing.Size(34, 34)
        Me._tbToolBar_New.Text = "New"
        '
        '_tbToolBar_Open
        '
        Me._tbToolBar_Open.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolBar_Open.Image = CType(resources.GetObject("_tbToolBar_Open.Image"), System.Drawing.Image)
        Me._tbToolBar_Open.ImageTransparentColor = System.Drawing.Color.Black
        Me._tbToolBar_Open.Name = "_tbToolBar_Open"
        Me._tbToolBar_Open.Size = New System.Drawing.Size(34, 34)
        Me._tbToolBar_Open.Text = "Open"
        '
        '_tbToolBar_Save
        '
        Me._tbToolBar_Save.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolBar_Save.Image = CType(resources.GetObject("_tbToolBar_Save.Image"), System.Drawing.Image)
        Me._tbToolBar_Save.ImageTransparentColor = System.Drawing.Color.Black
        Me._tbToolBar_Save.Name = "_tbToolBar_Save"
        Me._tbToolBar_Save.Size = New System.Drawing.Size(34, 34)
        Me._tbToolBar_Save.Text = "Save"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 37)
        '
        '_tbToolBar_Print
        '
        Me._tbToolBar_Print.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolBar_Print.Image = CType(resources.GetObject("_tbToolBar_Print.Image"), System.Drawing.Image)
        Me._tbToolBar_Print.ImageTransparentColor = System.Drawing.Color.Black
        Me._tbToolBar_Print.Name = "_tbToolBar_Print"
        Me._tbToolBar_Print.Size = New System.Drawing.Size(34, 34)
        Me._tbToolBar_Print.Text = "Print"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 37)
        '
        '_tbToolBar_Online
        '
        Me._tbToolBar_Online.CheckOnClick = True
        Me._tbToolBar_Online.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolBar_Online.Image = CType(resources.GetObject("_tbToolBar_Online.Image"), System.Drawing.Image)
        Me._tbToolBar_Online.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._tbToolBar_Online.Name = "_tbToolBar_Online"
        Me._tbToolBar_Online.Size = New System.Drawing.Size(34, 34)
        Me._tbToolBar_Online.Text = "Online/Offline"
        '
        '_tbToolBar_Download
        '
        Me._tbToolBar_Download.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolBar_Download.Image = CType(resources.GetObject("_tbToolBar_Download.Image"), System.Drawing.Image)
        Me._tbToolBar_Download.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._tbToolBar_Download.Name = "_tbToolBar_Download"
        Me._tbToolBar_Download.Size = New System.Drawing.Size(34, 34)
        Me._tbToolBar_Download.Text = "Download Online"
        '
        '_tbToolBar_Configuracao
        '
        Me._tbToolBar_Configuracao.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolBar_Configuracao.Image = Global.Garravel.My.Resources.Resources.Customize
        Me._tbToolBar_Configuracao.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._tbToolBar_Configuracao.Name = "_tbToolBar_Configuracao"
        Me._tbToolBar_Configuracao.Size = New System.Drawing.Size(34, 34)
        Me._tbToolBar_Configuracao.Text = "Configuração"
        '
        '_tbToolBar_Grafico
        '
        Me._tbToolBar_Grafico.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolBar_Grafico.Image = CType(resources.GetObject("_tbToolBar_Grafico.Image"), System.Drawing.Image)
        Me._tbToolBar_Grafico.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._tbToolBar_Grafico.Name = "_tbToolBar_Grafico"
        Me._tbToolBar_Grafico.Size = New System.Drawing.Size(34, 34)
        Me._tbToolBar_Grafico.Text = "Trend"
        '
        '_tbToolBar_Gateway
        '
        Me._tbToolBar_Gateway.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolBar_Gateway.Image = CType(resources.GetObject("_tbToolBar_Gateway.Image"), System.Drawing.Image)
        Me._tbToolBar_Gateway.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._tbToolBar_Gateway.Name = "_tbToolBar_Gateway"
        Me._tbToolBar_Gateway.Size = New System.Drawing.Size(34, 34)
        Me._tbToolBar_Gateway.Text = "ToolStripButton2"
        Me._tbToolBar_Gateway.ToolTipText = "Gateway"
        '
        '_tbToolBar_Monitoracao
        '
        Me._tbToolBar_Monitoracao.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolBar_Monitoracao.Image = CType(resources.GetObject("_tbToolBar_Monitoracao.Image"), System.Drawing.Image)
        Me._tbToolBar_Monitoracao.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._tbToolBar_Monitoracao.Name = "_tbToolBar_Monitoracao"
        Me._tbToolBar_Monitoracao.Size = New System.Drawing.Size(34, 34)
        Me._tbToolBar_Monitoracao.Text = "Monitoração"
        '
        '_tbToolBar_Exportar
        '
        Me._tbToolBar_Exportar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolBar_Exportar.Image = CType(resources.GetObject("_tbToolBar_Exportar.Image"), System.Drawing.Image)
        Me._tbToolBar_Exportar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._tbToolBar_Exportar.Name = "_tbToolBar_Exportar"
        Me._tbToolBar_Exportar.Size = New System.Drawing.Size(34, 34)
        Me._tbToolBar_Exportar.Text = "Exportar "
        '
        '_tbToolBar_Help
        '
        Me._tbToolBar_Help.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolBar_Help.Image = CType(resources.GetObject("_tbToolBar_Help.Image"), System.Drawing.Image)
        Me._tbToolBar_Help.ImageTransparentColor = System.Drawing.Color.Black
        Me._tbToolBar_Help.Name = "_tbToolBar_Help"
        Me._tbToolBar_Help.Size = New System.Drawing.Size(34, 34)
        Me._tbToolBar_Help.Text = "Help"
        Me._tbToolBar_Help.Visible = False
        '
        '_tbToolBar_Web
        '
        Me._tbToolBar_Web.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me._tbToolBar_Web.Image = CType(resources.GetObject("_tbToolBar_Web.Image"), System.Drawing.Image)
        Me._tbToolBar_Web.ImageTransparentColor = System.Drawing.Color.Magenta
        Me._tbToolBar_Web.Name = "_tbToolBar_Web"
        Me._tbToolBar_Web.Size = New System.Drawing.Size(34, 34)
        Me._tbToolBar_Web.Text = "Fenbenix web site"
        Me._tbToolBar_Web.Visible = False
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(34, 34)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        Me.ToolStripButton1.Visible = False
        '
        'sbStatusBar
        '
        Me.sbStatusBar.AutoSize = False
        Me.sbStatusBar.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.sbStatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stBarLblFenbenix, Me.sbStatusBar_Panel3, Me.stBarTitle, Me.stBarLblStatusIDEquip, Me.stBarLblEquip, Me.stBarLblOnOff, Me.stBarLblStatusFileModify, Me.stBarLblStatusTypeComm, Me.sbarLbl_Rx, Me.sbarLbl_Tx, Me.stBarLblStatusBetaVersion})
        Me.sbStatusBar.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.sbStatusBar.Location = New System.Drawing.Point(0, 328)
        Me.sbStatusBar.Name = "sbStatusBar"
        Me.sbStatusBar.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.sbStatusBar.Size = New System.Drawing.Size(960, 24)
        Me.sbStatusBar.TabIndex = 11
        '
        'stBarLblFenbenix
        '
        Me.stBarLblFenbenix.AutoSize = False
        Me.stBarLblFenbenix.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stBarLblFenbenix.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBarLblFenbenix.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBarLblFenbenix.Margin = New System.Windows.Forms.Padding(0)
        Me.stBarLblFenbenix.Name = "stBarLblFenbenix"
        Me.stBarLblFenbenix.Size = New System.Drawing.Size(210, 19)
        Me.stBarLblFenbenix.Text = "Fenbenix Technology and Innovation"
        Me.stBarLblFenbenix.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sbStatusBar_Panel3
        '
        Me.sbStatusBar_Panel3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.sbStatusBar_Panel3.AutoSize = False
        Me.sbStatusBar_Panel3.Margin = New System.Windows.Forms.Padding(1, 0, 1, 0)
        Me.sbStatusBar_Panel3.Name = "sbStatusBar_Panel3"
        Me.sbStatusBar_Panel3.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.sbStatusBar_Panel3.Padding = New System.Windows.Forms.Padding(0, 0, 0, 4)
        Me.sbStatusBar_Panel3.Size = New System.Drawing.Size(150, 11)
        Me.sbStatusBar_Panel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'stBarTitle
        '
        Me.stBarTitle.AutoSize = False
        Me.stBarTitle.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stBarTitle.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBarTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBarTitle.Name = "stBarTitle"
        Me.stBarTitle.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.stBarTitle.Size = New System.Drawing.Size(150, 19)
        Me.stBarTitle.Text = "Nome Configuracao"
        '
        'stBarLblStatusIDEquip
        '
        Me.stBarLblStatusIDEquip.AutoSize = False
        Me.stBarLblStatusIDEquip.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stBarLblStatusIDEquip.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBarLblStatusIDEquip.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBarLblStatusIDEquip.Name = "stBarLblStatusIDEquip"
        Me.stBarLblStatusIDEquip.Size = New System.Drawing.Size(45, 19)
        Me.stBarLblStatusIDEquip.Spring = True
        Me.stBarLblStatusIDEquip.Text = "ID"
        '
        'stBarLblEquip
        '
        Me.stBarLblEquip.AutoSize = False
        Me.stBarLblEquip.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stBarLblEquip.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBarLblEquip.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBarLblEquip.Name = "stBarLblEquip"
        Me.stBarLblEquip.Size = New System.Drawing.Size(100, 19)
        Me.stBarLblEquip.Spring = True
        Me.stBarLblEquip.Text = "Equip"
        '
        'stBarLblOnOff
        '
        Me.stBarLblOnOff.AutoSize = False
        Me.stBarLblOnOff.BackColor = System.Drawing.SystemColors.Control
        Me.stBarLblOnOff.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stBarLblOnOff.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBarLblOnOff.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBarLblOnOff.Name = "stBarLblOnOff"
        Me.stBarLblOnOff.Size = New System.Drawing.Size(70, 19)
        Me.stBarLblOnOff.Spring = True
        Me.stBarLblOnOff.Text = "Offline"
        '
        'stBarLblStatusFileModify
        '
        Me.stBarLblStatusFileModify.AutoSize = False
        Me.stBarLblStatusFileModify.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stBarLblStatusFileModify.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBarLblStatusFileModify.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBarLblStatusFileModify.Name = "stBarLblStatusFileModify"
        Me.stBarLblStatusFileModify.Size = New System.Drawing.Size(80, 19)
        Me.stBarLblStatusFileModify.Text = "Modified"
        '
        'stBarLblStatusTypeComm
        '
        Me.stBarLblStatusTypeComm.AutoSize = False
        Me.stBarLblStatusTypeComm.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stBarLblStatusTypeComm.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBarLblStatusTypeComm.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBarLblStatusTypeComm.Name = "stBarLblStatusTypeComm"
        Me.stBarLblStatusTypeComm.Size = New System.Drawing.Size(63, 19)
        Me.stBarLblStatusTypeComm.Text = "SERIAL"
        '
        'sbarLbl_Rx
        '
        Me.sbarLbl_Rx.AutoSize = False
        Me.sbarLbl_Rx.BackColor = System.Drawing.Color.Transparent
        Me.sbarLbl_Rx.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.sbarLbl_Rx.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.sbarLbl_Rx.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sbarLbl_Rx.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.sbarLbl_Rx.Name = "sbarLbl_Rx"
        Me.sbarLbl_Rx.Size = New System.Drawing.Size(40, 19)
        Me.sbarLbl_Rx.Text = "Rx"
        '
        'sbarLbl_Tx
        '
        Me.sbarLbl_Tx.AutoSize = False
        Me.sbarLbl_Tx.BackColor = System.Drawing.Color.Transparent
        Me.sbarLbl_Tx.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.sbarLbl_Tx.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.sbarLbl_Tx.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sbarLbl_Tx.ImageTransparentColor = System.Drawing.Color.Transparent
        Me.sbarLbl_Tx.Name = "sbarLbl_Tx"
        Me.sbarLbl_Tx.Size = New System.Drawing.Size(40, 19)
        Me.sbarLbl_Tx.Text = "Tx"
        '
        'stBarLblStatusBetaVersion
        '
        Me.stBarLblStatusBetaVersion.AutoSize = False
        Me.stBarLblStatusBetaVersion.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBarLblStatusBetaVersion.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBarLblStatusBetaVersion.ForeColor = System.Drawing.Color.Red
        Me.stBarLblStatusBetaVersion.Name = "stBarLblStatusBetaVersion"
        Me.stBarLblStatusBetaVersion.Size = New System.Drawing.Size(77, 19)
        Me.stBarLblStatusBetaVersion.Text = "Versão BETA"
        '
        'imlToolbarIcons
        '
        Me.imlToolbarIcons.ImageStream = CType(resources.GetObject("imlToolbarIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlToolbarIcons.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.imlToolbarIcons.Images.SetKeyName(0, "New")
        Me.imlToolbarIcons.Images.SetKeyName(1, "Open")
        Me.imlToolbarIcons.Images.SetKeyName(2, "Save")
        Me.imlToolbarIcons.Images.SetKeyName(3, "Print")
        Me.imlToolbarIcons.Images.SetKeyName(4, "Cut")
        Me.imlToolbarIcons.Images.SetKeyName(5, "Paste")
        '
        'tmrOnLineComm
        '
        Me.tmrOnLineComm.Interval = 500
        '
        'bgwThread_Comm_1B
        '
        Me.bgwThread_Comm_1B.WorkerReportsProgress = True
        Me.bgwThread_Comm_1B.WorkerSupportsCancellation = True
        '
        'bgwThread_Comm_11
        '
        Me.bgwThread_Comm_11.WorkerReportsProgress = True
        Me.bgwThread_Comm_11.WorkerSupportsCancellation = True
        '
        'bgwThread_Comm_03
        '
        Me.bgwThread_Comm_03.WorkerReportsProgress = True
        Me.bgwThread_Comm_03.WorkerSupportsCancellation = True
        '
        'bgwThread_Comm_03_WMP511
        '
        Me.bgwThread_Comm_03_WMP511.WorkerReportsProgress = True
        Me.bgwThread_Comm_03_WMP511.WorkerSupportsCancellation = True
        '
        'bgwThread_Comm_Status_WED701
        '
        Me.bgwThread_Comm_Status_WED701.WorkerReportsProgress = True
        Me.bgwThread_Comm_Status_WED701.WorkerSupportsCancellation = True
        '
        'bgwThread_Comm_Upload_WED701
        '
        Me.bgwThread_Comm_Upload_WED701.WorkerReportsProgress = True
        Me.bgwThread_Comm_Upload_WED701.WorkerSupportsCancellation = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(960, 352)
        Me.Controls.Add(Me.sbStatusBar)
        Me.Controls.Add(Me.tbToolBar)
        Me.Controls.Add(Me.MenuStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Garravel - Current"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.tbToolBar.ResumeLayout(False)
        Me.tbToolBar.PerformLayout()
        Me.sbStatusBar.ResumeLayout(False)
        Me.sbStatusBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
