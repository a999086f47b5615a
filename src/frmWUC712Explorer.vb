' Drives a tree-based explorer for a WUC712 equipment configuration: choosing a node in
' trwWUC712Config opens or focuses the matching form, and channel nodes load that channel's data
' into the alarm configuration form from the working DAO database gdbTrab. Selection handling is
' split in two: BeforeSelect writes the outgoing channel back through FunBlnSalvarBDDadosCanal,
' and AfterSelect (or a repeat left click) reads the incoming one through FunBlnGetBDDadosCanal. A
' right click on a channel offers copy and paste of its sensor and alarm settings to one channel
' or to all of them, with the copied channel number kept in fintCanalCopiadoWUC712. A right click
' on the animation branch manages screens, keeping tree nodes, the global gstrucPropTela array and
' the TelasDef table aligned by index. Option Compare Text makes the = and <> name tests here
' case-insensitive, while StartsWith keeps its own case-sensitive comparison.
Option Compare Text

Imports DAO
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Timers
Imports System.IO.Ports
Imports System.Management
Imports MathNet.Numerics

Partial Public Class frmWUC712Explorer


    ''' <summary>
    ''' On close, frmMain.sub_AjustaMenuToolBar is called for the main configuration menu item and
    ''' its toolbar button, passing True, False for each, so the main window's configuration
    ''' controls are reset when this explorer goes away.
    ''' </summary>
    Private Sub frmWUC712Explorer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False)
    End Sub

#Region "Declarações Funções e Subs"

    ''' <summary>
    ''' Holds the 1-based number of the channel last copied from the right-click menu. A value of 0
    ''' means nothing has been copied, which keeps both paste items disabled. FunBlnColarCanal and
    ''' FunBlnColarTodosCanais read their source rows by this number.
    ''' </summary>
    Dim fintCanalCopiadoWUC712 As Short = 0

    ''' <summary>
    ''' Prepares the explorer when it opens. It expands the tree, selects the first channel-level
    ''' node, brings the alarm configuration form up on its channel panel, and fills the animation
    ''' branch with one child per TelasDef row before Sub_AtualizaArray runs.
    ''' </summary>
    Private Sub frmWUC712Explorer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' ------------------------------------------------------
        ' Inicializar Form com as ultimas informacoes de trabalho
        ' ------------------------------------------------------
        Dim objEquipNode As TreeNode, intTotalNodes As Integer
        Dim AnimaNode As TreeNode

        ' The tree is expanded before any node is selected, so the selected channel node and its
        ' siblings are visible at once.
        Me.trwWUC712Config.ExpandAll()

        objEquipNode = Me.trwWUC712Config.Nodes(0)
        intTotalNodes = objEquipNode.GetNodeCount(True)
        ' Selecting the third-level node Nodes(0).Nodes(0).Nodes(0) requires the designer tree to
        ' have at least three levels on its first branch. Setting SelectedNode raises BeforeSelect
        ' and AfterSelect, so the node dispatch runs for that node here, before the code below
        ' shows the alarm form.
        Me.trwWUC712Config.SelectedNode = Me.trwWUC712Config.Nodes(0).Nodes(0).Nodes(0)

        ' The alarm form is shown or focused whether or not AfterSelect already did so; afterwards
        ' its channel panel is forced visible and the alarm panel hidden, so the form opens on
        ' channel settings.
        If MGE_CheckIsFormOpened("frmWUC712AlarmeConfig") = False Then
            frmWUC712AlarmeConfig.Show()
        Else
            frmWUC712AlarmeConfig.Focus()
        End If

        With frmWUC712AlarmeConfig
            .panelConfigCanal.Visible = True
            .panelAlarm.Visible = False
        End With

        ' Find with searchAllChildren True looks through every level of the tree for a node named
        ' "nAnimation", and the first match becomes the parent of the screen nodes.
        Dim fobjAnimation As Object = trwWUC712Config.Nodes.Find("nAnimation", True)
        AnimaNode = fobjAnimation(0)

        If IsNothing(AnimaNode) = False Then

            ' Rows are read in ascending Indice order so that each row's node is appended in the
            ' same order the indices run.
            Dim fSQL As String = "SELECT * FROM TelasDef Order by Indice ASC ;"
            Dim frs As DAO.Recordset = gdbTrab.OpenRecordset(fSQL, RecordsetTypeEnum.dbOpenDynaset)
            Dim sstrnameTela As String
            Dim fintIndex As Integer

            If Not frs.EOF Then

                While Not frs.EOF
                    sstrnameTela = frs.Fields("Nome").Value
                    fintIndex = frs.Fields("Indice").Value
                    AnimaNode.Nodes.Add(sstrnameTela)

                    ' The new node is found again by Indice rather than by the index Add used. The
                    ' two agree only when Indice runs 0, 1, 2 without gaps. For example, rows with
                    ' Indice 0 and 1 give nodes named Tela_0 and Tela_1 at positions 0 and 1.
                    ' MnuDeletar_Click keeps this rule by shifting Indice down after a delete.
                    AnimaNode.Nodes(fintIndex).Name = "Tela_" & fintIndex
                    frs.MoveNext()
                End While

            End If

            frs.Close()


            AnimaNode.ExpandAll()

        End If

        ' -------------------------------------------------
        ' -------------------------------------------------
        Call Sub_AtualizaArray()
        ' -------------------------------------------------

    End Sub


    ''' <summary>
    ''' Runs after the selection has moved and dispatches on the new node. Children of "nCConfig"
    ''' and the "nCConfig" node itself load a channel into the alarm form, "nAlarmeSaida" swaps that
    ''' form to its alarm panel, and the monitoring, chart and communication nodes open their own
    ''' forms. A node without a parent, such as the root, does nothing.
    ''' </summary>
    Private Sub trwWUC712Config_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trwWUC712Config.AfterSelect
        ' Node positions are 0-based, while channels are numbered from 1; the +1 further down
        ' converts one to the other.
        Dim fintCanal As Short = e.Node.Index
        Dim fparentnode As TreeNode = e.Node.Parent

        With frmWUC712AlarmeConfig

            ' Every branch sits inside this parent test, so even the name checks on e.Node itself
            ' only run for nodes below the root.
            If IsNothing(fparentnode) = False Then

                If fparentnode.Name = "nCConfig" Then

                    If MGE_CheckIsFormOpened(frmWUC712AlarmeConfig.Name) = False Then
                        frmWUC712AlarmeConfig.Show()
                    Else
                        frmWUC712AlarmeConfig.Focus()
                    End If

                    If .panelConfigCanal.Visible = False Then
                        .panelConfigCanal.Visible = True
                        .panelAlarm.Visible = False
                        .panelConfigCanal.Location = .lblMark.Location
                    End If

                    ' For example, the third child of "nCConfig" has Index 2 and loads channel 3.
                    ' When the "nCConfig" node itself is chosen (branch below), its own Index plus
                    ' 1 is used in the same way.
                    fintCanal = fintCanal + 1

                    If frmWUC712AlarmeConfig.FunBlnGetBDDadosCanal(fintCanal) = False Then
                        MsgBox("Não foi possível salvar os dados do canal: " & fintCanal, MsgBoxStyle.Critical)
                    End If

                ElseIf e.Node.Name = "nCConfig" Then

                    ' Panel switching only happens when the channel panel is hidden, and it also
                    ' moves that panel to lblMark's location, so both panels occupy the same spot
                    ' on the form.
                    If MGE_CheckIsFormOpened("frmWUC712AlarmeConfig") = False Then
                        frmWUC712AlarmeConfig.Show()
                    Else
                        frmWUC712AlarmeConfig.Focus()
                    End If

                    If .panelConfigCanal.Visible = False Then
                        .panelConfigCanal.Visible = True
                        .panelAlarm.Visible = False
                        .panelConfigCanal.Location = .lblMark.Location
                    End If

                    fintCanal = fintCanal + 1

                    If frmWUC712AlarmeConfig.FunBlnGetBDDadosCanal(fintCanal) = False Then
                        MsgBox("Não foi possível salvar os dados do canal: " & fintCanal, MsgBoxStyle.Critical)
                    End If

                ElseIf e.Node.Name = "nAlarmeSaida" Then

                    ' Chooses the alarm panel of the same form: the alarm panel is placed at
                    ' lblMark and shown, and the channel panel is hidden.
                    If MGE_CheckIsFormOpened("frmWUC712AlarmeConfig") = False Then
                        frmWUC712AlarmeConfig.Show()
                    Else
                        frmWUC712AlarmeConfig.Focus()
                    End If

                    If .panelAlarm.Visible = False Then
                        .panelAlarm.Location = .lblMark.Location
                        .panelAlarm.Visible = True
                        .panelConfigCanal.Visible = False
                    End If

                ElseIf e.Node.Name = "nAlarmeStatus" Then

                    ' Bit 0 of gintOnLineStatus is tested with And 1; any nonzero result counts as
                    ' True in the If. While that bit is set, only the global flag is raised and
                    ' this file does not show the form itself. While it is clear, the form is
                    ' shown directly. The monitoring and chart branches below follow the same
                    ' pattern.
                    If MGE_CheckIsFormOpened("frmMonit_Alarmes") = False Then
                        If gintOnLineStatus And 1 Then
                            gblnShowfrmMonitoraAlarme = True
                        Else
                            frmMonit_Alarmes.Show()
                        End If

                    Else
                        frmMonit_Alarmes.Focus()
                    End If

                ElseIf e.Node.Name = "nMonitoringModbus" Then


                    If MGE_CheckIsFormOpened("frmmonitoracao") = False Then

                        If gintOnLineStatus And 1 Then
                            gblnShowFormMonitoracao = True
                        Else
                            frmmonitoracao.Show()
                        End If

                    Else
                        frmmonitoracao.Focus()
                    End If

                ElseIf e.Node.Name = "nGrafico" Then

                    If MGE_CheckIsFormOpened("frmWUC712_Chart") = False Then

                        If gintOnLineStatus And 1 Then
                            gblnShowFormGrafico = True
                        Else
                            frmWUC712_Chart.Show()
                        End If

                    Else
                        frmWUC712_Chart.Focus()
                    End If

                ElseIf e.Node.Name = "nCommunication" Then

                    ' Communication works the other way round from the branches above. While
                    ' offline, the frmOnline dialog is shown modally and the main menu and toolbar
                    ' online entries are updated afterwards. An already open download/upload form
                    ' is focused when online, but closed before the dialog when offline.
                    If MGE_CheckIsFormOpened("frmWUC712_Dwl_Up") = False Then

                        If CBool(gintOnLineStatus And 1) Then
                            gblnShowfrmWUC712_Dwl_Up = True
                        Else
                            frmOnline.ShowDialog()
                            frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                        End If
                    Else
                        If gintOnLineStatus And 1 Then
                            frmWUC712_Dwl_Up.Focus()
                        Else
                            frmWUC712_Dwl_Up.Close()
                            frmOnline.ShowDialog()
                            frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                        End If
                    End If
                End If

            End If

        End With

    End Sub

    ''' <summary>
    ''' The constructor makes the form an MDI child of the frmMain default instance and shows that
    ''' parent, so the explorer always lives inside the main window. It then attaches the popup menu
    ''' handlers.
    ''' </summary>
    Public Sub New()

        ' Este método é exigido pelo designer do Windows Form.
        InitializeComponent()

        'add form ao MDIParent
        Me.MdiParent = frmMain
        frmMain.Show()

        'adiciona os botões do menu pop-up
        InicializaMenuPopUp()

    End Sub


    ''' <summary>
    ''' Attaches the Click handlers of the copy, paste and paste-all items of the channel popup
    ''' menu.
    ''' </summary>
    Private Sub InicializaMenuPopUp()
        AddHandler MnuCopiar.Click, AddressOf MnuCopiar_Click
        AddHandler MnuColar.Click, AddressOf MnuColar_Click
        AddHandler MnuColarTodos.Click, AddressOf MnuColarTodos_Click
    End Sub


    ''' <summary>
    ''' Runs before the selection moves and writes the outgoing channel back to the database. It has
    ''' to run before AfterSelect, which loads the incoming channel into the same alarm form, or
    ''' edits made on the outgoing channel would be overwritten. With nothing selected yet, as on
    ''' first load, it returns at once.
    ''' </summary>
    Private Sub trwWUC712Config_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwWUC712Config.BeforeSelect

        Dim ftreenodeCurrent As TreeNode = trwWUC712Config.SelectedNode

        If IsNothing(ftreenodeCurrent) = True Then
            Exit Sub
        End If

        Dim fparentnode As TreeNode = ftreenodeCurrent.Parent
        Dim fNextinTreeView As String = ftreenodeCurrent.Text
        Dim fintCanalProp As Integer
        Dim fblnGetBDok As Boolean

        ' First saves whichever channel the alarm form itself reports as current through its
        ' fintCanal. The step is skipped when that form is closed, because there is nothing to
        ' save.
        If MGE_CheckIsFormOpened("frmWUC712AlarmeConfig") = True Then
            fintCanalProp = frmWUC712AlarmeConfig.fintCanal
            fblnGetBDok = frmWUC712AlarmeConfig.FunBlnSalvarBDDadosCanal(fintCanalProp)
            If fblnGetBDok = False Then
                MsgBox("Não foi possível salvar os dados do canal: " & fintCanalProp, MsgBoxStyle.Critical)
            End If
        End If

        With frmWUC712AlarmeConfig
            If IsNothing(fparentnode) = False Then

                ' When the outgoing node is a channel, the save is repeated using the node
                ' position: a node with Index 4 saves channel 5. If the alarm form is closed, the
                ' method stops here and nothing is written.
                If fparentnode.Name = "nCConfig" Or ftreenodeCurrent.Name = "nCConfig" Then

                    If MGE_CheckIsFormOpened("frmWUC712AlarmeConfig") = False Then
                        Exit Sub
                    Else
                        frmWUC712AlarmeConfig.Focus()
                    End If

                    If .panelConfigCanal.Visible = False Then
                        .panelConfigCanal.Visible = True
                        .panelAlarm.Visible = False
                        .panelConfigCanal.Location = .lblMark.Location
                    End If

                    Dim fintShortCanal As Integer = ftreenodeCurrent.Index + 1
                    Dim fblnSetBDok As Boolean = frmWUC712AlarmeConfig.FunBlnSalvarBDDadosCanal(fintShortCanal)

                    If fblnSetBDok = False Then
                        MsgBox("Não foi possível salvar os dados do canal: " & fintShortCanal, MsgBoxStyle.Critical)
                    End If

                End If

            End If

        End With

    End Sub


    Private Sub trwWUC712Config_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles trwWUC712Config.KeyDown
    End Sub

    Private Sub trwWUC712Config_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles trwWUC712Config.MouseWheel

    End Sub

    ''' <summary>
    ''' Handles clicks on a node. A left click re-runs the AfterSelect dispatch for a node that is
    ''' already selected, because clicking the selected node does not raise a new selection. A right
    ''' click builds the channel copy/paste menu or the animation screen menu and assigns it as the
    ''' form's context menu.
    ''' </summary>
    Private Sub trwWUC712Config_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwWUC712Config.NodeMouseClick
        Dim ftreenodeCurrent As TreeNode = trwWUC712Config.SelectedNode
        Dim fparentnode As TreeNode = ftreenodeCurrent.Parent
        Dim fNextinTreeView As TreeNode = e.Node
        Dim fNextinTreeViewp As TreeNode = fNextinTreeView.Parent
        Dim fintCanal As Short = fNextinTreeView.Index
        Dim fintCanalCanceled As Integer = 0

        ' For a left click, the dispatch runs only when the clicked node's Name equals the
        ' selected node's Name. Otherwise the selection events are left to respond, so each left
        ' click is handled once.
        If e.Button = MouseButtons.Left Then
            If ftreenodeCurrent.Name <> fNextinTreeView.Name Then
                Exit Sub
            Else
                With frmWUC712AlarmeConfig

                    If IsNothing(fNextinTreeViewp) = False Then
                        If fNextinTreeViewp.Name = "nCConfig" Then 'pai é o canal
                            If MGE_CheckIsFormOpened("frmWUC712AlarmeConfig") = False Then
                                frmWUC712AlarmeConfig.Show()
                            Else
                                frmWUC712AlarmeConfig.Focus()
                            End If

                            If .panelConfigCanal.Visible = False Then
                                .panelConfigCanal.Visible = True
                                .panelAlarm.Visible = False
                                .panelConfigCanal.Location = .lblMark.Location
                            End If

                            fintCanal = fintCanal + 1

                            If frmWUC712AlarmeConfig.FunBlnGetBDDadosCanal(fintCanal) = False Then
                                MsgBox("Não foi possível salvar os dados do canal: " & fintCanal, MsgBoxStyle.Critical)
                            End If

                        ElseIf fNextinTreeView.Name = "nCConfig" Then 'nó é o canal

                            If MGE_CheckIsFormOpened("frmWUC712AlarmeConfig") = False Then
                                frmWUC712AlarmeConfig.Show()
                            Else
                                frmWUC712AlarmeConfig.Focus()
                            End If

                            If .panelConfigCanal.Visible = False Then
                                .panelConfigCanal.Visible = True
                                .panelAlarm.Visible = False
                                .panelConfigCanal.Location = .lblMark.Location
                            End If

                            fintCanal = fintCanal + 1

                            If frmWUC712AlarmeConfig.FunBlnGetBDDadosCanal(fintCanal) = False Then
                                MsgBox("Não foi possível salvar os dados do canal: " & fintCanal, MsgBoxStyle.Critical)
                            End If

                        ElseIf fNextinTreeView.Name = "nAlarmeSaida" Then
                            If MGE_CheckIsFormOpened("frmWUC712AlarmeConfig") = False Then
                                frmWUC712AlarmeConfig.Show()
                            Else
                                frmWUC712AlarmeConfig.Focus()
                            End If

                            If .panelAlarm.Visible = False Then
                                .panelAlarm.Location = .lblMark.Location
                                .panelAlarm.Visible = True
                                .panelConfigCanal.Visible = False
                            End If

                        ElseIf fNextinTreeView.Name = "nAlarmeStatus" Then
                            If MGE_CheckIsFormOpened("frmMonit_Alarmes") = False Then

                                If gintOnLineStatus And 1 Then
                                    gblnShowfrmMonitoraAlarme = True
                                Else
                                    frmMonit_Alarmes.Show()
                                End If

                            Else
                                frmMonit_Alarmes.Focus()
                            End If

                        ElseIf fNextinTreeView.Name = "nMonitoringModbus" Then

                            If MGE_CheckIsFormOpened("frmmonitoracao") = False Then

                                If gintOnLineStatus And 1 Then
                                    gblnShowFormMonitoracao = True
                                Else
                                    frmmonitoracao.Show()
                                End If

                            Else
                                frmmonitoracao.Focus()
                            End If

                        ElseIf fNextinTreeView.Name = "nGrafico" Then

                            If MGE_CheckIsFormOpened("frmWUC712_Chart") = False Then

                                If gintOnLineStatus And 1 Then
                                    gblnShowFormGrafico = True
                                Else
                                    frmWUC712_Chart.Show()
                                End If

                            Else
                                frmWUC712_Chart.Focus()
                            End If

                        ElseIf fNextinTreeView.Name = "nCommunication" Then

                            If MGE_CheckIsFormOpened("frmWUC712_Dwl_Up") = False Then

                                If CBool(gintOnLineStatus And 1) Then
                                    gblnShowfrmWUC712_Dwl_Up = True
                                Else
                                    frmOnline.ShowDialog()
                                    frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                                End If
                            Else
                                If gintOnLineStatus And 1 Then
                                    frmWUC712_Dwl_Up.Focus()
                                Else
                                    frmWUC712_Dwl_Up.Close()
                                    frmOnline.ShowDialog()
                                    frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                                End If
                            End If
                        End If

                    End If
                End With

            End If

        ElseIf e.Button = MouseButtons.Right Then

            ' The channel offered for copying comes from the selected node, not from e.Node:
            ' selected Index 1 gives channel 2 in the menu captions.
            Dim _shRightClick As Short = ftreenodeCurrent.Index
            _shRightClick = _shRightClick + 1

            With frmWUC712AlarmeConfig

                If IsNothing(fNextinTreeViewp) = False Then

                    ' The copy/paste items are made visible only when the clicked node has a
                    ' parent and the selected node is "nCConfig" or one of its children. In every
                    ' other case all items of that menu are hidden.
                    If (IsNothing(fparentnode) = False AndAlso fparentnode.Name = "nCConfig") Or ftreenodeCurrent.Name = "nCConfig" Then

                        Sub_HabilitaDesabilitaMenuPopUp(MnuWUC712_CopyPaste, True)

                        Dim fblnSaveBD As Boolean

                        If MGE_CheckIsFormOpened("frmWUC712AlarmeConfig") = True Then
                            fblnSaveBD = frmWUC712AlarmeConfig.FunBlnSalvarBDDadosCanal(_shRightClick)
                            If fblnSaveBD = False Then
                                MsgBox("Não foi possível salvar os dados do canal: " & _shRightClick, MsgBoxStyle.Critical)
                            End If
                        End If

                        ' Captions come from the localised string table, using base ids 227
                        ' (copy), 228 (paste) and 229 (all) shifted by gintLanguage, followed by
                        ' the channel number.
                        MnuCopiar.Text = GetStrings(227 + gintLanguage) & ": " & _shRightClick

                        ' Both paste items are enabled only once a channel has been copied (a
                        ' nonzero value). With nothing copied, the paste caption ends in an empty
                        ' channel.
                        If fintCanalCopiadoWUC712 <> 0 Then
                            MnuColar.Enabled = True
                            MnuColar.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiadoWUC712
                            MnuColarTodos.Enabled = True
                            MnuColarTodos.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiadoWUC712 & " " & GetStrings(229 + gintLanguage)
                        Else
                            MnuColar.Enabled = False
                            MnuColar.Text = GetStrings(228 + gintLanguage) & ": "
                            MnuColarTodos.Enabled = False
                            MnuColarTodos.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiadoWUC712 & " " & GetStrings(229 + gintLanguage)
                        End If

                        ' Pasting a channel onto itself is blocked, but paste-to-all stays
                        ' available. For example, after copying channel 2, a right click on
                        ' channel 2 disables Colar and leaves ColarTodos enabled.
                        If fintCanalCopiadoWUC712 = _shRightClick Then
                            MnuColar.Enabled = False
                            MnuColar.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiadoWUC712
                        End If

                        ' The menu is assigned to the form's ContextMenuStrip, not to the tree's.
                        Me.ContextMenuStrip = MnuWUC712_CopyPaste
                    Else
                        Sub_HabilitaDesabilitaMenuPopUp(MnuWUC712_CopyPaste, False)
                    End If

                Else
                    Sub_HabilitaDesabilitaMenuPopUp(MnuWUC712_CopyPaste, False)
                End If
            End With

            ' Applies to the animation group node (names starting "nAnima") and the screen nodes
            ' (names starting "Tela"). All five screen commands start unchecked and disabled, and
            ' each case below then enables only what applies to it.
            If fNextinTreeView.Name.StartsWith("nAnima") Or fNextinTreeView.Name.StartsWith("Tela") Then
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

                ' On the group node, only "new screen" is enabled, since no screen is targeted.
                If fNextinTreeView.Name.StartsWith("nAnima") Then

                    Sub_HabilitaDesabilitaMenuPopUp(MnuWUC712_Animation, True)
                    MnuDeletar.Enabled = False
                    MnuEditar.Enabled = False
                    MnuRun.Enabled = False
                    MnuNovo.Enabled = True
                    mnuParar.Enabled = False

                ElseIf fNextinTreeView.Name.StartsWith("Tela") Then
                    ' A right click does not select a node by itself, so the screen is selected
                    ' here. That way the edit, delete, run and stop handlers, which all read
                    ' SelectedNode, act on the clicked screen.
                    trwWUC712Config.SelectedNode = fNextinTreeView
                    MnuDeletar.Enabled = True
                    MnuEditar.Enabled = True
                    MnuNovo.Enabled = False

                    ' Unlike the bit-0 tests elsewhere, any nonzero gintOnLineStatus counts as
                    ' online here. When online, run and stop are offered as opposites, based on
                    ' the screen's run flag in gstrucPropTela at the node's own index. When
                    ' offline, both are disabled.
                    If gintOnLineStatus Then
                        If gstrucPropTela(fNextinTreeView.Index).run = True Then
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
                    Sub_HabilitaDesabilitaMenuPopUp(MnuWUC712_Animation, False)
                End If

                Me.ContextMenuStrip = MnuWUC712_Animation
            End If

        End If

    End Sub

    ''' <summary>
    ''' Sets Visible on every item of the given menu to pblnControl.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pmnuPopUp As ContextMenuStrip, ByVal pblnControl As Boolean)

        Dim fintIndex As Integer = 0
        ' An empty menu leaves the loop without touching anything.
        While fintIndex <= pmnuPopUp.Items.Count - 1
            pmnuPopUp.Items(fintIndex).Visible = pblnControl
            fintIndex = fintIndex + 1
        End While

    End Sub

    ''' <summary>
    ''' Combines the BeforeSelect save and the AfterSelect load for node e in one call. It saves the
    ''' form's current channel and the selected channel, then dispatches on e exactly as AfterSelect
    ''' does for a newly selected node.
    ''' </summary>
    Private Sub SaveAndGetDataDB(ByVal e As System.Windows.Forms.TreeNode)
        Dim ftreenodeCurrent As TreeNode = trwWUC712Config.SelectedNode

        If IsNothing(ftreenodeCurrent) = True Then
            Exit Sub
        End If

        Dim fparentnode As TreeNode = ftreenodeCurrent.Parent
        Dim fNextinTreeView As String = ftreenodeCurrent.Text
        Dim fintCanalProp As Integer
        Dim fblnGetBDok As Boolean

        ' The error texts in this method report the 0-based node Index, while the save itself uses
        ' Index plus 1; for example, node Index 2 writes channel 3 but reports 2.
        If MGE_CheckIsFormOpened("frmWUC712AlarmeConfig") = True Then
            fintCanalProp = frmWUC712AlarmeConfig.fintCanal
            fblnGetBDok = frmWUC712AlarmeConfig.FunBlnSalvarBDDadosCanal(fintCanalProp)
            If fblnGetBDok = False Then
                MsgBox("Não foi possível salvar os dados dos canal: " & ftreenodeCurrent.Index, MsgBoxStyle.Critical)
            End If
        End If

        With frmWUC712AlarmeConfig
            If IsNothing(fparentnode) = False Then

                If fparentnode.Name = "nCConfig" Or ftreenodeCurrent.Name = "nCConfig" Then

                    If MGE_CheckIsFormOpened("frmWUC712AlarmeConfig") = False Then
                        Exit Sub
                    Else
                        frmWUC712AlarmeConfig.Focus()
                    End If

                    If .panelConfigCanal.Visible = False Then
                        .panelConfigCanal.Visible = True
                        .panelAlarm.Visible = False
                        .panelConfigCanal.Location = .lblMark.Location
                    End If

                    Dim fintShortCanal As Integer = ftreenodeCurrent.Index + 1
                    Dim fblnSetBDok As Boolean = frmWUC712AlarmeConfig.FunBlnSalvarBDDadosCanal(fintShortCanal)

                    If fblnSetBDok = False Then
                        MsgBox("Não foi possível salvar os dados dos canal: " & ftreenodeCurrent.Index, MsgBoxStyle.Critical)
                    End If

                End If

            End If

        End With

        '---------- consultas do nó atual
        Dim fThisNode As TreeNode = e
        ' From here on the node passed in as e drives the dispatch, not SelectedNode, so a caller
        ' can load a node other than the one currently selected.
        Dim fintCanal As Short = fThisNode.Index
        Dim fchildnode As TreeNode = fThisNode.Parent

        With frmWUC712AlarmeConfig
            If IsNothing(fchildnode) = False Then

                If fchildnode.Name = "nCConfig" Then

                    If MGE_CheckIsFormOpened(frmWUC712AlarmeConfig.Name) = False Then
                        frmWUC712AlarmeConfig.Show()
                    Else
                        frmWUC712AlarmeConfig.Focus()
                    End If

                    If .panelConfigCanal.Visible = False Then
                        .panelConfigCanal.Visible = True
                        .panelAlarm.Visible = False
                        .panelConfigCanal.Location = .lblMark.Location
                    End If

                    fintCanal = fintCanal + 1

                    If frmWUC712AlarmeConfig.FunBlnGetBDDadosCanal(fintCanal) = False Then
                        MsgBox("Não foi possível salvar os dados dos canal: " & fintCanal, MsgBoxStyle.Critical)
                    End If

                ElseIf fThisNode.Name = "nCConfig" Then

                    If MGE_CheckIsFormOpened("frmWUC712AlarmeConfig") = False Then
                        frmWUC712AlarmeConfig.Show()
                    Else
                        frmWUC712AlarmeConfig.Focus()
                    End If

                    If .panelConfigCanal.Visible = False Then
                        .panelConfigCanal.Visible = True
                        .panelAlarm.Visible = False
                        .panelConfigCanal.Location = .lblMark.Location
                    End If

                    fintCanal = fintCanal + 1

                    If frmWUC712AlarmeConfig.FunBlnGetBDDadosCanal(fintCanal) = False Then
                        MsgBox("Não foi possível salvar os dados dos canal: " & fintCanal, MsgBoxStyle.Critical)
                    End If

                ElseIf fThisNode.Name = "nAlarmeSaida" Then
                    If MGE_CheckIsFormOpened("frmWUC712AlarmeConfig") = False Then
                        frmWUC712AlarmeConfig.Show()
                    Else
                        frmWUC712AlarmeConfig.Focus()
                    End If

                    If .panelAlarm.Visible = False Then
                        .panelAlarm.Location = .lblMark.Location
                        .panelAlarm.Visible = True
                        .panelConfigCanal.Visible = False
                    End If

                ElseIf fThisNode.Name = "nAlarmeStatus" Then
                    If MGE_CheckIsFormOpened("frmMonit_Alarmes") = False Then

                        If gintOnLineStatus And 1 Then
                            gblnShowfrmMonitoraAlarme = True
                        Else
                            frmMonit_Alarmes.Show()
                        End If

                    Else
                        frmMonit_Alarmes.Focus()
                    End If


                ElseIf fThisNode.Name = "nMonitoringModbus" Then

                    If MGE_CheckIsFormOpened("frmmonitoracao") = False Then

                        If gintOnLineStatus And 1 Then
                            gblnShowFormMonitoracao = True
                        Else
                            frmmonitoracao.Show()
                        End If

                    Else
                        frmmonitoracao.Focus()
                    End If

                ElseIf fThisNode.Name = "nGrafico" Then

                    If MGE_CheckIsFormOpened("frmWUC712_Chart") = False Then

                        If gintOnLineStatus And 1 Then
                            gblnShowFormGrafico = True
                        Else
                            frmWUC712_Chart.Show()
                        End If

                    Else
                        frmWUC712_Chart.Focus()
                    End If

                ElseIf fThisNode.Name = "nCommunication" Then

                    If MGE_CheckIsFormOpened("frmWUC712_Dwl_Up") = False Then

                        If CBool(gintOnLineStatus And 1) Then
                            gblnShowfrmWUC712_Dwl_Up = True
                        Else
                            frmOnline.ShowDialog()
                            frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                        End If
                    Else
                        If gintOnLineStatus And 1 Then
                            frmWUC712_Dwl_Up.Focus()
                        Else
                            frmWUC712_Dwl_Up.Close()
                            frmOnline.ShowDialog()
                            frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                        End If
                    End If
                End If

            End If

        End With

    End Sub

    ''' <summary>
    ''' Pastes the copied channel onto the selected channel. It acts only while the menu item's
    ''' CheckState is Checked and always clears it again, whether the paste succeeds or fails.
    ''' </summary>
    Private Sub MnuColar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuColar.Click
        If Me.MnuColar.CheckState = CheckState.Checked Then


            Dim fblnColarCanal As Boolean
            fblnColarCanal = FunBlnColarCanal()
            If fblnColarCanal = False Then
                MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Critical)
                Me.MnuColar.CheckState = CheckState.Unchecked
                Exit Sub
            End If

            ' After a successful paste, the alarm form reloads the target channel from the
            ' database so it shows the values just written. For example, selected node Index 4
            ' reloads channel 5, and the caption becomes "<gstrEquip>: Canal 5".
            fblnColarCanal = frmWUC712AlarmeConfig.FunBlnGetBDDadosCanal(CShort(trwWUC712Config.SelectedNode.Index + 1))

            If fblnColarCanal = False Then
                MsgBox("Não foi possível salvar os dados do canal: " & (trwWUC712Config.SelectedNode.Index + 1), MsgBoxStyle.Critical)
            End If

            Dim fshortCanal As Short = Me.trwWUC712Config.SelectedNode.Index
            fshortCanal = fshortCanal + 1

            frmWUC712AlarmeConfig.Text = gstrEquip & ": Canal " & fshortCanal
            Me.MnuColar.CheckState = CheckState.Unchecked

        End If
    End Sub

    ''' <summary>
    ''' Stores the selected node's Index plus 1 as the copied channel, so later right clicks enable
    ''' pasting and the paste functions know which rows to read.
    ''' </summary>
    Private Sub MnuCopiar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuCopiar.Click
        Dim _shRightClick As Short
        _shRightClick = Me.trwWUC712Config.SelectedNode.Index
        Dim fintCodEqui As Integer = 0
        Dim fstrNomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(fintCodEqui, fstrNomeEqui)
        _shRightClick = _shRightClick + 1

        If _shRightClick = 0 Then
            MnuColar.Enabled = False
        Else
            MnuColar.Enabled = True
            MnuCopiar.Text = GetStrings(227 + gintLanguage) & ": " & _shRightClick
            fintCanalCopiadoWUC712 = _shRightClick
        End If
    End Sub

    ''' <summary>
    ''' Pastes the copied channel onto every channel, then reloads the selected channel into the
    ''' alarm form. The reload is attempted only if the paste returned True, and a failure in either
    ''' step shows one message, clears the CheckState and stops.
    ''' </summary>
    Private Sub MnuColarTodos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuColarTodos.Click


        If Me.MnuColarTodos.CheckState = CheckState.Checked Then

            Dim fblnColarTodosCanais As Boolean

            fblnColarTodosCanais = FunBlnColarTodosCanais()
            If fblnColarTodosCanais Then fblnColarTodosCanais = frmWUC712AlarmeConfig.FunBlnGetBDDadosCanal(CShort(trwWUC712Config.SelectedNode.Index + 1))
            If fblnColarTodosCanais = False Then
                MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Critical)
                Me.MnuColarTodos.CheckState = CheckState.Unchecked
                Exit Sub
            End If

            If fblnColarTodosCanais = False Then
                MsgBox("Não foi possível salvar os dados do canal: " & fintCanalCopiadoWUC712, MsgBoxStyle.Critical)
            End If

            Dim fshortCanal As Short = Me.trwWUC712Config.SelectedNode.Index
            fshortCanal = fshortCanal + 1

            frmWUC712AlarmeConfig.Text = gstrEquip & ": Canal " & fshortCanal
            Me.MnuColarTodos.CheckState = CheckState.Unchecked

        End If

    End Sub

    ''' <summary>
    ''' Copies the sensor settings and both alarms of channel fintCanalCopiadoWUC712 to all
    ''' channels. It first reads one row from "&lt;equipment&gt;_Config", writes those six fields to
    ''' every row (or only to channels 1 to 4 for a frequency input), then reads alarms 1 and 2 from
    ''' "&lt;equipment&gt;_Alarm" and writes them to each channel up to the total input count. It
    ''' returns False only when the user declines the frequency prompt.
    ''' </summary>
    Public Function FunBlnColarTodosCanais() As Boolean
        Dim fblnTodosColados As Boolean = False
        Dim fintCodEqui As Integer = 0
        Dim fstrNomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(fintCodEqui, fstrNomeEqui)


        Dim fintTotalInput As Integer
        Dim fbytIndexInput As Byte
        ' The four alarm arrays are sized 0 to 2 and indexed by alarm number 1 or 2, so element 0
        ' is never used.
        Dim fsngHisteres(2) As Single
        Dim fintCondAlarme(2) As Integer
        Dim fsngEspera(2) As Single
        Dim fsngSetPoint(2) As Single
        Dim fsqlString As String
        Dim PontoDecimal As Integer = 0
        Dim ind_min As Single = 0
        Dim ind_max As Single = 0
        Dim FreqMaxEng As Single = 0
        Dim frs As DAO.Recordset

        Dim alarme0 As Integer = 0
        Dim alarme1 As Integer = 0
        Dim alarme2 As Integer = 0
        Dim offset As Single = 0

        ' Table names are built from the equipment name returned by Sub_GetIDandNomeEqui. If the
        ' source row is missing or a field is DBNull, the matching local value keeps its 0
        ' default, and that 0 is what gets written.
        fsqlString = "SELECT * FROM " & fstrNomeEqui & "_Config WHERE IndexCanal = " & fintCanalCopiadoWUC712 & " ;"
        frs = gdbTrab.OpenRecordset(fsqlString, RecordsetTypeEnum.dbOpenDynaset)
        If Not frs.EOF Then
            If frs.Fields("TipoSensor").Value IsNot DBNull.Value Then
                alarme0 = frs.Fields("TipoSensor").Value
            End If

            If frs.Fields("Offset").Value IsNot DBNull.Value Then
                offset = frs.Fields("Offset").Value
            End If

            If frs.Fields("PDecimal").Value IsNot DBNull.Value Then
                PontoDecimal = frs.Fields("PDecimal").Value
            End If

            If frs.Fields("Ind_Min").Value IsNot DBNull.Value Then
                ind_min = frs.Fields("Ind_Min").Value
            End If

            If frs.Fields("Ind_Max").Value IsNot DBNull.Value Then
                ind_max = frs.Fields("Ind_Max").Value
            End If

            If frs.Fields("FreqMaxUnEng").Value IsNot DBNull.Value Then
                FreqMaxEng = frs.Fields("FreqMaxUnEng").Value
            End If
        End If
        frs.Close()

        ' TipoSensor value 16 is the frequency input type, which the prompt restricts to channels
        ' 1 to 4. Answering Yes limits the config update to those rows; answering No leaves the
        ' function with its default False before anything is written.
        If alarme0 = 16 Then   ' Se o primeiro a ser colado for de frequencia, so pode colar nos 4 primeiros

            ' msgbox para alertar que so é possivel colar de 1 a 4
            If MsgBox("O tipo de entrada copiado é Freqüência. Este tipo de entrada somente é definido para os canais 1 a 4. " & _
                                    "Clicando em 'Sim' os tipo de entrada Freqüência sera colado para os canais 1 a 4. " & _
                                    "Clicando em 'Não' será abortada a operação.", _
                                    MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

                fsqlString = "SELECT * FROM " & fstrNomeEqui & "_Config WHERE IndexCanal >= 1 AND IndexCanal <= 4 ;"

            Else
                Exit Function
            End If
        Else
            fsqlString = "SELECT * FROM " & fstrNomeEqui & "_Config ;"
        End If

        ' The source channel's own row is in the result set too and is rewritten with its own
        ' values. Each row is committed by its own Edit/Update pair before MoveNext.
        frs = gdbTrab.OpenRecordset(fsqlString, RecordsetTypeEnum.dbOpenDynaset)

        If Not frs.EOF Then

            While Not frs.EOF

                With frs
                    .Edit()

                    frs.Fields("TipoSensor").Value = alarme0
                    frs.Fields("Offset").Value = offset
                    frs.Fields("PDecimal").Value = PontoDecimal
                    frs.Fields("Ind_Min").Value = ind_min
                    frs.Fields("Ind_Max").Value = ind_max
                    frs.Fields("FreqMaxUnEng").Value = FreqMaxEng

                    .Update(UpdateTypeEnum.dbUpdateRegular, False)
                    .MoveNext()

                End With

            End While

        End If

        frs.Close()

        '-------------
        'Alarme------'
        '-------------

        Dim fintCountAlarm As Byte
        Dim frsAlarme As DAO.Recordset

        ' The source alarms are read before any alarm row is written. This matters because the
        ' write loop below also rewrites the source channel's alarm rows.
        For fintCountAlarm = 1 To 2
            fsqlString = "SELECT * FROM " & fstrNomeEqui & "_Alarm WHERE IndexCanal = " & fintCanalCopiadoWUC712 & " and Alarme = " & fintCountAlarm & ";"

            frsAlarme = gdbTrab.OpenRecordset(fsqlString, RecordsetTypeEnum.dbOpenDynaset)

            If Not frsAlarme.EOF Then

                If frsAlarme.Fields("Histerese").Value IsNot DBNull.Value Then
                    fsngHisteres(fintCountAlarm) = frsAlarme.Fields("Histerese").Value
                End If

                If frsAlarme.Fields("Cond_Alarme").Value IsNot DBNull.Value Then
                    fintCondAlarme(fintCountAlarm) = frsAlarme.Fields("Cond_Alarme").Value
                End If

                If frsAlarme.Fields("Espera").Value IsNot DBNull.Value Then
                    fsngEspera(fintCountAlarm) = frsAlarme.Fields("Espera").Value
                End If

                If frsAlarme.Fields("SetPoint").Value IsNot DBNull.Value Then
                    fsngSetPoint(fintCountAlarm) = frsAlarme.Fields("SetPoint").Value
                End If
            End If
            frsAlarme.Close()
        Next

        'loop por todos os canais
        fintTotalInput = MCO_FunInt_GetTotalInput(fintCodEqui)
        Dim cont As Integer = 0

        ' The alarm copy is not limited by the frequency choice above: it covers channels 1 to the
        ' count from MCO_FunInt_GetTotalInput, and a channel or alarm without a row is skipped.
        ' For example, with 8 inputs, 16 lookups are made.
        For cont = 1 To fintTotalInput  '---- for de canais
            For fbytIndexInput = 1 To 2 'For de alarme histerese condicao alarme espera , setpoint
                fsqlString = "SELECT * FROM " & fstrNomeEqui & "_Alarm WHERE IndexCanal = " & cont & " and Alarme = " & fbytIndexInput & ";"

                frs = gdbTrab.OpenRecordset(fsqlString, RecordsetTypeEnum.dbOpenDynaset)

                If Not frs.EOF Then
                    With frs
                        .Edit()
                        frs.Fields("Histerese").Value = fsngHisteres(fbytIndexInput)
                        frs.Fields("Cond_Alarme").Value = fintCondAlarme(fbytIndexInput)
                        frs.Fields("Espera").Value = fsngEspera(fbytIndexInput)
                        frs.Fields("SetPoint").Value = fsngSetPoint(fbytIndexInput)

                        .Update(UpdateTypeEnum.dbUpdateRegular, False)
                    End With
                End If

                frs.Close()
            Next
        Next

        fblnTodosColados = True
        Return fblnTodosColados
    End Function

    ''' <summary>
    ''' Copies the sensor settings and both alarms of channel fintCanalCopiadoWUC712 onto the
    ''' selected channel only. It returns False, without writing, when a frequency input would land
    ''' on a channel above 4; otherwise it returns True.
    ''' </summary>
    Public Function FunBlnColarCanal() As Boolean

        Dim fblnColado As Boolean = False

        ' The target channel is the selected node's position plus 1, not a number stored in the
        ' node.
        Dim _shRightClick As Short = Me.trwWUC712Config.SelectedNode.Index ' minhas mudanca em indice ao inves de fisico
        _shRightClick = _shRightClick + 1

        Dim fintCodEqui As Integer = 0
        Dim fstrNomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(fintCodEqui, fstrNomeEqui)

        Dim fintTotalInput As Integer
        Dim fbytIndexInput As Byte
        Dim fsngHisteres(2) As Single
        Dim fintCondAlarme(2) As Integer
        Dim fsngEspera(2) As Single
        Dim fsngSetPoint(2) As Single
        Dim fsqlString As String
        Dim PontoDecimal As Integer = 0
        Dim ind_min As Single = 0
        Dim ind_max As Single = 0
        Dim FreqMaxEng As Single = 0
        Dim frs As DAO.Recordset

        Dim alarme0 As Integer = 0
        Dim alarme1 As Integer = 0
        Dim alarme2 As Integer = 0
        Dim offset As Single = 0

        fsqlString = "SELECT * FROM " & fstrNomeEqui & "_Config WHERE IndexCanal = " & fintCanalCopiadoWUC712 & " ;"
        frs = gdbTrab.OpenRecordset(fsqlString, RecordsetTypeEnum.dbOpenDynaset)
        If Not frs.EOF Then
            If frs.Fields("TipoSensor").Value IsNot DBNull.Value Then
                alarme0 = frs.Fields("TipoSensor").Value
            End If

            If frs.Fields("Offset").Value IsNot DBNull.Value Then
                offset = frs.Fields("Offset").Value
            End If

            If frs.Fields("PDecimal").Value IsNot DBNull.Value Then
                PontoDecimal = frs.Fields("PDecimal").Value
            End If

            If frs.Fields("Ind_Min").Value IsNot DBNull.Value Then
                ind_min = frs.Fields("Ind_Min").Value
            End If

            If frs.Fields("Ind_Max").Value IsNot DBNull.Value Then
                ind_max = frs.Fields("Ind_Max").Value
            End If

            If frs.Fields("FreqMaxUnEng").Value IsNot DBNull.Value Then
                FreqMaxEng = frs.Fields("FreqMaxUnEng").Value
            End If
        End If
        frs.Close()

        ' A frequency source (TipoSensor 16) may be pasted only onto channels 1 to 4. For example,
        ' pasting onto channel 5 shows the notice, and the OK-only box always returns Ok, so
        ' control jumps to Abortando with fblnColado still False.
        If alarme0 = 16 Then   ' Se o primeiro a ser colado for de frequencia, so pode colar nos 4 primeiros

            If _shRightClick > 4 Then
                If MsgBox("O tipo de entrada copiado é Freqüência. Este tipo de entrada somente é definido para os canais 1 a 4. " & _
                    "Desta forma não é possível colar para o canal " & _shRightClick & " .Esta operação será abortada.", _
                    MsgBoxStyle.Information) = MsgBoxResult.Ok Then
                    GoTo Abortando
                End If

            End If
        Else
            fsqlString = "SELECT * FROM " & fstrNomeEqui & "_Config ;"
        End If

        ' Only the target channel's config row is selected. If it does not exist, nothing is
        ' written, yet the alarm step below still runs.
        fsqlString = "SELECT * FROM " & fstrNomeEqui & "_Config WHERE IndexCanal = " & _shRightClick & ";"
        frs = gdbTrab.OpenRecordset(fsqlString, RecordsetTypeEnum.dbOpenDynaset)

        If Not frs.EOF Then

            frs.Edit()

            frs.Fields("TipoSensor").Value = alarme0
            frs.Fields("Offset").Value = offset
            frs.Fields("PDecimal").Value = PontoDecimal
            frs.Fields("Ind_Min").Value = ind_min
            frs.Fields("Ind_Max").Value = ind_max
            frs.Fields("FreqMaxUnEng").Value = FreqMaxEng

            frs.Update(UpdateTypeEnum.dbUpdateRegular, False)
            frs.MoveNext()


        End If
        frs.Close()


        '-------------
        'Alarme------'
        '-------------

        Dim fintCountAlarm As Byte
        Dim frsAlarme As DAO.Recordset

        ' Alarms 1 and 2 of the source are buffered first and then written to the target's rows
        ' for the same alarm numbers. For a missing source row the buffers keep 0.
        For fintCountAlarm = 1 To 2
            fsqlString = "SELECT * FROM " & fstrNomeEqui & "_Alarm WHERE IndexCanal = " & fintCanalCopiadoWUC712 & " and Alarme = " & fintCountAlarm & ";"

            frsAlarme = gdbTrab.OpenRecordset(fsqlString, RecordsetTypeEnum.dbOpenDynaset)

            If Not frsAlarme.EOF Then

                If frsAlarme.Fields("Histerese").Value IsNot DBNull.Value Then
                    fsngHisteres(fintCountAlarm) = frsAlarme.Fields("Histerese").Value
                End If

                If frsAlarme.Fields("Cond_Alarme").Value IsNot DBNull.Value Then
                    fintCondAlarme(fintCountAlarm) = frsAlarme.Fields("Cond_Alarme").Value
                End If

                If frsAlarme.Fields("Espera").Value IsNot DBNull.Value Then
                    fsngEspera(fintCountAlarm) = frsAlarme.Fields("Espera").Value
                End If

                If frsAlarme.Fields("SetPoint").Value IsNot DBNull.Value Then
                    fsngSetPoint(fintCountAlarm) = frsAlarme.Fields("SetPoint").Value
                End If

            End If
            frsAlarme.Close()

        Next
        fintTotalInput = MCO_FunInt_GetTotalInput(fintCodEqui)
        Dim cont As Integer = 0

        For fbytIndexInput = 1 To 2 'For de alarme histerese condicao alarme espera , setpoint
            fsqlString = "SELECT * FROM " & fstrNomeEqui & "_Alarm WHERE IndexCanal = " & _shRightClick & " and Alarme = " & fbytIndexInput & ";"

            frsAlarme = gdbTrab.OpenRecordset(fsqlString, RecordsetTypeEnum.dbOpenDynaset)
            If Not frsAlarme.EOF Then
                With frsAlarme
                    .Edit()

                    frsAlarme.Fields("Histerese").Value = fsngHisteres(fbytIndexInput)
                    frsAlarme.Fields("Cond_Alarme").Value = fintCondAlarme(fbytIndexInput)
                    frsAlarme.Fields("Espera").Value = fsngEspera(fbytIndexInput)
                    frsAlarme.Fields("SetPoint").Value = fsngSetPoint(fbytIndexInput)

                    .Update(UpdateTypeEnum.dbUpdateRegular, False)
                End With
            End If
            frsAlarme.Close()
        Next

        fblnColado = True
