' Runs an MDI child window whose tree lists channel configuration, alarm, monitoring, chart,
' communication and animation-screen nodes, and routes each tree action either to another form or
' to the working database gdbTrab through DAO. Selection works in two steps. BeforeSelect saves
' the channel shown in frmWUC711AlarmeConfig while SelectedNode still points at the node being
' left. AfterSelect, or a left click on the node already selected, then loads the channel whose
' number is the node's Index plus 1. A right click builds one of two context menus: channel
' copy/paste, whose source channel is kept in fintCanalCopiadoWUC711 for the two paste functions,
' or the screen menu, whose actions keep the tree's screen nodes, the gstrucPropTela array and the
' TelasDef table aligned by index. Monitoring and communication nodes test bit 0 of
' gintOnLineStatus and, while it is set, only raise a global flag instead of opening a form.
Option Compare Text
Option Explicit On

Imports System.Management
Imports ClassCommandExecuter

Public Class frmWUC711Explorer
    ''' <summary>
    ''' Source channel for paste, stored 1-based (selected node Index + 1). The value 0 means no
    ''' channel has been copied yet. The right-click menu tests it against Nothing, which for a
    ''' Short is 0, to decide whether the paste items are enabled.
    ''' </summary>
    Private fintCanalCopiadoWUC711 As Short = 0

    Private Sub frmWUC711Explorer_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' On close, passes the configuration menu item and toolbar button to
        ' frmMain.sub_AjustaMenuToolBar with the same flag pattern that the communication branch
        ' uses for the online items.
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False)
    End Sub

    Private Sub frmWUC711Explorer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The tree is fully expanded before the first selection, so the node picked next is
        ' visible and the index paths below address existing children.
        Call trwWUC711Config.ExpandAll()
        Dim objEquipNode As TreeNode = trwWUC711Config.Nodes.Item(0)
        Dim intChildrenIndex As Integer = objEquipNode.GetNodeCount(True)
        ' Assigning SelectedNode raises BeforeSelect and AfterSelect, so this first grandchild of
        ' the root is handled exactly like a user selection. The tree must therefore have at least
        ' three levels when the form loads.
        trwWUC711Config.SelectedNode = trwWUC711Config.Nodes.Item(0).Nodes.Item(0).Nodes.Item(0)
        ' Whatever node was selected, the load ends with the alarm/config form open and showing
        ' its channel panel rather than its alarm panel.
        If MGE_CheckIsFormOpened("frmWUC711AlarmeConfig") = False Then
            frmWUC711AlarmeConfig.Show()
        Else
            frmWUC711AlarmeConfig.Focus()
        End If
        With frmWUC711AlarmeConfig
            .panelConfigCanal.Visible = True
            .panelAlarm.Visible = False
        End With

        ' Find with True searches every level for the key nAnimation, and only the first match
        ' receives the screen nodes.
        Dim objAnimNode As Object = trwWUC711Config.Nodes.Find("nAnimation", True)
        Dim tnAnimNode As TreeNode = objAnimNode(0)
        If IsNothing(tnAnimNode) = False Then
            ' Rows are read in ascending Indice so that each Add appends the node that the
            ' following line then addresses by Indice.
            Dim strSQLDB As String = "SELECT * FROM TelasDef Order by Indice ASC ;"
            Dim rdoRegistro As DAO.Recordset = gdbTrab.OpenRecordset(strSQLDB, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If rdoRegistro.EOF = True Then
            Else

                Do While rdoRegistro.EOF = False
                    Dim strTelaName As String = rdoRegistro.Fields("Nome").Value
                    Dim intIndice As Integer = rdoRegistro.Fields("Indice").Value
                    tnAnimNode.Nodes.Add(strTelaName)
                    ' The new node is addressed by its Indice, so Indice values must run 0, 1, 2
                    ' with no gaps and the node must start empty. For example, rows with Indice 0
                    ' and 1 give the second node the Name Tela_1, the key that the right-click
                    ' menu and the screen handlers recognise by its Tela prefix.
                    tnAnimNode.Nodes(intIndice).Name = "Tela_" & intIndice
                    rdoRegistro.MoveNext()
                Loop

            End If
            rdoRegistro.Close()
            tnAnimNode.ExpandAll()
        End If
        Call Sub_AtualizaArray()
    End Sub

    Private Sub trwWUC711Config_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trwWUC711Config.AfterSelect
        ' The channel number is derived from the node's position among its siblings. Index is
        ' zero-based, so 1 is added before the number is used.
        Dim intCurrentNodeChildrenIndex As Short = e.Node.Index
        Dim tnCurrentNodeParent As TreeNode = e.Node.Parent
        With frmWUC711AlarmeConfig
            ' Root nodes have no parent and fall through without any action.
            If IsNothing(tnCurrentNodeParent) = False Then
                ' A child of the channel group selects a channel. For example, the third child
                ' (Index 2) loads channel 3 into frmWUC711AlarmeConfig, which is shown first if it
                ' was closed.
                If tnCurrentNodeParent.Name = "nCConfig" Then
                    If MGE_CheckIsFormOpened(frmWUC711AlarmeConfig.Name) = False Then
                        frmWUC711AlarmeConfig.Show()
                    Else
                        frmWUC711AlarmeConfig.Focus()
                    End If
                    ' The panels are swapped and moved only when the channel panel is hidden, so a
                    ' channel-to-channel move keeps the current layout. lblMark marks the slot
                    ' that both panels share.
                    If .panelConfigCanal.Visible = False Then
                        .panelConfigCanal.Visible = True
                        .panelAlarm.Visible = False
                        .panelConfigCanal.Location = .lblMark.Location
                    End If

                    intCurrentNodeChildrenIndex = intCurrentNodeChildrenIndex + 1
                    ' A False result from the load is reported by a critical message box that
                    ' carries the channel number, and selection continues.
                    Dim blnResult As Boolean = frmWUC711AlarmeConfig.FunBlnGetBDDadosCanal(intCurrentNodeChildrenIndex)
                    If blnResult = False Then
                        MsgBox("Não foi possível salvar os dados do canal: " & intCurrentNodeChildrenIndex, MsgBoxStyle.Critical)
                    End If
                ElseIf e.Node.Name = "nCConfig" Then
                    If MGE_CheckIsFormOpened("frmWUC711AlarmeConfig") = False Then
                        frmWUC711AlarmeConfig.Show()
                    Else
                        frmWUC711AlarmeConfig.Focus()
                    End If
                    If .panelConfigCanal.Visible = False Then
                        .panelConfigCanal.Visible = True
                        .panelAlarm.Visible = False
                        .panelConfigCanal.Location = .lblMark.Location
                    End If

                    intCurrentNodeChildrenIndex = intCurrentNodeChildrenIndex + 1
                    Dim blnResult As Boolean = frmWUC711AlarmeConfig.FunBlnGetBDDadosCanal(intCurrentNodeChildrenIndex)
                    If blnResult = False Then
                        MsgBox("Não foi possível salvar os dados do canal: " & intCurrentNodeChildrenIndex, MsgBoxStyle.Critical)
                    End If
                ElseIf e.Node.Name = "nAlarmeSaida" Then
                    'Modificado em 06/10/2016 handle para canais da Garravel e wuc711
                    If MGE_CheckIsFormOpened("frmWUC711AlarmeConfig") = False Then
                        frmWUC711AlarmeConfig.Show()
                    Else
                        frmWUC711AlarmeConfig.Focus()
                    End If
                    ' The alarm panel takes the shared lblMark slot and the channel panel is
                    ' hidden, the reverse of the channel case.
                    If .panelAlarm.Visible = False Then
                        .panelAlarm.Location = .lblMark.Location
                        .panelAlarm.Visible = True
                        .panelConfigCanal.Visible = False
                    End If
                ElseIf e.Node.Name = "nAlarmeStatus" Then
                    If MGE_CheckIsFormOpened("frmMonit_Alarmes") = False Then
                        ' While bit 0 of gintOnLineStatus is set, this form is not opened here.
                        ' Only gblnShowfrmMonitoraAlarme is set, and the monitoring and chart
                        ' branches below follow the same rule with their own flags.
                        If (gintOnLineStatus And 1) <> 0 Then
                            gblnShowfrmMonitoraAlarme = True
                        Else
                            frmMonit_Alarmes.Show()
                        End If
                    Else
                        frmMonit_Alarmes.Focus()
                    End If
                ElseIf e.Node.Name = "nMonitoringModbus" Then
                    If MGE_CheckIsFormOpened("frmmonitoracao") = False Then
                        If (gintOnLineStatus And 1) <> 0 Then
                            gblnShowFormMonitoracao = True
                        Else
                            frmmonitoracao.Show()
                        End If
                    Else
                        frmmonitoracao.Focus()
                    End If
                ElseIf e.Node.Name = "nGrafico" Then
                    If MGE_CheckIsFormOpened("frmWUC711_Chart") = False Then
                        If (gintOnLineStatus And 1) <> 0 Then
                            gblnShowFormGrafico = True
                        Else
                            frmWUC711_Chart.Show()
                        End If
                    Else
                        frmWUC711_Chart.Focus()
                    End If
                ElseIf e.Node.Name = "nCommunication" Then
                    If MGE_CheckIsFormOpened("frmWUC711_Dwl_Up") = False Then
                        ' When the communication form is closed, a set bit 0 only raises its flag.
                        ' Otherwise frmOnline runs modally and the online menu and toolbar items
                        ' are adjusted through frmMain afterwards.
                        If (gintOnLineStatus And 1) <> 0 Then
                            gblnShowfrmWUC711_Dwl_Up = True
                        Else
                            frmOnline.ShowDialog()
                            Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                        End If
                    Else
                        ' When the communication form is already open, it is focused while bit 0
                        ' is set. Otherwise it is closed and the frmOnline dialog runs again.
                        If (gintOnLineStatus And 1) <> 0 Then
                            frmWUC711_Dwl_Up.Focus()
                        Else
                            frmWUC711_Dwl_Up.Close()
                            frmOnline.ShowDialog()
                            Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                        End If
                    End If
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' InitializeComponent must run first so that the designer controls and menu items exist before
    ''' they are used. The MDI parent is set before frmMain is shown.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Designer.
        InitializeComponent()
        Me.MdiParent = frmMain
        ' Add any initialization after the InitializeComponent() call.
        frmMain.Show()
        Call InicializaMenuPopUp()
    End Sub

    ''' <summary>
    ''' These handlers also carry Handles clauses, so one click reaches each of them through both
    ''' subscriptions. Copy writes the same values both times. The paste handlers act only while
    ''' their item is Checked and uncheck it before returning, so the second call does nothing.
    ''' </summary>
    Private Sub InicializaMenuPopUp()
        'Para configuração dos menus Popup do ToolStripMenu
        AddHandler MnuCopiar.Click, AddressOf MnuCopiar_Click
        AddHandler MnuColar.Click, AddressOf MnuColar_Click
        AddHandler MnuColarTodos.Click, AddressOf MnuColarTodos_Click
    End Sub

    ''' <summary>
    ''' BeforeSelect fires while SelectedNode is still the node being left, so this handler writes
    ''' that node's channel data back before AfterSelect loads the new one. Cancel is never set, so
    ''' the selection always goes ahead.
    ''' </summary>
    Private Sub trwWUC711Config_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwWUC711Config.BeforeSelect

        Dim tnNode As TreeNode = trwWUC711Config.SelectedNode

        If IsNothing(tnNode) Then
            Exit Sub
        End If

        Dim tnParent As TreeNode = tnNode.Parent
        Dim strNodeText As String = tnNode.Text

        ' First save: the channel number that frmWUC711AlarmeConfig itself holds in fintCanal,
        ' whatever the node being left is.
        If MGE_CheckIsFormOpened("frmWUC711AlarmeConfig") = True Then
            Dim intCanal As Integer = frmWUC711AlarmeConfig.fintCanal
            Dim blnResult As Boolean = frmWUC711AlarmeConfig.FunBlnSalvarBDDadosCanal(intCanal)
            If blnResult = False Then
                MsgBox("Não foi possível salvar os dados do canal: " & intCanal, MsgBoxStyle.Critical)
            End If
        End If

        With frmWUC711AlarmeConfig
            If IsNothing(tnParent) = False Then
                ' Second save, only when the node being left belongs to the channel group: that
                ' channel is stored again under its tree position, Index + 1.
                If (tnParent.Name = "nCConfig") Or (tnNode.Name = "nCConfig") Then
                    If MGE_CheckIsFormOpened("frmWUC711AlarmeConfig") Then
                        frmWUC711AlarmeConfig.Focus()
                        If .panelConfigCanal.Visible = False Then
                            .panelConfigCanal.Visible = True
                            .panelAlarm.Visible = False
                            .panelConfigCanal.Location = .lblMark.Location
                        End If

                        Dim intActual As Integer = tnNode.Index + 1
                        Dim blnResult As Boolean = frmWUC711AlarmeConfig.FunBlnSalvarBDDadosCanal(intActual)
                        If blnResult = False Then
                            MsgBox("Não foi possível salvar os dados do canal: " & intActual, MsgBoxStyle.Critical)
                        End If
                    Else
                        ' If the config form is closed, there is nothing on screen to save, so the
                        ' handler stops.
                        Exit Sub
                    End If
                End If
            End If
        End With
    End Sub

    Private Sub trwWUC711Config_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles trwWUC711Config.KeyDown
    End Sub

    ''' <summary>
    ''' NodeMouseClick fires for every click, including one on a node that is already selected, for
    ''' which no AfterSelect follows. The left-click path repeats AfterSelect's routing for that
    ''' case.
    ''' </summary>
    Private Sub trwWUC711Config_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwWUC711Config.NodeMouseClick

        ' SelectedNode can differ from e.Node here. Right-click actions work on SelectedNode,
        ' while left-click routing uses the clicked node.
        Dim tnNode As TreeNode = trwWUC711Config.SelectedNode

        Dim tnParent As TreeNode = tnNode.Parent
        Dim tnCurrentNode As TreeNode = e.Node
        Dim tnCurrentNodeParent As TreeNode = tnCurrentNode.Parent
        Dim intCurrentNodeChildrenIndex As Short = tnCurrentNode.Index
        Dim intCanal As Integer = 0

        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' A left click acts only when the clicked node has the same Name as the selected node.
            ' A click that changes selection is handled by AfterSelect instead. The test compares
            ' Names, not node references.
            If tnNode.Name <> tnCurrentNode.Name Then
                Exit Sub
            End If
            With frmWUC711AlarmeConfig
                If IsNothing(tnCurrentNodeParent) = False Then
                    If tnCurrentNodeParent.Name = "nCConfig" Then
                        If MGE_CheckIsFormOpened("frmWUC711AlarmeConfig") = False Then
                            frmWUC711AlarmeConfig.Show()
                        Else
                            frmWUC711AlarmeConfig.Focus()
                        End If
                        If .panelConfigCanal.Visible = False Then
                            .panelConfigCanal.Visible = True
                            .panelAlarm.Visible = False
                            .panelConfigCanal.Location = .lblMark.Location
                        End If

                        intCurrentNodeChildrenIndex = intCurrentNodeChildrenIndex + 1
                        Dim blnResult As Boolean = frmWUC711AlarmeConfig.FunBlnGetBDDadosCanal(intCurrentNodeChildrenIndex)
                        If blnResult = False Then
                            MsgBox("Não foi possível salvar os dados do canal: " & intCurrentNodeChildrenIndex, MsgBoxStyle.Critical)
                        End If
                    ElseIf tnCurrentNode.Name = "nCConfig" Then
                        If MGE_CheckIsFormOpened("frmWUC711AlarmeConfig") = False Then
                            frmWUC711AlarmeConfig.Show()
                        Else
                            frmWUC711AlarmeConfig.Focus()
                        End If
                        If .panelConfigCanal.Visible = False Then
                            .panelConfigCanal.Visible = True
                            .panelAlarm.Visible = False
                            .panelConfigCanal.Location = .lblMark.Location
                        End If

                        intCurrentNodeChildrenIndex = intCurrentNodeChildrenIndex + 1
                        Dim blnResult As Boolean = frmWUC711AlarmeConfig.FunBlnGetBDDadosCanal(intCurrentNodeChildrenIndex)
                        If blnResult = False Then
                            MsgBox("Não foi possível salvar os dados do canal: " & intCurrentNodeChildrenIndex, MsgBoxStyle.Critical)
                        End If
                    ElseIf tnCurrentNode.Name = "nAlarmeSaida" Then
                        If MGE_CheckIsFormOpened("frmWUC711AlarmeConfig") = False Then
                            frmWUC711AlarmeConfig.Show()
                        Else
                            frmWUC711AlarmeConfig.Focus()
                        End If
                        If .panelAlarm.Visible = False Then
                            .panelAlarm.Location = .lblMark.Location
                            .panelAlarm.Visible = True
                            .panelConfigCanal.Visible = False
                        End If
                    ElseIf tnCurrentNode.Name = "nAlarmeStatus" Then
                        If MGE_CheckIsFormOpened("frmMonit_Alarmes") = False Then
                            If (gintOnLineStatus And 1) <> 0 Then
                                gblnShowfrmMonitoraAlarme = True
                            Else
                                frmMonit_Alarmes.Show()
                            End If
                        Else
                            frmMonit_Alarmes.Focus()
                        End If
                    ElseIf tnCurrentNode.Name = "nMonitoringModbus" Then
                        If MGE_CheckIsFormOpened("frmmonitoracao") = False Then
                            If (gintOnLineStatus And 1) <> 0 Then
                                gblnShowFormMonitoracao = True
                            Else
                                frmmonitoracao.Show()
                            End If
                        Else
                            frmmonitoracao.Focus()
                        End If
                    ElseIf tnCurrentNode.Name = "nGrafico" Then
                        If MGE_CheckIsFormOpened("frmWUC711_Chart") = False Then
                            If (gintOnLineStatus And 1) <> 0 Then
                                gblnShowFormGrafico = True
                            Else
                                frmWUC711_Chart.Show()
                            End If
                        Else
                            frmWUC711_Chart.Focus()
                        End If
                    ElseIf tnCurrentNode.Name = "nCommunication" Then
                        If MGE_CheckIsFormOpened("frmWUC711_Dwl_Up") = False Then
                            If (gintOnLineStatus And 1) <> 0 Then
                                gblnShowfrmWUC711_Dwl_Up = True
                            Else
                                frmOnline.ShowDialog()
                                Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                            End If
                        Else
                            If (gintOnLineStatus And 1) <> 0 Then
                                frmWUC711_Dwl_Up.Focus()
                            Else
                                frmWUC711_Dwl_Up.Close()
                                frmOnline.ShowDialog()
                                Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                            End If
                        End If
                    End If
                End If
            End With
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            ' Right-click channel number, taken from the selected node: Index + 1. Copy, paste and
            ' save all refer to this number.
            Dim intCanal1 As Short = tnNode.Index
            intCanal1 = intCanal1 + 1
            With frmWUC711AlarmeConfig
                If IsNothing(tnCurrentNodeParent) = False Then
                    ' The copy/paste menu is made visible only when the selected node is in the
                    ' channel group or is the group node. Any other node hides all of its items.
                    If (IsNothing(tnParent) = False AndAlso tnParent.Name = "nCConfig") Or (tnNode.Name = "nCConfig") Then
                        Call Sub_HabilitaDesabilitaMenuPopUp(MnuWUC711_CopyPaste, True)
                        If MGE_CheckIsFormOpened("frmWUC711AlarmeConfig") = True Then
                            ' The open channel is saved before the menu is shown, so a copy taken
                            ' from it sees the current values in the database.
                            Dim blnResult As Boolean = frmWUC711AlarmeConfig.FunBlnSalvarBDDadosCanal(intCanal1)
                            If blnResult = False Then
                                MsgBox("Não foi possível salvar os dados do canal: " & intCanal1, MsgBoxStyle.Critical)
                            End If
                        End If
                        ' Menu texts come from GetStrings, with the index offset by gintLanguage
                        ' to pick the language. The channel number is appended.
                        MnuCopiar.Text = GetStrings(227 + gintLanguage) & ": " & intCanal1

                        ' Both paste items are enabled only once a channel has been copied. With
                        ' nothing copied they stay disabled, and Paste All shows 0 as the source.
                        If fintCanalCopiadoWUC711 <> Nothing Then
                            MnuColar.Enabled = True
                            MnuColar.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiadoWUC711
                            MnuColarTodos.Enabled = True
                            MnuColarTodos.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiadoWUC711 & " " & GetStrings(229 + gintLanguage)
                        Else
                            MnuColar.Enabled = False
                            MnuColar.Text = GetStrings(228 + gintLanguage) & ": "
                            MnuColarTodos.Enabled = False
                            MnuColarTodos.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiadoWUC711 & " " & GetStrings(229 + gintLanguage)
                        End If
                        ' Pasting a channel onto itself is blocked while Paste All stays
                        ' available. For example, with channel 3 copied, right-clicking channel 3
                        ' disables Paste but not Paste All.
                        If fintCanalCopiadoWUC711 = intCanal1 Then
                            MnuColar.Enabled = False
                            MnuColar.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiadoWUC711
                        End If
                        Me.ContextMenuStrip = MnuWUC711_CopyPaste
                    Else
                        Call Sub_HabilitaDesabilitaMenuPopUp(MnuWUC711_CopyPaste, False)
                    End If
                Else
                    Call Sub_HabilitaDesabilitaMenuPopUp(MnuWUC711_CopyPaste, False)
                End If
            End With

            ' The prefix nAnima matches the nAnimation group and Tela matches screen nodes.
            ' Everything is reset to unchecked and disabled, and each case then enables only its
            ' own actions.
            If tnCurrentNode.Name.StartsWith("nAnima") Or tnCurrentNode.Name.StartsWith("Tela") Then
                MnuDeletar.Checked = False
                MnuEditar.Checked = False
                MnuNovo.Checked = False
                MnuRun.Checked = False
                mnuParar.Checked = False

                MnuDeletar.Enabled = False
                MnuEditar.Enabled = False
                MnuNovo.Enabled = False
                MnuRun.Enabled = False
                mnuParar.Enabled = False

                ' On the group node, only New is offered.
                If tnCurrentNode.Name.StartsWith("nAnima") Then
                    Call Sub_HabilitaDesabilitaMenuPopUp(MnuWUC711_Animation, True)
                    MnuDeletar.Enabled = False
                    MnuEditar.Enabled = False
                    MnuRun.Enabled = False
                    MnuNovo.Enabled = True
                    mnuParar.Enabled = False
                ElseIf tnCurrentNode.Name.StartsWith("Tela") Then
                    ' A screen node is selected on right-click because Edit, Delete, Run and Stop
                    ' all act on SelectedNode.
                    trwWUC711Config.SelectedNode = tnCurrentNode
                    MnuDeletar.Enabled = True
                    MnuEditar.Enabled = True
                    MnuNovo.Enabled = False
                    ' Run and Stop are offered only when gintOnLineStatus is nonzero (Nothing for
                    ' a numeric type is 0). The screen's run flag, read at the node's Index,
                    ' decides which one is enabled.
                    If gintOnLineStatus <> Nothing Then
                        If gstrucPropTela(tnCurrentNode.Index).run = True Then
                            MnuRun.Enabled = False
                            mnuParar.Enabled = True
                        Else
                            MnuRun.Enabled = True
                            mnuParar.Enabled = False
                        End If
                    Else
                        MnuRun.Enabled = False
                        mnuParar.Enabled = False
                    End If
                Else
                    Call Sub_HabilitaDesabilitaMenuPopUp(MnuWUC711_Animation, False)
                End If
                Me.ContextMenuStrip = MnuWUC711_Animation
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets Visible on every item of the given menu to pblnControl.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pmnuPopUp As ContextMenuStrip, ByVal pblnControl As Boolean)

        Dim intCont As Integer = 0
        For intCont = 0 To pmnuPopUp.Items.Count - 1
            pmnuPopUp.Items(intCont).Visible = pblnControl
        Next
    End Sub

    ''' <summary>
    ''' Combines both selection steps for node e. It first saves the channel being left, as
    ''' BeforeSelect does with SelectedNode, then loads or opens whatever e points at, as
    ''' AfterSelect does.
    ''' </summary>
    Private Sub SaveAndGetDataDB(ByVal e As TreeNode)

        Dim tnNode As TreeNode = trwWUC711Config.SelectedNode

        If IsNothing(tnNode) Then
            Exit Sub
        End If

        Dim tnParent As TreeNode = tnNode.Parent
        Dim strNodeText As String = tnNode.Text
        If MGE_CheckIsFormOpened("frmWUC711AlarmeConfig") = True Then
            Dim intCanal As Integer = frmWUC711AlarmeConfig.fintCanal
            Dim blnResult As Boolean = frmWUC711AlarmeConfig.FunBlnSalvarBDDadosCanal(intCanal)
            If blnResult = False Then
                ' The save failure message shows tnNode.Index, the zero-based position, not the
                ' channel number that was passed to the save.
                MsgBox("Não foi possível salvar os dados dos canal: " & tnNode.Index, MsgBoxStyle.Critical)
            End If
        End If

        With frmWUC711AlarmeConfig
            If IsNothing(tnParent) = False Then
                If (tnParent.Name = "nCConfig") Or (tnNode.Name = "nCConfig") Then
                    If MGE_CheckIsFormOpened("frmWUC711AlarmeConfig") Then
                        frmWUC711AlarmeConfig.Focus()
                        If .panelConfigCanal.Visible = False Then
                            .panelConfigCanal.Visible = True
                            .panelAlarm.Visible = False
                            .panelConfigCanal.Location = .lblMark.Location
                        End If

                        Dim intActual As Integer = tnNode.Index + 1
                        Dim blnResult As Boolean = frmWUC711AlarmeConfig.FunBlnSalvarBDDadosCanal(intActual)
                        If blnResult = False Then
                            MsgBox("Não foi possível salvar os dados dos canal: " & tnNode.Index, MsgBoxStyle.Critical)
                        End If
                    Else
                        ' Returning here also skips the second half, so node e is not routed when
                        ' the config form is closed and the selected node is in the channel group.
                        Exit Sub
                    End If
                End If
            End If
        End With

        ' From here on, e is processed exactly like e.Node in AfterSelect: channel load at Index +
        ' 1, panel swap, or opening a monitoring or communication form under the bit-0 rule.
        Dim tnCurrentNode As TreeNode = e

        Dim intCurrentNodeChildrenIndex As Short = tnCurrentNode.Index
        Dim tnCurrentNodeParent As TreeNode = tnCurrentNode.Parent
        With frmWUC711AlarmeConfig
            If IsNothing(tnCurrentNodeParent) = False Then
                If tnCurrentNodeParent.Name = "nCConfig" Then
                    If MGE_CheckIsFormOpened(frmWUC711AlarmeConfig.Name) = False Then
                        frmWUC711AlarmeConfig.Show()
                    Else
                        frmWUC711AlarmeConfig.Focus()
                    End If
                    If .panelConfigCanal.Visible = False Then
                        .panelConfigCanal.Visible = True
                        .panelAlarm.Visible = False
                        .panelConfigCanal.Location = .lblMark.Location
                    End If

                    intCurrentNodeChildrenIndex = intCurrentNodeChildrenIndex + 1
                    Dim blnResult As Boolean = frmWUC711AlarmeConfig.FunBlnGetBDDadosCanal(intCurrentNodeChildrenIndex)
                    If blnResult = False Then
                        MsgBox("Não foi possível salvar os dados dos canal: " & intCurrentNodeChildrenIndex, MsgBoxStyle.Critical)
                    End If
                ElseIf tnCurrentNode.Name = "nCConfig" Then
                    If MGE_CheckIsFormOpened("frmWUC711AlarmeConfig") = False Then
                        frmWUC711AlarmeConfig.Show()
                    Else
                        frmWUC711AlarmeConfig.Focus()
                    End If
                    If .panelConfigCanal.Visible = False Then
                        .panelConfigCanal.Visible = True
                        .panelAlarm.Visible = False
                        .panelConfigCanal.Location = .lblMark.Location
                    End If

                    intCurrentNodeChildrenIndex = intCurrentNodeChildrenIndex + 1
                    Dim blnResult As Boolean = frmWUC711AlarmeConfig.FunBlnGetBDDadosCanal(intCurrentNodeChildrenIndex)
                    If blnResult = False Then
                        MsgBox("Não foi possível salvar os dados dos canal: " & intCurrentNodeChildrenIndex, MsgBoxStyle.Critical)
                    End If
                ElseIf tnCurrentNode.Name = "nAlarmeSaida" Then
                    If MGE_CheckIsFormOpened("frmWUC711AlarmeConfig") = False Then
                        frmWUC711AlarmeConfig.Show()
                    Else
                        frmWUC711AlarmeConfig.Focus()
                    End If
                    If .panelAlarm.Visible = False Then
                        .panelAlarm.Location = .lblMark.Location
                        .panelAlarm.Visible = True
                        .panelConfigCanal.Visible = False
                    End If
                ElseIf tnCurrentNode.Name = "nAlarmeStatus" Then
                    If MGE_CheckIsFormOpened("frmMonit_Alarmes") = False Then
                        If (gintOnLineStatus And 1) <> 0 Then
                            gblnShowfrmMonitoraAlarme = True
                        Else
                            frmMonit_Alarmes.Show()
                        End If
                    Else
                        frmMonit_Alarmes.Focus()
                    End If
                ElseIf tnCurrentNode.Name = "nMonitoringModbus" Then
                    If MGE_CheckIsFormOpened("frmmonitoracao") = False Then
                        If (gintOnLineStatus And 1) <> 0 Then
                            gblnShowFormMonitoracao = True
                        Else
                            frmmonitoracao.Show()
                        End If
                    Else
                        frmmonitoracao.Focus()
                    End If
                ElseIf tnCurrentNode.Name = "nGrafico" Then
                    If MGE_CheckIsFormOpened("frmWUC711_Chart") = False Then
                        If (gintOnLineStatus And 1) <> 0 Then
                            gblnShowFormGrafico = True
                        Else
                            frmWUC711_Chart.Show()
                        End If
                    Else
                        frmWUC711_Chart.Focus()
                    End If
                ElseIf tnCurrentNode.Name = "nCommunication" Then
                    If MGE_CheckIsFormOpened("frmWUC711_Dwl_Up") = False Then
                        If (gintOnLineStatus And 1) <> 0 Then
                            gblnShowfrmWUC711_Dwl_Up = True
                        Else
                            frmOnline.ShowDialog()
                            Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                        End If
                    Else
                        If (gintOnLineStatus And 1) <> 0 Then
                            frmWUC711_Dwl_Up.Focus()
                        Else
                            frmWUC711_Dwl_Up.Close()
                            frmOnline.ShowDialog()
                            Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                        End If
                    End If
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Pastes the copied channel onto the selected channel, then reloads the config form so it
    ''' shows the pasted values.
    ''' </summary>
    Private Sub MnuColar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuColar.Click
        If MnuColar.CheckState = CheckState.Checked Then
            ' On failure, for example when FunBlnColarCanal refuses a frequency type on a channel
            ' above 4, the item is unchecked and nothing is reloaded.
            Dim blnResult As Boolean = FunBlnColarCanal()
            If blnResult = False Then
                MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Critical)
                MnuColar.CheckState = CheckState.Unchecked
                Exit Sub
            End If
            blnResult = frmWUC711AlarmeConfig.FunBlnGetBDDadosCanal(CShort(trwWUC711Config.SelectedNode.Index + 1))
            If blnResult = False Then
                MsgBox("Não foi possível salvar os dados do canal: " & (trwWUC711Config.SelectedNode.Index + 1), MsgBoxStyle.Critical)
            End If
            Dim intCanal As Short = trwWUC711Config.SelectedNode.Index
            intCanal = intCanal + 1
            ' The config form's title is rebuilt as the gstrEquip value, then ": Canal " and the
            ' channel number. For example, a selected Index of 4 gives Canal 5.
            frmWUC711AlarmeConfig.Text = gstrEquip & ": Canal " & intCanal
            MnuColar.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Copy only records which channel to copy, as a 1-based number in fintCanalCopiadoWUC711. No
    ''' data is read until a paste.
    ''' </summary>
    Private Sub MnuCopiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuCopiar.Click
        Dim intCanal As Short = trwWUC711Config.SelectedNode.Index
        Dim intEquipId As Integer = 0
        Dim strEquipName As String = ""
        Call Sub_GetIDandNomeEqui(intEquipId, strEquipName)
        intCanal = intCanal + 1
        ' Nothing as a Short is 0, so this compares the channel number with 0.
        If intCanal = Nothing Then
            MnuColar.Enabled = False
        Else
            MnuColar.Enabled = True
            MnuCopiar.Text = GetStrings(227 + gintLanguage) & ": " & intCanal
            fintCanalCopiadoWUC711 = intCanal
        End If
    End Sub

    ''' <summary>
    ''' Pastes the copied channel onto every channel, then reloads the selected channel into the
    ''' config form. A failure from either step ends with one error message and the item unchecked.
    ''' </summary>
    Private Sub MnuColarTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuColarTodos.Click
        If MnuColarTodos.CheckState = CheckState.Checked Then
            Dim blnResult As Boolean = FunBlnColarTodosCanais()
            If blnResult Then blnResult = frmWUC711AlarmeConfig.FunBlnGetBDDadosCanal(CShort(trwWUC711Config.SelectedNode.Index + 1))
            If blnResult = False Then
                MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Critical)
                MnuColarTodos.CheckState = CheckState.Unchecked
                Exit Sub
            End If
            If blnResult = False Then
                MsgBox("Não foi possível salvar os dados do canal: " & fintCanalCopiadoWUC711, MsgBoxStyle.Critical)
            End If
            Dim intCanal As Short = trwWUC711Config.SelectedNode.Index
            intCanal = intCanal + 1
            frmWUC711AlarmeConfig.Text = gstrEquip & ": Canal " & intCanal
            MnuColarTodos.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Copies the source channel's config fields to every row of the equipment's _Config table,
    ''' then its alarm 1 and 2 settings to every channel up to the input count. The table names are
    ''' built from the equipment name returned by Sub_GetIDandNomeEqui. It returns True once both
    ''' passes finish. It returns False only when the user declines the frequency prompt.
    ''' </summary>
    Public Function FunBlnColarTodosCanais() As Boolean

        Dim blnResult As Boolean = False
        Dim strSQLDB As String
        Dim intIndexEqui As Integer = 0
        Dim strEquipName As String = ""
        Call Sub_GetIDandNomeEqui(intIndexEqui, strEquipName)

        'Comuns para todas
        Dim intTipoSensor As Integer = 0
        Dim intOffset As Single = 0
        Dim intPDec As Integer = 0
        Dim intIndMin As Single = 0
        Dim intIndMax As Single = 0
        Dim intModo As Integer = 0
        Dim intTMed As Integer = 0
        Dim intFreqMaxUnEng As Single = 0

        'Para canais com alarme
        Dim intCondAlarme(2) As Integer
        Dim sngHisteres(2) As Single
        Dim sngEspera(2) As Single
        Dim sngSetpoint(2) As Single

        strSQLDB = "SELECT * FROM " & strEquipName & "_Config WHERE IndexCanal = " & fintCanalCopiadoWUC711 & " ;"

        Dim rdoRegistro As DAO.Recordset = gdbTrab.OpenRecordset(strSQLDB, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' If the source row is missing, or a field is DBNull, the matching value stays 0, and that
        ' 0 is written to the target channels.
        If rdoRegistro.EOF = True Then
        Else
            If rdoRegistro.Fields("TipoSensor").Value Is System.DBNull.Value = False Then
                intTipoSensor = rdoRegistro.Fields("TipoSensor").Value
            End If
            If rdoRegistro.Fields("Offset").Value Is System.DBNull.Value = False Then
                intOffset = rdoRegistro.Fields("Offset").Value
            End If
            If rdoRegistro.Fields("PDecimal").Value Is System.DBNull.Value = False Then
                intPDec = rdoRegistro.Fields("PDecimal").Value
            End If
            If rdoRegistro.Fields("Ind_Min").Value Is System.DBNull.Value = False Then
                intIndMin = rdoRegistro.Fields("Ind_Min").Value
            End If
            If rdoRegistro.Fields("Ind_Max").Value Is System.DBNull.Value = False Then
                intIndMax = rdoRegistro.Fields("Ind_Max").Value
            End If
            If rdoRegistro.Fields("FreqMaxUnEng").Value Is System.DBNull.Value = False Then
                intFreqMaxUnEng = rdoRegistro.Fields("FreqMaxUnEng").Value
            End If
        End If
        rdoRegistro.Close()

        ' Sensor type 16 is the case the message calls frequency input, allowed only on channels 1
        ' to 4. Yes narrows the update to those channels. No leaves the function with its default
        ' False, so the caller reports that the operation failed.
        If intTipoSensor = 16 Then

            If MsgBox("O tipo de entrada copiado é Freqüência. Este tipo de entrada somente é definido para os canais 1 a 4. Clicando em 'Sim' os tipo de entrada Freqüência sera colado para os canais 1 a 4. Clicando em 'Não' será abortada a operação.", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = vbYes Then
                strSQLDB = "SELECT * FROM " & strEquipName & "_Config WHERE IndexCanal >= 1 AND IndexCanal <= 4 ;"
            Else
                Exit Function
            End If
        Else
            strSQLDB = "SELECT * FROM " & strEquipName & "_Config ;"
        End If

        rdoRegistro = gdbTrab.OpenRecordset(strSQLDB, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' Every row the query returns is overwritten in place. Edit and then Update is the DAO
        ' sequence needed to change the current record.
        Do While rdoRegistro.EOF = False
            rdoRegistro.Edit()
            rdoRegistro.Fields("TipoSensor").Value = intTipoSensor
            rdoRegistro.Fields("Offset").Value = intOffset
            rdoRegistro.Fields("PDecimal").Value = intPDec
            rdoRegistro.Fields("Ind_Min").Value = intIndMin
            rdoRegistro.Fields("Ind_Max").Value = intIndMax
            rdoRegistro.Fields("FreqMaxUnEng").Value = intFreqMaxUnEng
            rdoRegistro.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
            rdoRegistro.MoveNext()
        Loop

        rdoRegistro.Close()

        Dim i As Integer
        ' The source's alarm 1 and alarm 2 rows are read separately. A missing row leaves that
        ' alarm's values at 0.
        For i = 1 To 2 Step 1
            strSQLDB = "SELECT * FROM " & strEquipName & "_Alarm WHERE IndexCanal = " & fintCanalCopiadoWUC711 & " and Alarme = " & i & ";"
            Dim rdoRegistro2 As DAO.Recordset = gdbTrab.OpenRecordset(strSQLDB, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If rdoRegistro2.EOF = True Then
                rdoRegistro2.Close()
            Else
                If rdoRegistro2.Fields("Histerese").Value Is System.DBNull.Value = False Then
                    sngHisteres(i) = rdoRegistro2.Fields("Histerese").Value
                End If
                If rdoRegistro2.Fields("Cond_Alarme").Value Is System.DBNull.Value = False Then
                    intCondAlarme(i) = rdoRegistro2.Fields("Cond_Alarme").Value
                End If
                If rdoRegistro2.Fields("Espera").Value Is System.DBNull.Value = False Then
                    sngEspera(i) = rdoRegistro2.Fields("Espera").Value
                End If
                If rdoRegistro2.Fields("SetPoint").Value Is System.DBNull.Value = False Then
                    sngSetpoint(i) = rdoRegistro2.Fields("SetPoint").Value
                End If
                rdoRegistro2.Close()
            End If
        Next i

        ' The alarm pass is bounded by MCO_FunInt_GetTotalInput and is not limited to channels 1
        ' to 4 in the frequency case. A channel with no row for an alarm number is skipped, not
        ' inserted.
        Dim intQtdEntradas As Integer = MCO_FunInt_GetTotalInput(intIndexEqui)
        Dim intIndexOfLoop As Integer = 0
        For intIndexOfLoop = 1 To intQtdEntradas Step 1
            For i = 1 To 2 Step 1
                strSQLDB = "SELECT * FROM " & strEquipName & "_Alarm WHERE IndexCanal = " & intIndexOfLoop & " and Alarme = " & i & ";"
                Dim rdoRegistro2 As DAO.Recordset = gdbTrab.OpenRecordset(strSQLDB, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If rdoRegistro2.EOF = True Then
                    rdoRegistro2.Close()
                Else
                    rdoRegistro2.Edit()
                    rdoRegistro2.Fields("Histerese").Value = sngHisteres(i)
                    rdoRegistro2.Fields("Cond_Alarme").Value = intCondAlarme(i)
                    rdoRegistro2.Fields("Espera").Value = sngEspera(i)
                    rdoRegistro2.Fields("SetPoint").Value = sngSetpoint(i)
                    rdoRegistro2.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                    rdoRegistro2.Close()
                End If
            Next i
        Next intIndexOfLoop

        blnResult = True
        Return blnResult
    End Function

    ''' <summary>
    ''' Copies the source channel's config fields and its alarm 1 and 2 settings onto the selected
    ''' channel only. The target is SelectedNode.Index + 1. It returns True when the copy finishes,
    ''' and False when a frequency type would land on a channel above 4.
    ''' </summary>
    Public Function FunBlnColarCanal() As Boolean
        Dim blnResult As Boolean = False
        Dim intCanal As Short = trwWUC711Config.SelectedNode.Index
        intCanal = intCanal + 1
        Dim strSQLDB As String
        Dim intIndexEqui As Integer = 0
        Dim strEquipName As String = ""
        Call Sub_GetIDandNomeEqui(intIndexEqui, strEquipName)

        'Comuns para todas
        Dim intTipoSensor As Integer = 0
        Dim intOffset As Single = 0
        Dim intPDec As Integer = 0
        Dim intIndMin As Single = 0
        Dim intIndMax As Single = 0
        Dim intModo As Integer = 0
        Dim intTMed As Integer = 0
        Dim intFreqMaxUnEng As Single = 0

        'Para canais com alarme
        Dim intCondAlarme(2) As Integer
        Dim sngHisteres(2) As Single
        Dim sngEspera(2) As Single
        Dim sngSetpoint(2) As Single

        strSQLDB = "SELECT * FROM " & strEquipName & "_Config WHERE IndexCanal = " & fintCanalCopiadoWUC711 & " ;"

        Dim rdoRegistro As DAO.Recordset = gdbTrab.OpenRecordset(strSQLDB, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If rdoRegistro.EOF = True Then
        Else
            If rdoRegistro.Fields("TipoSensor").Value Is System.DBNull.Value = False Then
                intTipoSensor = rdoRegistro.Fields("TipoSensor").Value
            End If
            If rdoRegistro.Fields("Offset").Value Is System.DBNull.Value = False Then
                intOffset = rdoRegistro.Fields("Offset").Value
            End If
            If rdoRegistro.Fields("PDecimal").Value Is System.DBNull.Value = False Then
                intPDec = rdoRegistro.Fields("PDecimal").Value
            End If
            If rdoRegistro.Fields("Ind_Min").Value Is System.DBNull.Value = False Then
                intIndMin = rdoRegistro.Fields("Ind_Min").Value
            End If
            If rdoRegistro.Fields("Ind_Max").Value Is System.DBNull.Value = False Then
                intIndMax = rdoRegistro.Fields("Ind_Max").Value
            End If
            If rdoRegistro.Fields("FreqMaxUnEng").Value Is System.DBNull.Value = False Then
                intFreqMaxUnEng = rdoRegistro.Fields("FreqMaxUnEng").Value
            End If
        End If
        rdoRegistro.Close()

        ' For type 16 and a target above 4, the box is shown with style 64, which gives only an OK
        ' button. The result is always vbOK, so the function returns False without writing
        ' anything.
        If intTipoSensor = 16 Then
            If intCanal > 4 Then
                If MsgBox("O tipo de entrada copiado é Freqüência. Este tipo de entrada somente é definido para os canais 1 a 4. Desta forma não é possível colar para o canal " & intCanal & " .Esta operação será abortada.", 64) = vbOK Then
                    Exit Function
                End If
            End If
        Else
            strSQLDB = "SELECT * FROM " & strEquipName & "_Config ;"
        End If
        ' Only the target row is selected. If it does not exist, nothing is written and the alarm
        ' copy still runs.
        strSQLDB = "SELECT * FROM " & strEquipName & "_Config WHERE IndexCanal = " & intCanal & ";"
        rdoRegistro = gdbTrab.OpenRecordset(strSQLDB, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If rdoRegistro.EOF = True Then

        Else
            rdoRegistro.Edit()
            rdoRegistro.Fields("TipoSensor").Value = intTipoSensor
            rdoRegistro.Fields("Offset").Value = intOffset
            rdoRegistro.Fields("PDecimal").Value = intPDec
            rdoRegistro.Fields("Ind_Min").Value = intIndMin
            rdoRegistro.Fields("Ind_Max").Value = intIndMax
            rdoRegistro.Fields("FreqMaxUnEng").Value = intFreqMaxUnEng
            rdoRegistro.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
            rdoRegistro.MoveNext()
        End If
        rdoRegistro.Close()

        Dim i As Integer
        For i = 1 To 2 Step 1
            strSQLDB = "SELECT * FROM " & strEquipName & "_Alarm WHERE IndexCanal = " & fintCanalCopiadoWUC711 & " and Alarme = " & i & ";"
            Dim rdoRegistro2 As DAO.Recordset = gdbTrab.OpenRecordset(strSQLDB, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If rdoRegistro2.EOF = True Then
                rdoRegistro2.Close()
            Else
                If rdoRegistro2.Fields("Histerese").Value Is System.DBNull.Value = False Then
                    sngHisteres(i) = rdoRegistro2.Fields("Histerese").Value
                End If
                If rdoRegistro2.Fields("Cond_Alarme").Value Is System.DBNull.Value = False Then
                    intCondAlarme(i) = rdoRegistro2.Fields("Cond_Alarme").Value
                End If
                If rdoRegistro2.Fields("Espera").Value Is System.DBNull.Value = False Then
                    sngEspera(i) = rdoRegistro2.Fields("Espera").Value
                End If
                If rdoRegistro2.Fields("SetPoint").Value Is System.DBNull.Value = False Then
                    sngSetpoint(i) = rdoRegistro2.Fields("SetPoint").Value
                End If
                rdoRegistro2.Close()
            End If
        Next i

        Dim intQtdEntradas As Integer = MCO_FunInt_GetTotalInput(intIndexEqui)
        Dim intIndexOfLoop As Integer = 0
        ' Alarm rows are matched by number: alarm 1 of the source goes to alarm 1 of the target,
        ' and likewise for alarm 2. A missing target row is skipped.
        For intIndexOfLoop = 1 To 2 Step 1
            strSQLDB = "SELECT * FROM " & strEquipName & "_Alarm WHERE IndexCanal = " & intCanal & " and Alarme = " & intIndexOfLoop & ";"
            Dim rdoRegistro2 As DAO.Recordset = gdbTrab.OpenRecordset(strSQLDB, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If rdoRegistro2.EOF = True Then
                rdoRegistro2.Close()
            Else
                rdoRegistro2.Edit()
                rdoRegistro2.Fields("Histerese").Value = sngHisteres(intIndexOfLoop)
                rdoRegistro2.Fields("Cond_Alarme").Value = intCondAlarme(intIndexOfLoop)
                rdoRegistro2.Fields("Espera").Value = sngEspera(intIndexOfLoop)
                rdoRegistro2.Fields("SetPoint").Value = sngSetpoint(intIndexOfLoop)
                rdoRegistro2.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                rdoRegistro2.Close()
            End If
        Next intIndexOfLoop

        blnResult = True
        Return blnResult
    End Function

    Private Sub MnuWUC711_CopyPaste_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MnuWUC711_CopyPaste.Opening

    End Sub

    ''' <summary>
    ''' Adds a screen at the end of the animation group. Its index equals the current child count,
    ''' so the tree node, the gstrucPropTela slot and the TelasDef Indice all share one number. For
    ''' example, with screens 0 to 2 present, the new screen gets index 3 and node Name Tela_3.
    ''' </summary>
    Private Sub MnuNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNovo.Click
        If trwWUC711Config.SelectedNode.Name.StartsWith("nAnima") Then
            Dim tnCurrentNode As TreeNode = trwWUC711Config.SelectedNode
            Dim tnCurrentNodeParent As TreeNode = tnCurrentNode.Parent
            Dim intTotalNodeChildren As Integer = tnCurrentNode.Nodes.Count
            ' The default name starts its search from the child count, so a name left behind by
            ' earlier deletions is skipped over, not reused.
            Dim strTelaProp As String = GiveNameTela(intTotalNodeChildren)
            tnCurrentNode.Nodes.Add(strTelaProp)

            tnCurrentNode.Nodes(intTotalNodeChildren).Name = "Tela_" & intTotalNodeChildren

            tnCurrentNode.ExpandAll()
            ' ReDim Preserve grows the array to upper bound n, one slot more than before. This
            ' keeps slot n aligned with node Index n, provided the array length matched the child
            ' count beforehand.
            ReDim Preserve gstrucPropTela(intTotalNodeChildren)
            gstrucPropTela(intTotalNodeChildren).sstrNomeTela = strTelaProp
            ginSelectScreeen = intTotalNodeChildren
            frmScreenPropriedade.txtName.Text = strTelaProp
            frmScreenPropriedade.fintIndex = intTotalNodeChildren
            ' The properties dialog is modal and receives the slot index through fintIndex. The
            ' window and the database row are created only after it closes, from whatever name and
            ' description the slot holds then.
            frmScreenPropriedade.ShowDialog()
            gstrucPropTela(intTotalNodeChildren).frmTela = New frmScreen
            gstrucPropTela(intTotalNodeChildren).frmTela.Name = "Tela_" & intTotalNodeChildren
            gstrucPropTela(intTotalNodeChildren).frmTela.Text = gstrucPropTela(intTotalNodeChildren).sstrNomeTela
            gstrucPropTela(intTotalNodeChildren).frmTela.Show()
            ' Single quotes in the name and description are doubled so the SQL string literals
            ' stay intact. Indice is written as a quoted literal.
            gdbTrab.Execute("INSERT INTO TelasDef (Indice, Nome, Comentario) VALUES ('" & intTotalNodeChildren & "','" & Replace(gstrucPropTela(intTotalNodeChildren).sstrNomeTela, "'", "''") & "','" & Replace(gstrucPropTela(intTotalNodeChildren).sstrDescTela, "'", "''") & "' );")
            ' The document is marked changed only when a file is open or has been saved, so an
            ' unsaved new document is not flagged.
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                Call frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Returns the first name of the form Tela n, counting up from pintTelaProp, that has no
    ''' TelasDef row. For example, with an argument of 2 and Tela 2 already taken, it returns Tela
    ''' 3. If every name up to Tela 200 is taken, no assignment happens and the result is Nothing.
    ''' </summary>
    Private Function GiveNameTela(ByVal pintTelaProp As Integer) As String
        Dim intIndex As Integer
        For intIndex = pintTelaProp To 200
            Dim strTelaName As String = "Tela " & intIndex
            Dim strSQLCanal As String = "SELECT * FROM TelasDef WHERE Nome = '" & strTelaName & "' ; "
            Dim rdoRegistro As DAO.Recordset = gdbTrab.OpenRecordset(strSQLCanal, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If rdoRegistro.EOF = True Then
                GiveNameTela = strTelaName
                rdoRegistro.Close()
                Exit For
            End If
            rdoRegistro.Close()
        Next
    End Function

    ''' <summary>
    ''' Edits the selected screen in the modal properties dialog, then makes sure its window exists
    ''' and updates the window and the TelasDef row from the slot at the node's Index.
    ''' </summary>
    Private Sub MnuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditar.Click
        If trwWUC711Config.SelectedNode.Name.StartsWith("Tela") Then
            Dim tnCurrentNode As TreeNode = trwWUC711Config.SelectedNode
            Dim tnCurrentNodeParent As TreeNode = tnCurrentNode.Parent
            Dim indice As Integer = tnCurrentNode.Index
            frmScreenPropriedade.txtName.Text = gstrucPropTela(indice).sstrNomeTela
            frmScreenPropriedade.fintIndex = indice
            frmScreenPropriedade.ShowDialog()
            ginSelectScreeen = indice
            ' The open-window check goes by the stored window Name. A window that was closed is
            ' replaced by a new frmScreen, which then gets the Name and title set below.
            If MGE_CheckIsFormOpened(gstrucPropTela(indice).frmTela.Name) = False Then
                gstrucPropTela(indice).frmTela = New frmScreen
                gstrucPropTela(indice).frmTela.Show()
            Else
                gstrucPropTela(indice).frmTela.Focus()
            End If
            gstrucPropTela(indice).frmTela.Text = gstrucPropTela(indice).sstrNomeTela
            gstrucPropTela(indice).frmTela.Name = "Tela_" & indice
            ' The row is found by its Indice, and the same Indice is written back, so only Nome
            ' and Comentario actually change.
            gdbTrab.Execute("UPDATE TelasDef SET Indice = '" & indice & "', Nome = '" & Replace(gstrucPropTela(indice).sstrNomeTela, "'", "''") & "' , Comentario = '" & Replace(gstrucPropTela(indice).sstrDescTela, "'", "''") & "'  WHERE Indice = " & indice & "; ")
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                Call frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Deletes the selected screen and renumbers everything after it, so that node Index, array
    ''' slot, window Name and database Indice stay equal.
    ''' </summary>
    Private Sub MnuDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click
        If trwWUC711Config.SelectedNode.Name.StartsWith("Tela") Then
            Dim tnCurrentNode As TreeNode = trwWUC711Config.SelectedNode
            ' The index is read before Remove, because a removed node no longer has a position in
            ' the tree.
            Dim indice As Integer = tnCurrentNode.Index
            tnCurrentNode.Remove()
            gstrucPropTela(indice).frmTela.Close()
            With gstrucPropTela
                Dim i As Short
                ' Each slot from indice onward takes the next one, and the last slot is left as it
                ' was. For example, with screens 0 to 3 and index 1 deleted, slots 2 and 3 move to
                ' 1 and 2.
                For i = 0 To .Length - 1 Step 1
                    If i >= indice Then
                        If i <> .Length - 1 Then
                            gstrucPropTela(i) = gstrucPropTela(i + 1)
                        End If
                    End If
                Next
                ' The new upper bound is the old length minus 2, which drops the now-duplicated
                ' last slot. Deleting the only screen gives an upper bound of -1, which is an
                ' empty array.
                Dim intNewLen As Short = gstrucPropTela.Length - 2
                ReDim Preserve gstrucPropTela(intNewLen)
                Dim j As Short
                ' Screen windows, closed ones included, are renamed Tela_j to match their new
                ' position.
                For j = 0 To gstrucPropTela.Length - 1 Step 1
                    gstrucPropTela(j) = gstrucPropTela(j)
                    If Not gstrucPropTela(j).frmTela Is Nothing Then
                        gstrucPropTela(j).frmTela.Name = "Tela_" & j
                    End If
                Next
            End With
            ' The screen row and its controls in TelaControleDef are deleted first. Then every
            ' higher Indice and IndiceTela is reduced by 1, matching the array shift above.
            Dim strSQLDB As String = " DELETE * FROM TelasDef WHERE Indice = " & indice & "; "
            gdbTrab.Execute(strSQLDB)
            strSQLDB = " DELETE * FROM  TelaControleDef WHERE IndiceTela = " & indice & " ; "
            gdbTrab.Execute(strSQLDB)
            strSQLDB = "UPDATE TelasDef SET Indice = Indice - 1 WHERE Indice > " & indice & "; "
            gdbTrab.Execute(strSQLDB)
            strSQLDB = "UPDATE TelaControleDef SET IndiceTela = IndiceTela - 1 WHERE IndiceTela > " & indice & " ; "
            gdbTrab.Execute(strSQLDB)
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                Call frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the selected screen as running in memory, in the tree text and in TelasDef, then
    ''' starts the animation through Sub_RunAnimation.
    ''' </summary>
    Private Sub MnuRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRun.Click
        Dim strSQLDB As String
        Dim tnCurrentNode As TreeNode = trwWUC711Config.SelectedNode
        Dim indice As Integer = tnCurrentNode.Index
        gstrucPropTela(indice).run = True
        tnCurrentNode.Text = tnCurrentNode.Text & " [Running]"
        ' Run is written as -1, the value DAO uses for a true Yes/No field. The Stop handler
        ' writes 0.
        strSQLDB = "UPDATE TelasDef SET Run = -1 WHERE Indice = " & indice & "; "
        gdbTrab.Execute(strSQLDB)
        If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
            Call frmMain.Sub_IndicarMudanca(True)
        End If
        Call Sub_RunAnimation(True)
    End Sub

    Private Sub mnuParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParar.Click
        Dim strSQLDB As String
        Dim tnCurrentNode As TreeNode = trwWUC711Config.SelectedNode
        Dim indice As Integer = tnCurrentNode.Index
        gstrucPropTela(indice).run = False
        ' The node text is restored from the stored screen name, which removes the [Running]
        ' suffix that Run appended.
        tnCurrentNode.Text = gstrucPropTela(indice).sstrNomeTela
        strSQLDB = "UPDATE TelasDef SET Run = 0 WHERE Indice = " & indice & "; "
        gdbTrab.Execute(strSQLDB)
        If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
            Call frmMain.Sub_IndicarMudanca(True)
        End If
        Call Sub_RunAnimation(False)
    End Sub
End Class
