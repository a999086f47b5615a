' Drives a tree-view navigator for configuring equipment. For nodes under nCConfig, BeforeSelect
' saves the channel held by frmWED701_Config and AfterSelect loads the newly selected one. Other
' named nodes open or focus monitoring, chart and communication forms; while bit 0 of
' gintOnLineStatus is set and such a form is closed, they only raise a global show flag.
' Right-clicks prepare copy and paste items that move a channel's rows between the equipment's
' _Config and _Alarm tables in gdbTrab, with fintCanalCopiadoWUC711 carrying the copied channel
' between clicks. Screen nodes keep tree position, gstrucPropTela index and the TelasDef Indice
' column in step.
Option Compare Text

Imports System
Imports System.Runtime
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports VB = Microsoft.VisualBasic
Imports System.ComponentModel

Public Class frmWED701_Explorer

    ''' <summary>
    ''' Constructor; after building the designer controls it makes the default frmMain instance this
    ''' form's MDI parent and wires the Click handlers of the copy and paste pop-up items.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        ' Shows frmMain so the MDI container is on screen whenever the explorer is created, even
        ' if the explorer is created before the main window is visible.
        frmMain.Show()
        InicializaMenuPopUp()

    End Sub

    ''' <summary>
    ''' When the explorer closes, hands the configuration menu item and its toolbar button to
    ''' frmMain.sub_AjustaMenuToolBar so the main window can update them now the explorer is gone.
    ''' </summary>
    Private Sub frmWED701_Explorer_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False)

    End Sub

    ''' <summary>
    ''' On load the whole tree is expanded, a first channel node is selected and the configuration
    ''' form is shown, or focused if it is already open. Option Compare Text makes the = and
    ''' &lt;&gt; tests on node names case-insensitive.
    ''' </summary>
    Private Sub frmWED701_Explorer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        trwWED701Config.ExpandAll()

        Dim node As TreeNode = trwWED701Config.Nodes(0)
        Dim intCount As Integer = node.GetNodeCount(True)

        ' Assigning SelectedNode raises BeforeSelect and AfterSelect, so this first selection
        ' loads its channel the same way a user click would. Nodes(0).Nodes(0).Nodes(0) requires
        ' three levels of nodes under the first root, otherwise the indexer throws.
        trwWED701Config.SelectedNode = trwWED701Config.Nodes(0).Nodes(0).Nodes(0)

        ' MGE_CheckIsFormOpened is asked by form name; an open form is focused instead of being
        ' shown again.
        If MGE_CheckIsFormOpened("frmWED701_Config") = False Then
            frmWED701_Config.Show()
        Else
            frmWED701_Config.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Runs after the selection changes and acts only on nodes that have a parent, so root nodes
    ''' fall through untouched. Children of nCConfig, and the nCConfig node itself, load a rule into
    ''' frmWED701_Config. Nodes named nAlarmeStatus, nMonitoringModbus, nGrafico or nCommunication
    ''' open or focus their forms. By the time this runs, BeforeSelect has already saved the channel
    ''' the form held before.
    ''' </summary>
    Private Sub trwWED701Config_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trwWED701Config.AfterSelect

        ' Tree index is zero-based; the channel number passed to the database calls is this index
        ' plus one.
        Dim pintCanal As Short = e.Node.Index
        Dim tmpNode As TreeNode
        Dim pintRes As Boolean

        tmpNode = e.Node.Parent

        With frmWED701_Config
            If Not IsNothing(tmpNode) Then
                ' Example: the third child of nCConfig has Index 2, so channel 3 is read into the
                ' form and the caption becomes "Regra: 3".
                If tmpNode.Name = "nCConfig" Then
                    If MGE_CheckIsFormOpened(frmWED701_Config.Name) = False Then
                        frmWED701_Config.Show()
                    Else
                        frmWED701_Config.Focus()
                    End If
                    pintCanal = pintCanal + 1
                    ' FunBlnGetBDDadosCanal returns False when the read fails; the caption is
                    ' updated regardless.
                    pintRes = frmWED701_Config.FunBlnGetBDDadosCanal(pintCanal)
                    If pintRes = False Then
                        MsgBox("Não foi possível salvar os dados do Regra: " & pintCanal, MsgBoxStyle.Critical)
                    End If
                    frmWED701_Config.Text = "Regra: " & pintCanal

                ElseIf e.Node.Name = "nCConfig" Then
                    If MGE_CheckIsFormOpened("frmWED701_Config") = False Then
                        frmWED701_Config.Show()
                    Else
                        frmWED701_Config.Focus()
                    End If
                    ' When nCConfig itself is selected, its own Index plus one is used as the
                    ' channel number, so the channel loaded depends on where nCConfig sits among
                    ' its siblings.
                    pintCanal = pintCanal + 1
                    pintRes = frmWED701_Config.FunBlnGetBDDadosCanal(pintCanal)
                    If pintRes = False Then
                        MsgBox("Não foi possível salvar os dados do canal: " & pintCanal, MsgBoxStyle.Critical)
                    End If
                    frmWED701_Config.Text = "Regra: " & pintCanal

                ElseIf e.Node.Name = "nAlarmeStatus" Then
                    If MGE_CheckIsFormOpened("frmWED701_MonitoraStatus") = False Then
                        ' The Integer gintOnLineStatus is masked with 1 and the result converted
                        ' to Boolean. For example, 3 And 1 gives 1, so only the global flag is
                        ' raised and this method does not show the form. 2 And 1 gives 0, so the
                        ' form is shown directly.
                        If gintOnLineStatus And 1 Then
                            gblnShowfrmMonitoraStatusWED701 = True
                        Else
                            frmWED701_MonitoraStatus.Show()
                        End If
                    Else
                        frmWED701_MonitoraStatus.Focus()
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
                    If MGE_CheckIsFormOpened("frmVBChartWUC711") = False Then
                        If gintOnLineStatus And 1 Then
                            gblnShowFormGrafico = True
                        Else
                            frmWUC711_Chart.Show()
                        End If
                    Else
                        frmWUC711_Chart.Focus()
                    End If

                ElseIf e.Node.Name = "nCommunication" Then
                    If MGE_CheckIsFormOpened("frmWED701_Comm") = False Then
                        If gintOnLineStatus And 1 Then
                            gblnShowfrmWED701_Comm = True
                        Else
                            frmWED701_Comm.Show()
                        End If
                    Else
                        If gintOnLineStatus And 1 Then
                            frmWED701_Comm.Focus()
                        Else
                            ' With bit 0 clear, an already open communication form is closed and
                            ' shown again. Default form instances are recreated once the old one
                            ' is disposed by Close, so the reopened form starts from a new
                            ' instance.
                            frmWED701_Comm.Close()
                            frmWED701_Comm.Show()
                        End If

                    End If
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Channel number (1-based) last copied with MnuCopiar; 0 means nothing has been copied yet.
    ''' MnuCopiar_Click sets it, the right-click setup reads it to enable and label the paste items,
    ''' and both paste functions use it as the source IndexCanal.
    ''' </summary>
    Private fintCanalCopiadoWUC711 As Short = 0

    ''' <summary>
    ''' Attaches the Click handlers of the three copy and paste items at construction time.
    ''' </summary>
    Private Sub InicializaMenuPopUp()

        ' Definição do evento de clique
        AddHandler MnuCopiar.Click, AddressOf MnuCopiar_Click
        AddHandler MnuColar.Click, AddressOf MnuColar_Click
        AddHandler MnuColarTodos.Click, AddressOf MnuColarTodos_Click

    End Sub

    ''' <summary>
    ''' Before the selection moves, writes whatever frmWED701_Config is editing back to the database
    ''' under the channel the form itself holds (fintCanal), not under the node being left. This
    ''' keeps edits from being lost when AfterSelect reads another channel into the form. It runs
    ''' for every selection change, whatever kind of node is involved.
    ''' </summary>
    Private Sub trwWED701Config_BeforeSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwWED701Config.BeforeSelect

        Dim pobjNode As TreeNode

        pobjNode = trwWED701Config.SelectedNode

        ' The very first selection has no previous node, so there is nothing to save.
        If IsNothing(pobjNode) Then Exit Sub
        Dim pobjNodeParent As TreeNode = pobjNode.Parent
        Dim pstrTagName As String = pobjNode.Text

        If MGE_CheckIsFormOpened("frmWED701_Config") = True Then
            Dim pintCanal As Integer = frmWED701_Config.fintCanal
            Dim pblnRes As Boolean

            pblnRes = frmWED701_Config.FunBlnSalvarBDDadosCanal(pintCanal)
            If pblnRes = False Then
                MsgBox("Não foi possível salvar os dados da Regra: " & pobjNode.Index, MsgBoxStyle.Critical)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Handles mouse clicks on any node. A left click repeats the open-or-load logic of
    ''' AfterSelect, but for channel nodes it first saves the form into the clicked channel and then
    ''' reads that channel back. A right click saves the current channel and relabels the copy and
    ''' paste items from fintCanalCopiadoWUC711. For animation or screen nodes it also sets the
    ''' screen items and attaches MnuWUC711_Animation as the form's context menu.
    ''' </summary>
    Private Sub trwWED701Config_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwWED701Config.NodeMouseClick

        'att do banco de dados
        Dim pobjNode As TreeNode
        Dim pobjNodeParent As TreeNode
        Dim pobjNode2 As TreeNode         'declaração do organizador
        Dim pobjNode2Parent As TreeNode
        Dim pintCanal As Short   'variável do canal 
        Dim plngRes As Integer
        ' pobjNode is the tree's selected node and pobjNode2 the clicked one; they can differ, and
        ' the branches below read one or the other.
        pobjNode = trwWED701Config.SelectedNode    ' seleção do organizador
        pobjNodeParent = pobjNode.Parent

        pobjNode2 = e.Node
        pobjNode2Parent = pobjNode2.Parent   'parent
        pintCanal = pobjNode2.Index    ' identifica canal pelo índice 
        plngRes = 0

        ' The left-click path continues only when the selected node's Name equals the clicked
        ' node's Name; otherwise the handler returns without saving or loading anything.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            'save and read da DB do canal

            If pobjNode.Name <> pobjNode2.Name Then Exit Sub

            With frmWED701_Config
                If Not IsNothing(pobjNode2Parent) Then
                    If pobjNode2Parent.Name = "nCConfig" Then
                        If MGE_CheckIsFormOpened("frmWED701_Config") = False Then
                            frmWED701_Config.Show()
                        Else
                            frmWED701_Config.Focus()
                        End If
                        ' Save then read for the same channel: the form's current values are
                        ' stored under the clicked channel and immediately read back. For example,
                        ' clicking the second channel node writes and rereads channel 2.
                        pintCanal = pintCanal + 1
                        Dim pblnRes As Boolean
                        pblnRes = frmWED701_Config.FunBlnSalvarBDDadosCanal(pintCanal)
                        If pblnRes = False Then
                            MsgBox("Não foi possível salvar os dados do canal: " & pobjNode2.Index, MsgBoxStyle.Critical)
                        End If
                        pblnRes = frmWED701_Config.FunBlnGetBDDadosCanal(pintCanal)
                        If pblnRes = False Then
                            MsgBox("Não foi possível salvar os dados do canal: " & pintCanal, MsgBoxStyle.Critical)
                        End If

                    ElseIf pobjNode2.Name = "nCConfig" Then
                        If MGE_CheckIsFormOpened("frmWED701_Config") = False Then
                            frmWED701_Config.Show()
                        Else
                            frmWED701_Config.Focus()
                        End If
                        pintCanal = pintCanal + 1
                        Dim pblnRes As Boolean
                        pblnRes = frmWED701_Config.FunBlnGetBDDadosCanal(pintCanal)
                        If pblnRes = False Then
                            MsgBox("Não foi possível salvar os dados do canal: " & pintCanal, MsgBoxStyle.Critical)
                        End If

                    ElseIf pobjNode2.Name = "nAlarmeStatus" Then
                        If MGE_CheckIsFormOpened("frmWED701_MonitoraStatus") = False Then
                            If gintOnLineStatus And 1 Then
                                gblnShowfrmMonitoraStatusWED701 = True
                            Else
                                frmWED701_MonitoraStatus.Show()
                            End If
                        Else
                            frmWED701_MonitoraStatus.Focus()
                        End If

                    ElseIf pobjNode2.Name = "nMonitoringModbus" Then
                        If MGE_CheckIsFormOpened("frmmonitoracao") = False Then
                            If gintOnLineStatus And 1 Then
                                gblnShowFormMonitoracao = True
                            Else
                                frmmonitoracao.Show()
                            End If
                        Else
                            frmmonitoracao.Focus()
                        End If

                    ElseIf pobjNode2.Name = "nGrafico" Then
                        If MGE_CheckIsFormOpened("frmVBChartWUC711") = False Then
                            If gintOnLineStatus And 1 Then
                                gblnShowFormGrafico = True
                            Else
                                frmVBChart.Show()
                            End If
                        Else
                            frmVBChart.Focus()
                        End If

                    ElseIf pobjNode2.Name = "nCommunication" Then
                        If MGE_CheckIsFormOpened("frmWED701__Dwl_Up") = False Then
                            If gintOnLineStatus And 1 Then
                                gblnShowfrmWED701_Comm = True
                            Else
                                frmWED701_Comm.Show()
                            End If
                        Else
                            If gintOnLineStatus And 1 Then
                                frmWED701_Comm.Focus()
                            Else
                                frmWED701_Comm.Close()
                                frmWED701_Comm.Show()
                            End If

                        End If
                    End If
                End If

            End With
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            ' On a right click the channel comes from the selected node, not the clicked one. For
            ' example, selected Index 4 gives channel 5, used both for saving and for the copy
            ' label.
            Dim pintCanAux As Short = pobjNode.Index
            pintCanAux = pintCanAux + 1
            'save and read da DB do canal
            With frmWED701_Config

                If Not IsNothing(pobjNode2Parent) Then
                    ' The items are relabeled only when the clicked node has a parent and the
                    ' selected node is nCConfig or one of its children. AndAlso keeps the parent
                    ' lookup from running on a selected root node.
                    If (Not IsNothing(pobjNodeParent) AndAlso pobjNodeParent.Name = "nCConfig") OrElse pobjNode.Name = "nCConfig" Then
                        Dim pblnRes As Boolean
                        pblnRes = frmWED701_Config.FunBlnSalvarBDDadosCanal(pintCanAux)
                        If pblnRes = False Then
                            MsgBox("Não foi possível salvar os dados do canal: " & pobjNode2.Index, MsgBoxStyle.Critical)
                        End If

                        ' Label texts come from GetStrings with an offset of gintLanguage,
                        ' followed by the channel number.
                        MnuCopiar.Text = GetStrings(227 + gintLanguage) & ": " & pintCanAux

                        ' The paste items are enabled only once something has been copied, that
                        ' is, when the field is not 0.
                        If fintCanalCopiadoWUC711 <> 0 Then
                            MnuColar.Enabled = True
                            MnuColar.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiadoWUC711
                            MnuColarTodos.Enabled = True
                            MnuColarTodos.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiadoWUC711 & " " & _
                                GetStrings(229 + gintLanguage)
                        Else
                            ' With nothing copied, the paste items are disabled but still
                            ' relabeled; the paste-all label then shows 0.
                            MnuColar.Enabled = False
                            MnuColar.Text = GetStrings(228 + gintLanguage) & ": "
                            MnuColarTodos.Enabled = False
                            MnuColarTodos.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiadoWUC711 & " " & _
                                GetStrings(229 + gintLanguage)
                        End If

                        ' Pasting a channel onto itself is blocked. For example, with channel 3
                        ' copied and selected, MnuColar is disabled while MnuColarTodos stays
                        ' enabled.
                        If fintCanalCopiadoWUC711 = pintCanAux Then
                            MnuColar.Enabled = False
                            MnuColar.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiadoWUC711
                        End If
                    Else
                        'tratar saving data aqui, no caso dos alarmes
                    End If
                Else
                    'tratar saving data aqui, no caso dos canal

                End If

            End With

            'ajustar menu popupmenu p. mostrar animação

            If pobjNode2.Name.StartsWith("nAnima") Or pobjNode2.Name.StartsWith("Tela") Then
                ' For animation and screen nodes every screen item is first unchecked and
                ' disabled; below, only the items valid for that node kind are enabled again.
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

                If pobjNode2.Name.StartsWith("nAnima") Then
                    ' An nAnima node allows only creating a new screen, and it makes every
                    ' MnuWUC711_CopyPaste item visible.
                    Sub_HabilitaDesabilitaMenuPopUp(MnuWUC711_Animation, True)
                    MnuDeletar.Enabled = False
                    MnuEditar.Enabled = False
                    MnuRun.Enabled = False
                    MnuNovo.Enabled = True
                    mnuParar.Enabled = False
                ElseIf pobjNode2.Name.StartsWith("Tela") Then
                    ' A Tela node allows edit and delete. Run and Stop depend on the status and on
                    ' the screen's run flag, looked up in gstrucPropTela by the node's Index.
                    ' MnuNovo_Click and MnuDeletar_Click keep that Index equal to the array
                    ' position.
                    MnuDeletar.Enabled = True
                    MnuEditar.Enabled = True
                    MnuNovo.Enabled = False
                    ' Here any nonzero gintOnLineStatus counts, not just bit 0. A running screen
                    ' offers only Stop and a stopped one only Run; with status 0 both stay
                    ' disabled.
                    If gintOnLineStatus Then
                        If gstrucPropTela(pobjNode2.Index).run Then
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
                    Sub_HabilitaDesabilitaMenuPopUp(MnuWUC711_Animation, False)
                End If
                ' The animation menu is attached to the form itself, replacing any context menu
                ' previously set on it.
                Me.ContextMenuStrip = MnuWUC711_Animation
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets Visible on each item of MnuWUC711_CopyPaste to pblnControl; with an empty item
    ''' collection the loop makes zero passes.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal MnuWUC711_Animation As Object, ByVal pblnControl As Boolean)

        Dim pintIndice As Integer
        Dim pintItens As Integer

        pintIndice = 0

        pintItens = MnuWUC711_CopyPaste.Items.Count - 1
        For pintIndice = 0 To pintItens
            MnuWUC711_CopyPaste.Items(pintIndice).Visible = pblnControl
        Next

    End Sub
    ''' <summary>
    ''' Does in one call what BeforeSelect and AfterSelect do together. First it saves the channel
    ''' held by frmWED701_Config. Then, for a selected channel node with the form open, it saves
    ''' into the selected node's channel as well. Finally it opens or loads whatever node e stands
    ''' for. Nothing at all happens when the tree has no selection.
    ''' </summary>
    Private Sub SaveAndGetDataDB(ByVal e As TreeNode)

        Dim pobjNode As TreeNode
        Dim pobjNodeParent As TreeNode
        Dim pstrTagName As String
        pobjNode = trwWED701Config.SelectedNode
        'armazena a pasta do canal
        If IsNothing(pobjNode) Then Exit Sub
        pobjNodeParent = pobjNode.Parent
        pstrTagName = pobjNode.Text
        ' Saves under the form's own channel number, as BeforeSelect does.
        If MGE_CheckIsFormOpened("frmWED701_Config") = True Then
            Dim pintCanalAberto As Integer = frmWED701_Config.fintCanal
            Dim pblnRes As Boolean

            pblnRes = frmWED701_Config.FunBlnSalvarBDDadosCanal(pintCanalAberto)
            If pblnRes = False Then
                MsgBox("Não foi possível salvar os dados dos canal: " & pobjNode.Index, MsgBoxStyle.Critical)
            End If
        End If
        With frmWED701_Config
            If Not IsNothing(pobjNodeParent) Then
                ' If the configuration form is closed at this point, the method ends here and node
                ' e is never handled.
                If pobjNodeParent.Name = "nCConfig" Or pobjNode.Name = "nCConfig" Then
                    If MGE_CheckIsFormOpened("frmWED701_Config") = False Then
                        Exit Sub
                    Else
                        frmWED701_Config.Focus()
                    End If
                    ' Selected node Index 0 saves to channel 1.
                    Dim pintCanal1 As Integer = pobjNode.Index + 1
                    Dim pblnRes1 As Boolean

                    pblnRes1 = frmWED701_Config.FunBlnSalvarBDDadosCanal(pintCanal1)
                    If pblnRes1 = False Then
                        MsgBox("Não foi possível salvar os dados dos canal: " & pobjNode.Index, MsgBoxStyle.Critical)
                    End If

                Else
                    'tratar saving data aqui, no caso dos alarmes
                End If
            Else
                'tratar saving data aqui, no caso dos canais
            End If
        End With

        'gravar o canal

        Dim pobjNode2 As TreeNode         'declaração do organizador
        ' Second phase: node e is handled like a selection in AfterSelect, and its channel is read
        ' back into the form.
        Dim pobjNode2Parent As TreeNode
        Dim pintCanal As Short   'variável do canal 
        pobjNode2 = e    ' seleção do organizador
        pobjNode2Parent = pobjNode2.Parent
        pintCanal = pobjNode2.Index    ' identifica canal pelo índice 

        With frmWED701_Config
            If Not IsNothing(pobjNode2Parent) Then
                If pobjNode2Parent.Name = "nCConfig" Then
                    If MGE_CheckIsFormOpened(frmWED701_Config.Name) = False Then
                        frmWED701_Config.Show()
                    Else
                        frmWED701_Config.Focus()
                    End If

                    pintCanal = pintCanal + 1
                    Dim pblnRes As Boolean
                    pblnRes = frmWED701_Config.FunBlnGetBDDadosCanal(pintCanal)
                    If pblnRes = False Then
                        MsgBox("Não foi possível salvar os dados dos canal: " & pintCanal, MsgBoxStyle.Critical)
                    End If
                ElseIf pobjNode2.Name = "nCConfig" Then
                    If MGE_CheckIsFormOpened("frmWED701_Config") = False Then
                        frmWED701_Config.Show()
                    Else
                        frmWED701_Config.Focus()
                    End If
                    pintCanal = pintCanal + 1
                    Dim pblnRes As Boolean
                    pblnRes = frmWED701_Config.FunBlnGetBDDadosCanal(pintCanal)
                    If pblnRes = False Then
                        MsgBox("Não foi possível salvar os dados dos canal: " & pintCanal, MsgBoxStyle.Critical)
                    End If
                ElseIf pobjNode2.Name = "nAlarmeStatus" Then
                    If MGE_CheckIsFormOpened("frmWED701_MonitoraStatus") = False Then
                        If gintOnLineStatus And 1 Then
                            gblnShowfrmMonitoraStatusWED701 = True
                        Else
                            frmWED701_MonitoraStatus.Show()
                        End If
                    Else
                        frmWED701_MonitoraStatus.Focus()
                    End If
                ElseIf pobjNode2.Name = "nMonitoringModbus" Then
                    If MGE_CheckIsFormOpened("frmmonitoracao") = False Then
                        If gintOnLineStatus And 1 Then
                            gblnShowFormMonitoracao = True
                        Else
                            frmmonitoracao.Show()
                        End If
                    Else
                        frmmonitoracao.Focus()
                    End If
                ElseIf pobjNode2.Name = "nCommunication" Then
                    If MGE_CheckIsFormOpened("frmWED701__Dwl_Up") = False Then
                        If gintOnLineStatus And 1 Then
                            gblnShowfrmWED701_Comm = True
                        Else
                            ' Unlike the selection handlers, when the communication form is not
                            ' open and bit 0 is clear, this shows frmOnline as a modal dialog
                            ' instead of frmWED701_Comm.
                            frmOnline.ShowDialog()
                        End If
                    Else
                        If gintOnLineStatus And 1 Then
                            frmWED701_Comm.Focus()
                        Else
                            frmWED701_Comm.Close()
                            frmWED701_Comm.Show()
                        End If

                    End If
                End If
            End If

        End With
    End Sub

    ''' <summary>
    ''' The paste runs only while MnuColar reports Checked, and every path that reaches the paste
    ''' resets the item to Unchecked afterwards. After FunBlnColarCanal writes the copied rows, the
    ''' selected channel is read back so frmWED701_Config shows the pasted values.
    ''' </summary>
    Private Sub MnuColar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuColar.Click
        'Lê propriedade antiga da tag no DB, atribui a tag as propriedades copiadas, gravando a tag no BD e
        'recebe as novas informações para atribuir à variável de configuração

        Dim pblnRes As Boolean

        If MnuColar.CheckState = CheckState.Checked Then
            pblnRes = FunBlnColarCanal()

            If pblnRes = False Then
                MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Critical)
                MnuColar.CheckState = CheckState.Unchecked
                Exit Sub
            End If

            'leitura do banco de dados para frmWED701_Config

            pblnRes = frmWED701_Config.FunBlnGetBDDadosCanal(CShort(trwWED701Config.SelectedNode.Index + 1))
            If pblnRes = False Then
                MsgBox("Não foi possível salvar os dados do canal: " & fintCanalCopiadoWUC711, MsgBoxStyle.Critical)
            End If

            Dim pintIndexCanal As Short = trwWED701Config.SelectedNode.Index
            pintIndexCanal = pintIndexCanal + 1

            ' The caption is gstrEquip followed by ": Canal " and the 1-based channel; for
            ' example, selected Index 0 ends the caption with "Canal 1".
            frmWED701_Config.Text = gstrEquip & ": Canal " & pintIndexCanal

            MnuColar.CheckState = CheckState.Unchecked
        End If

    End Sub

    ''' <summary>
    ''' Marks the selected channel as the copy source. For example, node Index 4 stores 5 in
    ''' fintCanalCopiadoWUC711, enables MnuColar and shows 5 on the copy label. Nothing is read from
    ''' the database here; the paste functions read the source rows when they run.
    ''' </summary>
    Private Sub MnuCopiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuCopiar.Click

        'identifica o canal a ser copiado

        Dim pintIndexCanal As Short = trwWED701Config.SelectedNode.Index
        Dim pintNumberEqui As Integer = 0
        Dim pstrNomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(pintNumberEqui, pstrNomeEqui)
        pintIndexCanal = pintIndexCanal + 1

        If pintIndexCanal = 0 Then
            MnuColar.Enabled = False
        Else
            MnuColar.Enabled = True
            MnuCopiar.Text = GetStrings(227 + gintLanguage) & ": " & pintIndexCanal
            fintCanalCopiadoWUC711 = pintIndexCanal
        End If

    End Sub

    ''' <summary>
    ''' Paste to all: runs FunBlnColarTodosCanais, then rereads the selected channel into
    ''' frmWED701_Config because its rows may have been overwritten too. A failure at either step
    ''' shows a message and unchecks the item.
    ''' </summary>
    Private Sub MnuColarTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuColarTodos.Click

        'copiar e colar para todos

        If MnuColarTodos.CheckState = CheckState.Checked Then
            Dim pblnRes As Boolean
            pblnRes = FunBlnColarTodosCanais()
            If pblnRes = False Then
                MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Critical)
                MnuColarTodos.CheckState = CheckState.Unchecked
                Exit Sub
            End If

            'leitura para o formulário de configuração
            pblnRes = frmWED701_Config.FunBlnGetBDDadosCanal(CShort(trwWED701Config.SelectedNode.Index + 1))
            If pblnRes = False Then
                MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Critical)
                MnuColarTodos.CheckState = CheckState.Unchecked
                Exit Sub
            End If

            If pblnRes = False Then
                MsgBox("Não foi possível salvar os dados do canal: " & fintCanalCopiadoWUC711, MsgBoxStyle.Critical)
            End If
            Dim pintIndexCanal As Short = trwWED701Config.SelectedNode.Index
            pintIndexCanal = pintIndexCanal + 1
            frmWED701_Config.Text = gstrEquip & ": Canal " & pintIndexCanal
            MnuColarTodos.CheckState = CheckState.Unchecked
        End If

    End Sub

    ''' <summary>
    ''' Copies the source channel's settings onto many channels. The config values of channel
    ''' fintCanalCopiadoWUC711 are read into locals, then written to each matching _Config row. The
    ''' source's two alarm rows are then written to alarms 1 and 2 of every channel from 1 to
    ''' MCO_FunInt_GetTotalInput. Returns True only when all writes finish.
    ''' </summary>
    Public Function FunBlnColarTodosCanais() As Boolean

        FunBlnColarTodosCanais = False

        Dim pintNumberEqui As Integer = 0
        Dim pstrNomeEqui As String = ""
        ' Table names are built from the equipment name obtained here, as the name followed by
        ' _Config or _Alarm.
        Call Sub_GetIDandNomeEqui(pintNumberEqui, pstrNomeEqui)

        Dim pintNumeroMaxCanal As Integer

        Dim pintTipoSensor As Integer = 0
        Dim psngOffSet As Single = 0
        Dim pintPDecimal As Integer = 0
        Dim psngIndFE As Single = 0
        Dim psngIndFI As Single = 0
        Dim pintAlarme1 As Integer = 0
        Dim pintAlarme2 As Integer = 0
        Dim psngFreqMaxUnEng As Single = 0

        ' Arrays are declared with upper bound 2 and used at indices 1 and 2, one slot per alarm
        ' number.
        Dim pintAlarmeCondicao(2) As Integer
        Dim psngAlarmeHisterese(2) As Single
        Dim psngAlarmeEspera(2) As Single
        Dim psngAlarmeSetPoint(2) As Single

        Dim prsTableSql As DAO.Recordset
        Dim pstrSqlQuery As String
        pstrSqlQuery = "SELECT * FROM " & pstrNomeEqui & "_Config WHERE IndexCanal = " & fintCanalCopiadoWUC711 & " ;"
        prsTableSql = gdbTrab.OpenRecordset(pstrSqlQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' A missing source row, or a Null field, leaves the value at 0, and those zeros are then
        ' pasted.
        If prsTableSql.EOF = False Then
            If prsTableSql.Fields("TipoSensor").Value Is DBNull.Value = False Then
                pintTipoSensor = CInt(prsTableSql.Fields("TipoSensor").Value)
            End If
            If prsTableSql.Fields("Offset").Value Is DBNull.Value = False Then
                psngOffSet = CType(prsTableSql.Fields("Offset").Value, Single)
            End If
            If prsTableSql.Fields("PDecimal").Value Is DBNull.Value = False Then
                pintPDecimal = CType(prsTableSql.Fields("PDecimal").Value, Integer)
            End If
            If prsTableSql.Fields("Ind_Min").Value Is DBNull.Value = False Then
                psngIndFE = CType(prsTableSql.Fields("Ind_Min").Value, Single)
            End If
            If prsTableSql.Fields("Ind_Max").Value Is DBNull.Value = False Then
                psngIndFI = CType(prsTableSql.Fields("Ind_Max").Value, Single)
            End If
            If prsTableSql.Fields("Alarme_1").Value Is DBNull.Value = False Then
                pintAlarme1 = CType(prsTableSql.Fields("Alarme_1").Value, Integer)
            End If
            If prsTableSql.Fields("Alarme_2").Value Is DBNull.Value = False Then
                pintAlarme2 = CType(prsTableSql.Fields("Alarme_2").Value, Integer)
            End If
            If prsTableSql.Fields("FreqMaxUnEng").Value Is DBNull.Value = False Then
                psngFreqMaxUnEng = CType(prsTableSql.Fields("FreqMaxUnEng").Value, Single)
            End If

        End If
        prsTableSql.Close()

        ' According to the prompt, sensor type 16 belongs only on channels 1 to 4. Answering Yes
        ' narrows the target rows to IndexCanal 1 to 4; answering No jumps to Skip_Error with the
        ' result still False.
        If pintTipoSensor = 16 Then
            If MsgBox("O tipo de entrada copiado é Freqüência. " & _
                      "Este tipo de entrada somente é definido para os canais 1 a 4. " & _
                      "Clicando em 'Sim' os tipo de entrada Freqüência sera colado para " & _
                      "os canais 1 a 4. Clicando em 'Não' será abortada a operação.", _
                      MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                pstrSqlQuery = "SELECT * FROM " & pstrNomeEqui & "_Config WHERE IndexCanal >= 1 AND IndexCanal <= 4 ;"
            Else
                GoTo Skip_Error
            End If
        Else
            ' Any other type is pasted into every row of the config table, the source row
            ' included.
            pstrSqlQuery = "SELECT * FROM " & pstrNomeEqui & "_Config ;"
        End If

        prsTableSql = gdbTrab.OpenRecordset(pstrSqlQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If prsTableSql.EOF = False Then
            ' Each row is edited in place and written with Update before MoveNext, so the loop
            ' ends once EOF is reached.
            While prsTableSql.EOF = False
                prsTableSql.Edit()
                prsTableSql.Fields("TipoSensor").Value = pintTipoSensor
                prsTableSql.Fields("Offset").Value = psngOffSet
                prsTableSql.Fields("PDecimal").Value = pintPDecimal
                prsTableSql.Fields("Ind_Min").Value = psngIndFE
                prsTableSql.Fields("Ind_Max").Value = psngIndFI
                prsTableSql.Fields("Alarme_1").Value = pintAlarme1
                prsTableSql.Fields("Alarme_2").Value = pintAlarme2
                prsTableSql.Fields("FreqMaxUnEng").Value = psngFreqMaxUnEng
                prsTableSql.Update()
                prsTableSql.MoveNext()
            End While
        End If
        prsTableSql.Close()

        'leitura da tabela de alarmes do canal copiado

        Dim prsTableSql2 As DAO.Recordset
        Dim pintAlarm As Byte

        ' Byte loop over alarm numbers 1 and 2; each alarm's values are stored in the arrays at
        ' the same index.
        For pintAlarm = 1 To 2
            pstrSqlQuery = "SELECT * FROM " & pstrNomeEqui & "_Alarm WHERE IndexCanal = " & fintCanalCopiadoWUC711 & " and Alarme = " & pintAlarm & ";"
            prsTableSql2 = gdbTrab.OpenRecordset(pstrSqlQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If prsTableSql2.EOF = False Then
                If prsTableSql2.Fields("Histerese").Value Is DBNull.Value = False Then
                    psngAlarmeHisterese(pintAlarm) = CType(prsTableSql2.Fields("Histerese").Value, Single)
                End If


                If prsTableSql2.Fields("Cond_Alarme").Value Is DBNull.Value = False Then
                    pintAlarmeCondicao(pintAlarm) = CType(prsTableSql2.Fields("Cond_Alarme").Value, Integer)
                End If

                If prsTableSql2.Fields("Espera").Value Is DBNull.Value = False Then
                    psngAlarmeEspera(pintAlarm) = CType(prsTableSql2.Fields("Espera").Value, Single)
                End If

                If prsTableSql2.Fields("SetPoint").Value Is DBNull.Value = False Then
                    psngAlarmeSetPoint(pintAlarm) = CType(prsTableSql2.Fields("SetPoint").Value, Single)
                End If
            End If
            prsTableSql2.Close()
        Next

        'cole para todos os canais
        pintNumeroMaxCanal = MCO_FunInt_GetTotalInput(pintNumberEqui)

        Dim pintIndex As Integer = 0

        ' Alarm rows are written for channels 1 to the equipment's input count whatever the sensor
        ' type; a channel and alarm pair with no row is skipped.
        For pintIndex = 1 To pintNumeroMaxCanal
            For pintAlarm = 1 To 2
                pstrSqlQuery = "SELECT * FROM " & pstrNomeEqui & "_Alarm WHERE IndexCanal = " & pintIndex & " and Alarme = " & pintAlarm & ";"
                prsTableSql2 = gdbTrab.OpenRecordset(pstrSqlQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If prsTableSql2.EOF = False Then
                    prsTableSql2.Edit()

                    prsTableSql2.Fields("Histerese").Value = psngAlarmeHisterese(pintAlarm)

                    prsTableSql2.Fields("Cond_Alarme").Value = pintAlarmeCondicao(pintAlarm)

                    prsTableSql2.Fields("Espera").Value = psngAlarmeEspera(pintAlarm)

                    prsTableSql2.Fields("SetPoint").Value = psngAlarmeSetPoint(pintAlarm)

                    prsTableSql2.Update()
                End If
                prsTableSql2.Close()
            Next
        Next

        ' Reached only when every write completed; the early jump to Skip_Error bypasses it.
        FunBlnColarTodosCanais = True

Skip_Error:


    End Function

    ''' <summary>
    ''' Pastes the copied channel onto the selected one only (selected Index + 1). It reads the
    ''' source's config and alarm values as FunBlnColarTodosCanais does and refuses type 16 for
    ''' target channels above 4. Otherwise it edits the target's single config row and its two alarm
    ''' rows. Returns False when refused.
    ''' </summary>
    Public Function FunBlnColarCanal() As Boolean

        FunBlnColarCanal = False

        Dim pintIndexCanal As Short = trwWED701Config.SelectedNode.Index
        pintIndexCanal = pintIndexCanal + 1

        Dim pintNumberEqui As Integer = 0
        Dim pstrNomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(pintNumberEqui, pstrNomeEqui)

        Dim pintTipoSensor As Integer = 0
        Dim psngOffSet As Single = 0
        Dim pintPDecimal As Integer = 0
        Dim psngIndFE As Single = 0
        Dim psngIndFI As Single = 0
        Dim pintAlarme1 As Integer = 0
        Dim pintAlarme2 As Integer = 0
        Dim psngFreqMaxUnEng As Single = 0

        Dim pintAlarmeCondicao(2) As Integer
        Dim psngAlarmeHisterese(2) As Single
        Dim psngAlarmeEspera(2) As Single
        Dim psngAlarmeSetPoint(2) As Single

        Dim prsTableSql As DAO.Recordset
        Dim pstrSqlQuery As String
        pstrSqlQuery = "SELECT * FROM " & pstrNomeEqui & "_Config WHERE IndexCanal = " & fintCanalCopiadoWUC711 & " ;"
        prsTableSql = gdbTrab.OpenRecordset(pstrSqlQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prsTableSql.EOF = False Then
            If prsTableSql.Fields("TipoSensor").Value Is DBNull.Value = False Then
                pintTipoSensor = CInt(prsTableSql.Fields("TipoSensor").Value)
            End If
            If prsTableSql.Fields("Offset").Value Is DBNull.Value = False Then
                psngOffSet = CType(prsTableSql.Fields("Offset").Value, Single)
            End If
            If prsTableSql.Fields("PDecimal").Value Is DBNull.Value = False Then
                pintPDecimal = CType(prsTableSql.Fields("PDecimal").Value, Integer)
            End If
            If prsTableSql.Fields("Ind_Min").Value Is DBNull.Value = False Then
                psngIndFE = CType(prsTableSql.Fields("Ind_Min").Value, Single)
            End If
            If prsTableSql.Fields("Ind_Max").Value Is DBNull.Value = False Then
                psngIndFI = CType(prsTableSql.Fields("Ind_Max").Value, Single)
            End If
            If prsTableSql.Fields("Alarme_1").Value Is DBNull.Value = False Then
                pintAlarme1 = CType(prsTableSql.Fields("Alarme_1").Value, Integer)
            End If
            If prsTableSql.Fields("Alarme_2").Value Is DBNull.Value = False Then
                pintAlarme2 = CType(prsTableSql.Fields("Alarme_2").Value, Integer)
            End If
            If prsTableSql.Fields("FreqMaxUnEng").Value Is DBNull.Value = False Then
                psngFreqMaxUnEng = CType(prsTableSql.Fields("FreqMaxUnEng").Value, Single)
            End If

        End If
        prsTableSql.Close()

        If pintTipoSensor = 16 Then
            ' Example: copying a type-16 channel onto selected channel 6 shows the information
            ' box. With only an OK button its result is always Ok, so the jump to Skip_Error
            ' follows and the result stays False. Target channel 3 would proceed.
            If pintIndexCanal > 4 Then
                If MsgBox("O tipo de entrada copiado é Freqüência. " & _
                          "Este tipo de entrada somente é definido para os canais 1 a 4. " & _
                          "Desta forma não é possível colar para o canal " & pintIndexCanal & " .Esta " & _
                          "operação será abortada.", MsgBoxStyle.Information) = MsgBoxResult.Ok Then
                    GoTo Skip_Error
                End If
            End If
        Else
            pstrSqlQuery = "SELECT * FROM " & pstrNomeEqui & "_Config ;"
        End If

        ' The target row is chosen by IndexCanal equal to the selected channel; if that row does
        ' not exist nothing is written, and the alarm step still runs.
        pstrSqlQuery = "SELECT * FROM " & pstrNomeEqui & "_Config WHERE IndexCanal = " & pintIndexCanal & ";"
        prsTableSql = gdbTrab.OpenRecordset(pstrSqlQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prsTableSql.EOF = False Then
            prsTableSql.Edit()
            prsTableSql.Fields("TipoSensor").Value = pintTipoSensor
            prsTableSql.Fields("Offset").Value = psngOffSet
            prsTableSql.Fields("PDecimal").Value = pintPDecimal
            prsTableSql.Fields("Ind_Min").Value = psngIndFE
            prsTableSql.Fields("Ind_Max").Value = psngIndFI
            prsTableSql.Fields("Alarme_1").Value = pintAlarme1
            prsTableSql.Fields("Alarme_2").Value = pintAlarme2
            prsTableSql.Fields("FreqMaxUnEng").Value = psngFreqMaxUnEng
            prsTableSql.Update()
            prsTableSql.MoveNext()
        End If
        prsTableSql.Close()

        'leitura da tabela de alarmes do canal copiado

        Dim prsTableSql2 As DAO.Recordset
        Dim pintAlarm As Byte

        For pintAlarm = 1 To 2
            pstrSqlQuery = "SELECT * FROM " & pstrNomeEqui & "_Alarm WHERE IndexCanal = " & fintCanalCopiadoWUC711 & " and Alarme = " & pintAlarm & ";"
            prsTableSql2 = gdbTrab.OpenRecordset(pstrSqlQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If prsTableSql2.EOF = False Then

                If prsTableSql2.Fields("Histerese").Value Is DBNull.Value = False Then
                    psngAlarmeHisterese(pintAlarm) = CType(prsTableSql2.Fields("Histerese").Value, Single)
                End If


                If prsTableSql2.Fields("Cond_Alarme").Value Is DBNull.Value = False Then
                    pintAlarmeCondicao(pintAlarm) = CType(prsTableSql2.Fields("Cond_Alarme").Value, Integer)
                End If


                If prsTableSql2.Fields("Espera").Value Is DBNull.Value = False Then
                    psngAlarmeEspera(pintAlarm) = CType(prsTableSql2.Fields("Espera").Value, Single)
                End If

                If prsTableSql2.Fields("SetPoint").Value Is DBNull.Value = False Then
                    psngAlarmeSetPoint(pintAlarm) = CType(prsTableSql2.Fields("SetPoint").Value, Single)
                End If

            End If
            prsTableSql2.Close()
        Next

        Dim pintNumeroMaxCanal As Integer
        pintNumeroMaxCanal = MCO_FunInt_GetTotalInput(pintNumberEqui)
        Dim pintIndex As Integer = 0

        ' Both alarm rows of the target channel take the source's hysteresis, condition, delay and
        ' set-point values.
        For pintAlarm = 1 To 2
            pstrSqlQuery = "SELECT * FROM " & pstrNomeEqui & "_Alarm WHERE IndexCanal = " & pintIndexCanal & " and Alarme = " & pintAlarm & ";"
            prsTableSql2 = gdbTrab.OpenRecordset(pstrSqlQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If prsTableSql2.EOF = False Then
                prsTableSql2.Edit()

                prsTableSql2.Fields("Histerese").Value = psngAlarmeHisterese(pintAlarm)

                prsTableSql2.Fields("Cond_Alarme").Value = pintAlarmeCondicao(pintAlarm)

                prsTableSql2.Fields("Espera").Value = psngAlarmeEspera(pintAlarm)

                prsTableSql2.Fields("SetPoint").Value = psngAlarmeSetPoint(pintAlarm)

                prsTableSql2.Update()
            End If
            prsTableSql2.Close()
        Next

        FunBlnColarCanal = True

Skip_Error:

    End Function

    Private Sub MnuWUC711_CopyPaste_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MnuWUC711_CopyPaste.Opening
    End Sub

    ''' <summary>
    ''' Adds a screen under an nAnima node. The new screen's index equals the node's current child
    ''' count, so it lands at the end of both the tree and gstrucPropTela, keeping node Index and
    ''' array index equal. For example, with two screens it gets index 2, node Name Tela_2 and array
    ''' upper bound 2.
    ''' </summary>
    Private Sub MnuNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNovo.Click

        Dim pobjTela As TreeNode
        Dim pobjTelaPai As TreeNode
        Dim pintNumeroTelas As Integer
        Dim pstrNomeTela As String

        If trwWED701Config.SelectedNode.Name.StartsWith("nAnima") Then

            pobjTela = trwWED701Config.SelectedNode
            pobjTelaPai = pobjTela.Parent

            pintNumeroTelas = pobjTela.Nodes.Count

            ' GiveNameTela starts looking for a free name at the child count.
            pstrNomeTela = GiveNameTela(pintNumeroTelas)

            pobjTela.Nodes.Add(pstrNomeTela)
            ' The Name, not the Text, gets the Tela_ prefix that the right-click, edit and delete
            ' handlers test with StartsWith.
            pobjTela.Nodes(pintNumeroTelas).Name = "Tela_" & pintNumeroTelas
            pobjTela.ExpandAll()

            'propriedades da tela
            ReDim Preserve gstrucPropTela(pintNumeroTelas)
            ' The array was just grown with ReDim Preserve to upper bound pintNumeroTelas, which
            ' keeps the earlier screens, so this slot is the new one.
            gstrucPropTela(pintNumeroTelas).sstrNomeTela = pstrNomeTela

            'dimenciona tela na matrix
            ginSelectScreeen = pintNumeroTelas
            'abre tela de dialogo para selecionar as propriedades
            frmScreenPropriedade.txtName.Text = pstrNomeTela
            frmScreenPropriedade.fintIndex = pintNumeroTelas
            ' ShowDialog blocks until the property dialog closes. Whatever it stores for this
            ' index is therefore in place before the screen form is created and the TelasDef row
            ' is inserted with its quotes doubled.
            frmScreenPropriedade.ShowDialog()
            gstrucPropTela(pintNumeroTelas).frmTela = New frmScreen
            gstrucPropTela(pintNumeroTelas).frmTela.Name = "Tela_" & pintNumeroTelas
            gstrucPropTela(pintNumeroTelas).frmTela.Text = gstrucPropTela(pintNumeroTelas).sstrNomeTela
            gstrucPropTela(pintNumeroTelas).frmTela.Show()

            'grava a tela no BD
            gdbTrab.Execute("INSERT INTO TelasDef (Indice, Nome, Comentario) VALUES ('" & pintNumeroTelas & "','" & _
                            Replace(gstrucPropTela(pintNumeroTelas).sstrNomeTela, "'", "''") & "','" & Replace(gstrucPropTela(pintNumeroTelas).sstrDescTela, "'", "''") & "' );")

            'indica que houve salvação da fromacao
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then frmMain.Sub_IndicarMudanca(True)

        End If

    End Sub

    ''' <summary>
    ''' Returns the first name "Tela k", with k from pintTelaProp up to 200, that has no TelasDef
    ''' row with that Nome. For example, with "Tela 2" stored and pintTelaProp 2, it rejects "Tela
    ''' 2" and returns "Tela 3". If every name up to 200 is taken, the function returns Nothing.
    ''' </summary>
    Private Function GiveNameTela(ByVal pintTelaProp As Integer) As String

        Dim pintIndex As Integer

        For pintIndex = pintTelaProp To 200

            Dim pstrNome As String = "Tela " & pintIndex
            Dim pstrQuery As String = "SELECT * FROM TelasDef WHERE Nome = '" & pstrNome & "' ; "
            Dim prsQuery As DAO.Recordset = gdbTrab.OpenRecordset(pstrQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' The recordset is closed on both paths before the loop either continues or exits.
            If prsQuery.EOF = True Then
                GiveNameTela = pstrNome
                prsQuery.Close()
                Exit For
            End If
            prsQuery.Close()
        Next

    End Function

    ''' <summary>
    ''' Reopens the property dialog for the selected screen, then makes sure its form exists,
    ''' renames it and rewrites its TelasDef row. The node Index serves both as array index and as
    ''' Indice value.
    ''' </summary>
    Private Sub MnuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditar.Click

        Dim pobjTela As TreeNode
        Dim pobjTelaPai As TreeNode
        Dim pintIndiceTela As Integer

        If trwWED701Config.SelectedNode.Name.StartsWith("Tela") Then

            pobjTela = trwWED701Config.SelectedNode
            pobjTelaPai = pobjTela.Parent

            'define a variável de indice interno da tela
            pintIndiceTela = pobjTela.Index

            'dimenciona tela na matrix
            frmScreenPropriedade.txtName.Text = gstrucPropTela(pintIndiceTela).sstrNomeTela
            frmScreenPropriedade.fintIndex = pintIndiceTela

            'abre tela de dialogo para selecionar as propriedades
            frmScreenPropriedade.ShowDialog()

            'indica que a tela estará disponível para copia na variável
            ginSelectScreeen = pintIndiceTela

            ' The open test goes by the stored form's Name, Tela_ plus the index; a screen whose
            ' form is closed gets a new frmScreen instance.
            If MGE_CheckIsFormOpened(gstrucPropTela(pintIndiceTela).frmTela.Name) = False Then
                gstrucPropTela(pintIndiceTela).frmTela = New frmScreen
                gstrucPropTela(pintIndiceTela).frmTela.Show()
            Else
                gstrucPropTela(pintIndiceTela).frmTela.Focus()
            End If

            'renomeia a tela
            gstrucPropTela(pintIndiceTela).frmTela.Text = gstrucPropTela(pintIndiceTela).sstrNomeTela
            gstrucPropTela(pintIndiceTela).frmTela.Name = "Tela_" & pintIndiceTela

            ' Quotes in name and description are doubled; Indice is rewritten with its own value
            ' and is also the row key.
            gdbTrab.Execute("UPDATE TelasDef SET Indice = '" & pintIndiceTela & "', Nome = '" & Replace(gstrucPropTela(pintIndiceTela).sstrNomeTela, "'", "''") & "' , Comentario = '" & _
                            Replace(gstrucPropTela(pintIndiceTela).sstrDescTela, "'", "''") & "'  WHERE Indice = " & pintIndiceTela & "; ")

            'indica que houve salvação da fromacao
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then frmMain.Sub_IndicarMudanca(True)

        End If

    End Sub

    ''' <summary>
    ''' Deletes the selected screen from the tree, the array and the database. After the node is
    ''' removed and its form closed, later array entries move down by one, the array is cut by one
    ''' element, and visible forms are renamed to match their new index. The database follows the
    ''' same order, so no shifted row collides with the deleted one.
    ''' </summary>
    Private Sub MnuDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click

        Dim pobjTela As TreeNode
        Dim pintIndex As Integer

        If trwWED701Config.SelectedNode.Name.StartsWith("Tela") Then
            pobjTela = trwWED701Config.SelectedNode

            pintIndex = pobjTela.Index

            'remove o nó
            pobjTela.Remove()

            'fecha formulário e subtrai a tela aberta
            gstrucPropTela(pintIndex).frmTela.Close()

            'desloca as telas seguintes para a posição anterior
            Dim pobjTelasAux As Object = gstrucPropTela
            Dim pintNovoTotal As Short
            Dim pintTela As Short

            ' pobjTelasAux refers to the same array object, so this is an in-place shift, and
            ' ascending order reads slot k+1 before overwriting it. Example: with four screens A B
            ' C D, deleting index 1 gives A C D D.
            For pintTela = 0 To gstrucPropTela.Length - 1
                If pintTela >= pintIndex Then
                    If pintTela <> gstrucPropTela.Length - 1 Then
                        gstrucPropTela(pintTela) = pobjTelasAux(pintTela + 1)
                    End If
                End If
            Next

            pobjTelasAux = gstrucPropTela
            ' The new upper bound is the old length minus 2, one element fewer; continuing the
            ' example, the array becomes A C D. Deleting the only screen gives upper bound -1, an
            ' empty array.
            pintNovoTotal = pobjTelasAux.Length - 2
            gstrucPropTela = Nothing
            ReDim gstrucPropTela(pintNovoTotal)

            ' Entries are copied back from the shifted array; only forms that are still visible
            ' get their Name renumbered to Tela_ plus the new index.
            For pintNovaTela As Short = 0 To gstrucPropTela.Length - 1
                gstrucPropTela(pintNovaTela) = pobjTelasAux(pintNovaTela)
                If gstrucPropTela(pintNovaTela).frmTela.Visible Then gstrucPropTela(pintNovaTela).frmTela.Name = "Tela_" & pintNovaTela
            Next
            pobjTelasAux = Nothing

            'de leve deleta no BD
            gdbTrab.Execute(" DELETE * FROM TelasDef WHERE Indice = " & pintIndex & "; ")
            ' The deleted screen's rows go first; then Indice and IndiceTela values above it drop
            ' by one, matching the shifted array.
            gdbTrab.Execute(" DELETE * FROM  TelaControleDef WHERE IndiceTela = " & pintIndex & " ; ")
            gdbTrab.Execute("UPDATE TelasDef SET Indice = Indice - 1 WHERE Indice > " & pintIndex & "; ")
            gdbTrab.Execute("UPDATE TelaControleDef SET IndiceTela = IndiceTela - 1 WHERE IndiceTela > " & pintIndex & " ; ")

            'indica que houve salvação da fromacao
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then frmMain.Sub_IndicarMudanca(True)

        End If

    End Sub

    ''' <summary>
    ''' Marks the selected screen as running in gstrucPropTela and in TelasDef (Run = -1), then
    ''' appends " [Running]" to the node text. It then starts the animation of all screens through
    ''' Sub_RunAnimation(True). The right-click setup enables Run only for screens whose run flag is
    ''' False.
    ''' </summary>
    Private Sub MnuRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRun.Click

        Dim pobjTela As TreeNode = trwWED701Config.SelectedNode
        ' The node Index doubles as gstrucPropTela index and TelasDef Indice.
        Dim pintIndex As Integer = pobjTela.Index

        'ativa a tela para o runtime
        gstrucPropTela(pintIndex).run = True
        'insere uma indicação de que a tela está running
        pobjTela.Text = pobjTela.Text & " [Running]"

        'grava no BD
        gdbTrab.Execute("UPDATE TelasDef SET Run = -1 WHERE Indice = " & pintIndex & "; ")

        'indica que houve salvação da fromacao
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then frmMain.Sub_IndicarMudanca(True)

        'chama animação de todas as telas
        Sub_RunAnimation(True)

    End Sub

    ''' <summary>
    ''' Reverse of MnuRun_Click: clears the run flag and resets the node text to the stored screen
    ''' name, dropping the suffix. It then writes Run = 0 and calls Sub_RunAnimation(False).
    ''' </summary>
    Private Sub mnuParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParar.Click

        Dim pobjTela As TreeNode = trwWED701Config.SelectedNode
        Dim pintIndex As Integer = pobjTela.Index

        'desativa a tela para o runtime
        gstrucPropTela(pintIndex).run = False
        'remove a indicação de que a tela está running
        pobjTela.Text = gstrucPropTela(pintIndex).sstrNomeTela

        'grava no BD
        gdbTrab.Execute("UPDATE TelasDef SET Run = 0 WHERE Indice = " & pintIndex & "; ")

        'indica que houve salvação da fromacao
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then frmMain.Sub_IndicarMudanca(True)

        'chama animação de todas as telas
        Sub_RunAnimation(False)

    End Sub

End Class