' The abort path reaches this label before fblnColado is set to True, so the function returns
' False there; the normal path arrives with True.
Abortando:

        Return fblnColado


    End Function

    Private Sub MnuWUC712_CopyPaste_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MnuWUC712_CopyPaste.Opening

    End Sub


    ''' <summary>
    ''' Creates a new screen under the animation group node. It adds a tree node, grows
    ''' gstrucPropTela, lets the properties dialog edit it, opens a frmScreen for it and inserts a
    ''' matching TelasDef row. Node position, array index and Indice all use the same number.
    ''' </summary>
    Private Sub MnuNovo_Click(sender As Object, e As System.EventArgs) Handles MnuNovo.Click
        If trwWUC712Config.SelectedNode.Name.StartsWith("nAnima") Then
            Dim fnodeSelectAnima, fnodeParentAnima As TreeNode
            fnodeSelectAnima = trwWUC712Config.SelectedNode
            fnodeParentAnima = fnodeSelectAnima.Parent

            ' The new screen's index is the current child count: with screens 0 to 2 present, the
            ' new one gets index 3. This relies on gstrucPropTela having one entry per existing
            ' screen node.
            Dim fintIndextela = fnodeSelectAnima.Nodes.Count
            ' GiveNameTela starts searching at the new index, so screen 3 is offered "Tela 3"
            ' unless TelasDef already has that name.
            Dim fstrnameTela As String = GiveNameTela(fintIndextela)  'usar a funcao de buscar nome de tela desocupada

            fnodeSelectAnima.Nodes.Add(fstrnameTela)

            fnodeSelectAnima.Nodes(fintIndextela).Name = "Tela_" & fintIndextela

            fnodeSelectAnima.ExpandAll()


            ' ReDim Preserve keeps the existing entries and raises the upper bound to the new
            ' index, adding exactly one element when the array length matched the node count.
            ReDim Preserve gstrucPropTela(fintIndextela)
            gstrucPropTela(fintIndextela).sstrNomeTela = fstrnameTela

            ginSelectScreeen = fintIndextela

            frmScreenPropriedade.txtName.Text = fstrnameTela
            frmScreenPropriedade.fintIndex = fintIndextela
            ' The properties dialog receives the index and runs modally. The name and description
            ' read from gstrucPropTela after it returns are what the form caption and the INSERT
            ' use.
            frmScreenPropriedade.ShowDialog()

            gstrucPropTela(fintIndextela).frmTela = New frmScreen
            gstrucPropTela(fintIndextela).frmTela.Name = "Tela_" & fintIndextela
            gstrucPropTela(fintIndextela).frmTela.Text = gstrucPropTela(fintIndextela).sstrNomeTela
            gstrucPropTela(fintIndextela).frmTela.Show()

            ' Single quotes inside the name and description are doubled, so they stay inside the
            ' SQL string literals.
            gdbTrab.Execute("INSERT INTO TelasDef (Indice, Nome, Comentario) VALUES ('" & fintIndextela & "','" & Replace(gstrucPropTela(fintIndextela).sstrNomeTela, "'", "''") & "','" & Replace(gstrucPropTela(fintIndextela).sstrDescTela, "'", "''") & "' );")

            ' When a document is opened or has been saved, frmMain.Sub_IndicarMudanca(True) is
            ' called to flag that it has changed.
            If CBool(gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
                frmMain.Sub_IndicarMudanca(True)
            End If


        End If
    End Sub

    ''' <summary>
    ''' Returns the first name of the form "Tela n", for n from pintTelaProp up to 200, that has no
    ''' row in TelasDef. For example, with "Tela 2" taken and pintTelaProp 2, it returns "Tela 3".
    ''' If every name up to "Tela 200" exists, no value is assigned and the result is Nothing.
    ''' </summary>
    Private Function GiveNameTela(ByVal pintTelaProp As Integer) As String
        Dim fstrNameTela As String

        For fintIndex = pintTelaProp To 200
            fstrNameTela = "Tela " & fintIndex

            Dim SqlString As String = "SELECT * FROM TelasDef WHERE Nome = '" & fstrNameTela & "' ; "
            Dim frs As DAO.Recordset = gdbTrab.OpenRecordset(SqlString, RecordsetTypeEnum.dbOpenDynaset)

            ' An empty result means the name is free. The recordset is closed before Exit For,
            ' because the Close after the If is skipped on that path.
            If Not frs.EOF Then
            Else
                GiveNameTela = fstrNameTela
                frs.Close()
                Exit For
            End If
            frs.Close()

        Next


    End Function

    ''' <summary>
    ''' Edits the selected screen through the modal properties dialog. It reopens or focuses its
    ''' frmScreen, then writes the name and description back to the TelasDef row with the same
    ''' Indice.
    ''' </summary>
    Private Sub MnuEditar_Click(sender As Object, e As System.EventArgs) Handles MnuEditar.Click

        If trwWUC712Config.SelectedNode.Name.StartsWith("Tela") Then
            Dim fnodeSelectAnima, fnodeParentAnima As TreeNode
            fnodeSelectAnima = trwWUC712Config.SelectedNode

            fnodeParentAnima = fnodeSelectAnima.Parent

            ' The screen's index is its position under the animation node, which must match its
            ' slot in gstrucPropTela.
            Dim fintIndextela = fnodeSelectAnima.Index
            frmScreenPropriedade.txtName.Text = gstrucPropTela(fintIndextela).sstrNomeTela

            frmScreenPropriedade.fintIndex = fintIndextela
            frmScreenPropriedade.ShowDialog()

            ginSelectScreeen = fintIndextela


            ' The open-form check uses the stored form's Name ("Tela_" plus the index), so the
            ' entry's frmTela must not be Nothing. If no form with that name is open, a fresh
            ' frmScreen replaces the stored one, and it gets its Name and caption only after Show.
            If MGE_CheckIsFormOpened(gstrucPropTela(fintIndextela).frmTela.Name) = False Then
                gstrucPropTela(fintIndextela).frmTela = New frmScreen
                gstrucPropTela(fintIndextela).frmTela.Show()
            Else
                gstrucPropTela(fintIndextela).frmTela.Focus()
            End If

            gstrucPropTela(fintIndextela).frmTela.Text = gstrucPropTela(fintIndextela).sstrNomeTela
            gstrucPropTela(fintIndextela).frmTela.Name = "Tela_" & fintIndextela
            gdbTrab.Execute("UPDATE TelasDef SET Indice = '" & fintIndextela & "', Nome = '" & Replace(gstrucPropTela(fintIndextela).sstrNomeTela, "'", "''") _
            & "' , Comentario = '" & Replace(gstrucPropTela(fintIndextela).sstrDescTela, "'", "''") & "'  WHERE Indice = " & fintIndextela & "; ")

            If CBool(gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
                frmMain.Sub_IndicarMudanca(True)
            End If

        End If


    End Sub

    ''' <summary>
    ''' Deletes the selected screen. It removes the node, closes its form, shifts the later
    ''' gstrucPropTela entries down by one, shrinks the array, and then deletes the TelasDef and
    ''' TelaControleDef rows and decrements the indices above it.
    ''' </summary>
    Private Sub MnuDeletar_Click(sender As Object, e As System.EventArgs) Handles MnuDeletar.Click
        If trwWUC712Config.SelectedNode.Name.StartsWith("Tela") Then
            Dim fnodeSelectAnima As TreeNode
            fnodeSelectAnima = trwWUC712Config.SelectedNode

            Dim fintIndextela = fnodeSelectAnima.Index
            ' The node is removed first; the TreeView then gives the following screen nodes
            ' positions one lower, which matches the array shift below.
            fnodeSelectAnima.Remove()

            gstrucPropTela(fintIndextela).frmTela.Close()

            'redimensionar array

            Dim fobjTelas As Object = gstrucPropTela
            Dim fintTamanhoReduzido As Short
            Dim shTelas As Short
            ' Each entry after the deleted one takes its successor's value, walking forward so
            ' that every source is read before it is overwritten. The last entry is left as it was
            ' and is dropped by the resize. Indexing fobjTelas as Object relies on late binding.
            For shTelas = 0 To gstrucPropTela.Length - 1


                If shTelas >= fintIndextela Then
                    If shTelas <> gstrucPropTela.Length - 1 Then
                        gstrucPropTela(shTelas) = fobjTelas(shTelas + 1)
                    End If
                End If


            Next

            fobjTelas = gstrucPropTela
            ' The new upper bound is Length - 2, one element fewer. For example, three screens (0
            ' to 2) with screen 1 deleted shrink to two, holding the old screens 0 and 2.
            fintTamanhoReduzido = fobjTelas.Length - 2
            gstrucPropTela = Nothing
            ReDim gstrucPropTela(fintTamanhoReduzido)

            ' Every screen form, closed ones included, gets its Name renumbered to "Tela_" plus
            ' the new index, because MnuEditar_Click finds an open screen by that name.
            For i As Short = 0 To gstrucPropTela.Length - 1
                gstrucPropTela(i) = fobjTelas(i)
                If Not gstrucPropTela(i).frmTela Is Nothing Then
                    gstrucPropTela(i).frmTela.Name = "Tela_" & i
                End If
            Next

            fobjTelas = Nothing

            ' The database follows the same renumbering. The deleted screen's TelasDef row and its
            ' TelaControleDef rows are removed, and higher Indice and IndiceTela values are
            ' decremented. For example, rows 0, 1, 2 with 1 deleted become 0 and 1, which keeps
            ' Indice equal to node position for the next load.
            gdbTrab.Execute(" DELETE * FROM TelasDef WHERE Indice = " & fintIndextela & "; ")
            gdbTrab.Execute(" DELETE * FROM  TelaControleDef WHERE IndiceTela = " & fintIndextela & " ; ")
            ' para os filhos e pais

            gdbTrab.Execute("UPDATE TelasDef SET Indice = Indice - 1 WHERE Indice > " & fintIndextela & "; ")
            gdbTrab.Execute("UPDATE TelaControleDef SET IndiceTela = IndiceTela - 1 WHERE IndiceTela > " & fintIndextela & " ; ")


            If CBool(gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Marks the selected screen as running in memory, in its node caption and in TelasDef, flags
    ''' the document as changed, and starts the animation through Sub_RunAnimation(True).
    ''' </summary>
    Private Sub MnuRun_Click(sender As Object, e As System.EventArgs) Handles MnuRun.Click
        Dim fnodeSelectAnima As TreeNode
        fnodeSelectAnima = trwWUC712Config.SelectedNode
        Dim fintIndextela = fnodeSelectAnima.Index

        gstrucPropTela(fintIndextela).run = True

        fnodeSelectAnima.Text = fnodeSelectAnima.Text & " [Running]"
        ' Run is written as -1, the value Access stores for True; mnuParar_Click writes 0 for
        ' False.
        gdbTrab.Execute("UPDATE TelasDef SET Run = -1 WHERE Indice = " & fintIndextela & "; ")

        If CBool(gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
            frmMain.Sub_IndicarMudanca(True)
        End If

        Sub_RunAnimation(True)
    End Sub

    ''' <summary>
    ''' Clears the selected screen's run flag, restores the node caption from the stored screen name
    ''' (which drops the " [Running]" suffix), stores Run = 0, flags the change and calls
    ''' Sub_RunAnimation(False).
    ''' </summary>
    Private Sub mnuParar_Click(sender As Object, e As System.EventArgs) Handles mnuParar.Click
        Dim fnodeSelectAnima As TreeNode
        fnodeSelectAnima = trwWUC712Config.SelectedNode
        Dim fintIndextela = fnodeSelectAnima.Index

        gstrucPropTela(fintIndextela).run = False
        fnodeSelectAnima.Text = gstrucPropTela(fintIndextela).sstrNomeTela

        gdbTrab.Execute("UPDATE TelasDef SET Run = 0 WHERE Indice = " & fintIndextela & "; ")

        If CBool(gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
            frmMain.Sub_IndicarMudanca(True)
        End If

        Sub_RunAnimation(False)
    End Sub

#End Region

End Class
