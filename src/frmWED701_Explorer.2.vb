' Provides an MDI child tree explorer for the WED701 configuration. Selecting or clicking a tree
' node opens or focuses a matching child form. Channel nodes under "nCConfig" drive the shared
' frmWED701_Config default instance: BeforeSelect saves the channel that form holds, and
' AfterSelect loads the newly chosen one. Tree indexes are zero-based while channel numbers are
' one-based, so each handler adds one to Node.Index. A right-click builds copy/paste menus around
' fintCanalCopiadoWUC711, and the two paste functions copy Config and Alarm rows from that channel
' through the DAO database gdbTrab. Children of "nAnima" nodes are screens that are kept in step
' across the tree, the gstrucPropTela array and the TelasDef/TelaControleDef tables.
Option Compare Text
Option Strict Off
Option Explicit On

Imports DevExpress.XtraEditors
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.Win32
Imports VB = Microsoft.VisualBasic



''' <summary>
''' With Option Compare Text above, every "=" between node names in this class is case-insensitive,
''' while the StartsWith checks on "nAnima" and "Tela" keep the default case-sensitive comparison.
''' </summary>
Public Class frmWED701_Explorer
    ''' <summary>
    ''' One-based number of the channel last copied through MnuCopiar, with 0 meaning nothing has
    ''' been copied yet. The right-click menu setup reads it to enable and label the paste items,
    ''' and both paste functions use it as the source IndexCanal in their SELECT statements.
    ''' </summary>
    Dim fintCanalCopiadoWUC711 As Short = 0

    ''' <summary>
    ''' On close, hands the configuration menu item and toolbar button back to
    ''' frmMain.sub_AjustaMenuToolBar, so the main window's menu state follows this explorer being
    ''' gone.
    ''' </summary>
    Private Sub frmWED701_Explorer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False)
    End Sub

    ''' <summary>
    ''' ExpandAll runs first so the nested nodes exist in the visible tree before selection.
    ''' Selecting Nodes(0).Nodes(0).Nodes(0) needs the designer tree to be at least three levels
    ''' deep at index 0, and setting SelectedNode raises BeforeSelect and AfterSelect just as a user
    ''' click would.
    ''' </summary>
    Private Sub frmWED701_Explorer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        trwWED701Config.ExpandAll()
        trwWED701Config.Nodes(0).GetNodeCount(True)
        trwWED701Config.SelectedNode = trwWED701Config.Nodes(0).Nodes(0).Nodes(0)
        ' The config form is shown or brought forward after the initial selection. That selection
        ' also leaves a SelectedNode in place, which the mouse-click and menu handlers read
        ' without checking for Nothing.
        If MGE_CheckIsFormOpened("frmWED701_Config") = False Then
            frmWED701_Config.Show()
        Else
            frmWED701_Config.Focus()
        End If
        Exit Sub
    End Sub
    ''' <summary>
    ''' Runs after the selection has changed, so BeforeSelect has already saved the channel held by
    ''' the config form. Only nodes that have a parent are handled; a root node selection does
    ''' nothing.
    ''' </summary>
    Private Sub trwWED701Config_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trwWED701Config.AfterSelect
        ' Node.Index is zero-based within the parent's children. It becomes the one-based channel
        ' number below, so the third child (Index 2) loads and titles "Regra: 3".
        Dim pintCanalCopiado As Short = e.Node.Index
        Dim pNodoPai As TreeNode = (e.Node.Parent)
        Dim pfrmConfig As frmWED701_Config = frmWED701_Config
        If IsNothing(pNodoPai) = False Then
            ' A child of "nCConfig" is a channel or rule node: the config form is opened on its
            ' default instance and then loaded from the database for that channel number.
            If pNodoPai.Name = "nCConfig" Then
                If MGE_CheckIsFormOpened(frmWED701_Config.Name) = False Then
                    frmWED701_Config.Show()
                Else
                    Call frmWED701_Config.Focus()
                End If
                pintCanalCopiado += +1
                ' FunBlnGetBDDadosCanal is the load counterpart of FunBlnSalvarBDDadosCanal. A
                ' False result only raises a message box; the caption is still changed to the new
                ' rule number.
                If frmWED701_Config.FunBlnGetBDDadosCanal(pintCanalCopiado) = False Then
                    MsgBox("Não foi possível salvar os dados do Regra: " & pintCanalCopiado, MsgBoxStyle.Critical)
                End If
                frmWED701_Config.Text = "Regra: " & pintCanalCopiado
            ElseIf e.Node.Name = "nCConfig" Then
                If MGE_CheckIsFormOpened("frmWED701_Config") = False Then
                    frmWED701_Config.Show()
                Else
                    Call frmWED701_Config.Focus()
                End If
                pintCanalCopiado += +1
                If frmWED701_Config.FunBlnGetBDDadosCanal(pintCanalCopiado) = False Then
                    MsgBox("Não foi possível salvar os dados do canal: " & pintCanalCopiado, MsgBoxStyle.Critical)
                End If
                frmWED701_Config.Text = "Regra: " & pintCanalCopiado
            ElseIf e.Node.Name = "nAlarmeStatus" Then
                If MGE_CheckIsFormOpened("frmWED701_MonitoraStatus") = False Then
                    ' With Option Strict Off, "gintOnLineStatus And 1" tests bit 0 and treats a
                    ' nonzero result as True. While that bit is set the form is not shown
                    ' directly; a global request flag is set instead and other code acts on it.
                    If gintOnLineStatus And 1 Then
                        gblnShowfrmMonitoraStatusWED701 = True
                    Else
                        frmWED701_MonitoraStatus.Show()
                    End If
                Else
                    Call frmWED701_MonitoraStatus.Focus()
                End If
            ElseIf e.Node.Name = "nMonitoringModbus" Then
                If MGE_CheckIsFormOpened("frmmonitoracao") = False Then
                    If gintOnLineStatus And 1 Then
                        gblnShowFormMonitoracao = True
                    Else
                        frmmonitoracao.Show()
                    End If
                Else
                    Call frmmonitoracao.Focus()
                End If
            ElseIf e.Node.Name = "nGrafico" Then
                If MGE_CheckIsFormOpened("frmVBChartWUC711") = False Then
                    If gintOnLineStatus And 1 Then
                        gblnShowFormGrafico = True
                    Else
                        frmWUC711_Chart.Show()
                    End If
                Else
                    Call frmWUC711_Chart.Focus()
                End If
            ElseIf e.Node.Name = "nCommunication" Then
                ' The communication form follows a different rule when it is already open. While
                ' online it is only focused. While offline it is closed and shown again, and
                ' because this uses the VB default instance, the Show after Close works on a fresh
                ' form instance.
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
                        frmWED701_Comm.Close()
                        frmWED701_Comm.Show()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The explorer makes itself an MDI child of frmMain and shows the main form, so constructing
    ''' this form is enough to bring up the main window.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        'Setting MdiParent to Mainform
        Me.MdiParent = frmMain
        frmMain.Show()


        'Inicializando Menu PopUP
        Call InicializaMenuPopUp()

    End Sub
    ''' <summary>
    ''' Wires the Click events of the copy, paste and paste-to-all popup items to their handlers in
    ''' this class.
    ''' </summary>
    Private Sub InicializaMenuPopUp()

        AddHandler MnuCopiar.Click, AddressOf MnuCopiar_Click
        AddHandler MnuColar.Click, AddressOf MnuColar_Click
        AddHandler MnuColarTodos.Click, AddressOf MnuColarTodos_Click

    End Sub


    ''' <summary>
    ''' Fires before the selection moves away from the current node. If the config form is open, it
    ''' writes back whatever channel that form currently holds (its fintCanal), so edits are not
    ''' lost before AfterSelect loads the next channel into the same form.
    ''' </summary>
    Private Sub trwWED701Config_BeforeSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwWED701Config.BeforeSelect
        Dim pNodoAtual As TreeNode = trwWED701Config.SelectedNode
        If IsNothing(pNodoAtual) = False Then
            Dim pNodoPai As TreeNode = (pNodoAtual.Parent)
            Dim pNameNodoAtual As String = (pNodoAtual.Text)
            If MGE_CheckIsFormOpened("frmWED701_Config") = True Then
                Dim pintCanalCopiado As Integer = frmWED701_Config.fintCanal
                If frmWED701_Config.FunBlnSalvarBDDadosCanal(pintCanalCopiado) = False Then
                    ' The message shows the zero-based index of the node being left, while the
                    ' save itself used the form's own channel number.
                    MsgBox("Não foi possível salvar os dados da Regra: " & pNodoAtual.Index, MsgBoxStyle.Critical)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Handles clicks on nodes, reading both the current selection and the clicked node. The left
    ''' button only acts when the clicked node has the same Name as the current selection. The right
    ''' button prepares the context menus for channel and screen nodes.
    ''' </summary>
    Private Sub trwWED701Config_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwWED701Config.NodeMouseClick
        Dim pNodoAtual As TreeNode = trwWED701Config.SelectedNode
        Dim pNodoPai As TreeNode = (pNodoAtual.Parent)
        Dim pNodoClick As TreeNode = e.Node
        Dim pNodoPaiClick As TreeNode = (pNodoClick.Parent)
        Dim pintCanalCopiado As Short = (pNodoClick.Index)
        Dim pintCanalAtual As Short = 0
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ' Compared by Name (case-insensitive here), so this branch covers a click on the node
            ' that is already selected. The open-or-focus logic of AfterSelect is then run again
            ' by hand.
            If pNodoAtual.Name = pNodoClick.Name Then
                Dim pfrmConfig As frmWED701_Config = frmWED701_Config

                If IsNothing(pNodoPaiClick) = False Then
                    If pNodoPaiClick.Name = "nCConfig" Then
                        If MGE_CheckIsFormOpened("frmWED701_Config") = False Then
                            frmWED701_Config.Show()
                        Else
                            Call frmWED701_Config.Focus()
                        End If
                        ' For a channel under "nCConfig" the clicked channel is first saved and
                        ' then loaded again from the database. Both calls use the same one-based
                        ' number, for example Index 0 becomes channel 1.
                        pintCanalCopiado = pintCanalCopiado + 1
                        If frmWED701_Config.FunBlnSalvarBDDadosCanal(pintCanalCopiado) = False Then
                            MsgBox("Não foi possível salvar os dados do canal: " & pNodoClick.Index, MsgBoxStyle.Critical)
                        End If
                        If frmWED701_Config.FunBlnGetBDDadosCanal(pintCanalCopiado) = False Then
                            MsgBox("Não foi possível salvar os dados do canal: " & pintCanalCopiado, MsgBoxStyle.Critical)
                        End If
                    ElseIf pNodoClick.Name = "nCConfig" Then
                        If MGE_CheckIsFormOpened("frmWED701_Config") = False Then
                            frmWED701_Config.Show()
                        Else
                            Call frmWED701_Config.Focus()
                        End If
                        pintCanalCopiado += +1
                        If frmWED701_Config.FunBlnGetBDDadosCanal(pintCanalCopiado) = False Then
                            MsgBox("Não foi possível salvar os dados do canal: " & pintCanalCopiado, MsgBoxStyle.Critical)
                        End If
                    ElseIf pNodoClick.Name = "nAlarmeStatus" Then
                        If MGE_CheckIsFormOpened("frmWED701_MonitoraStatus") = False Then
                            If gintOnLineStatus And 1 Then
                                gblnShowfrmMonitoraStatusWED701 = True
                            Else
                                frmWED701_MonitoraStatus.Show()
                            End If
                        Else
                            Call frmWED701_MonitoraStatus.Focus()
                        End If
                    ElseIf pNodoClick.Name = "nMonitoringModbus" Then
                        If MGE_CheckIsFormOpened("frmmonitoracao") = False Then
                            If gintOnLineStatus And 1 Then
                                gblnShowFormMonitoracao = True
                            Else
                                frmmonitoracao.Show()
                            End If
                        Else
                            Call frmmonitoracao.Focus()
                        End If
                    ElseIf pNodoClick.Name = "nGrafico" Then
                        If MGE_CheckIsFormOpened("frmVBChartWUC711") = False Then
                            If gintOnLineStatus And 1 Then
                                gblnShowFormGrafico = True
                            Else
                                frmVBChart.Show()
                            End If
                        Else
                            Call frmVBChart.Focus()
                        End If
                    ElseIf pNodoClick.Name = "nCommunication" Then
                        ' Whether the communication form counts as open is checked here by the
                        ' name "frmWED701__Dwl_Up". After that the same online/offline rules as in
                        ' AfterSelect decide whether to set the request flag, focus, or close and
                        ' reopen frmWED701_Comm.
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
            Else
                'Não fazer nada
            End If
        ElseIf e.Button = System.Windows.Forms.MouseButtons.Right Then
            ' On a right-click the channel number comes from the current selection, not from the
            ' clicked node: SelectedNode.Index + 1. The clicked node only decides whether the
            ' menus are built at all, since it must have a parent.
            pintCanalAtual = pNodoAtual.Index
            pintCanalAtual = pintCanalAtual + 1
            Dim pfrmConfig As frmWED701_Config = frmWED701_Config
            If IsNothing(pNodoPaiClick) = False Then
                ' A node is treated as a channel when its parent is "nCConfig" or it is "nCConfig"
                ' itself. The form's data for that channel is saved first, so a following copy or
                ' paste reads current database values.
                If (IsNothing(pNodoPai) = False AndAlso pNodoPai.Name = "nCConfig") Or pNodoAtual.Name = "nCConfig" Then 'Então é Canal
                    If frmWED701_Config.FunBlnSalvarBDDadosCanal(pintCanalAtual) = False Then
                        MsgBox("Não foi possível salvar os dados do canal: " & pNodoClick.Index, MsgBoxStyle.Critical)
                    End If
                    ' Menu captions come from GetStrings with a base id plus gintLanguage, so one
                    ' id block serves each language. Ids 227, 228 and 229 give the copy, paste and
                    ' "to all" texts, each followed by the channel number.
                    MnuCopiar.Text = GetStrings(227 + gintLanguage) & ": " & pintCanalAtual   '"Copiar"
                    ' The paste items are enabled only after something has been copied (a nonzero
                    ' field). When nothing has been copied, the paste caption ends in ": " with no
                    ' number.
                    If fintCanalCopiadoWUC711 <> 0 Then
                        MnuColar.Enabled = True
                        MnuColar.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiadoWUC711  '"Colar"
                        MnuColarTodos.Enabled = True
                        MnuColarTodos.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiadoWUC711 & " " & GetStrings(229 + gintLanguage)  '"Colar Para Todos"
                    Else
                        MnuColar.Enabled = False
                        MnuColar.Text = GetStrings(228 + gintLanguage) & ": " '"Colar"
                        MnuColarTodos.Enabled = False
                        MnuColarTodos.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiadoWUC711 & " " & GetStrings(229 + gintLanguage)  '"Colar Para Todos"
                    End If
                    ' Pasting a channel onto itself is blocked. For example, if channel 2 was
                    ' copied and channel 2 is current, single paste is disabled but still labelled
                    ' with 2, while paste-to-all stays enabled.
                    If fintCanalCopiadoWUC711 = pintCanalAtual Then  'Bloquear Colar pois o Canal é o próprio
                        MnuColar.Enabled = False
                        MnuColar.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiadoWUC711  '"Colar"

                    End If


                End If
            End If

            ' Screen nodes follow their own menu rules. Every check mark is cleared and every item
            ' disabled, and then only the items that apply to the node type are enabled again.
            If pNodoClick.Name.StartsWith("nAnima") Or pNodoClick.Name.StartsWith("Tela") Then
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
                ' An "nAnima" node is the parent of the screens, so only "new" makes sense there.
                ' The copy/paste strip items are also made visible.
                If pNodoClick.Name.StartsWith("nAnima") Then
                    Call Sub_HabilitaDesabilitaMenuPopUp(MnuWUC711_Animation, True)

                    MnuDeletar.Enabled = False
                    MnuEditar.Enabled = False
                    MnuRun.Enabled = False
                    MnuNovo.Enabled = True
                    mnuParar.Enabled = False

                ElseIf pNodoClick.Name.StartsWith("Tela") Then
                    MnuDeletar.Enabled = True
                    MnuEditar.Enabled = True
                    MnuNovo.Enabled = False
                    ' Run and stop are only offered while gintOnLineStatus is nonzero.
                    ' gstrucPropTela at the node's index decides which one: a running screen
                    ' offers stop, and a stopped one offers run.
                    If gintOnLineStatus <> 0 Then


                        If gstrucPropTela(pNodoClick.Index).run Then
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
                ' The screen menu becomes the form's ContextMenuStrip only for screen-related
                ' nodes; channel nodes leave the form's ContextMenuStrip as it was.
                Me.ContextMenuStrip = MnuWUC711_Animation

            End If
        End If


    End Sub
    ''' <summary>
    ''' Sets Visible on each item of MnuWUC711_CopyPaste to pblnControl, walking the items by index
    ''' from 0 to Count - 1.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal MnuWUC711_Animation As Object, ByVal pblnControl As Boolean)
        Dim i As Integer = 0

        For i = 0 To Me.MnuWUC711_CopyPaste.Items.Count - 1
            MnuWUC711_CopyPaste.Items.Item(i).Visible = pblnControl
        Next i

    End Sub
    ''' <summary>
    ''' Combines the BeforeSelect save with the AfterSelect load for an explicitly given node. First
    ''' the config form's own channel is saved. Then, for a selected channel node, the selected
    ''' channel is saved as well. Finally pNodo's form is opened, or its channel loaded.
    ''' </summary>
    Private Sub SaveAndGetDataDB(ByVal pNodo As TreeNode)

        Dim pNodoAtual As TreeNode = trwWED701Config.SelectedNode
        If IsNothing(pNodoAtual) = False Then  'Se o Nodo é considerado como o ativo, ou seja, quando o usuário clica em um item da TreeView          
            Dim pNodoPai As TreeNode = (pNodoAtual.Parent)
            Dim pNameNodoAtual As String = (pNodoAtual.Text)
            If MGE_CheckIsFormOpened("frmWED701_Config") = True Then
                Dim pintCanalForm As Integer = frmWED701_Config.fintCanal
                If frmWED701_Config.FunBlnSalvarBDDadosCanal(pintCanalForm) = False Then
                    MsgBox("Não foi possível salvar os dados dos canal: " & pNodoAtual.Index, MsgBoxStyle.Critical)
                End If
            End If
            Dim pfrmConfig As frmWED701_Config = frmWED701_Config
            ' If the selected node is a channel but the config form is closed, the method returns
            ' here, so the load for pNodo below never runs in that case.
            If IsNothing(pNodoPai) = False Then 'Então é Canal
                If pNodoPai.Name = "nCConfig" Or pNodoAtual.Name = "nCConfig" Then 'Então é Canal
                    If MGE_CheckIsFormOpened("frmWED701_Config") = True Then

                        Call frmWED701_Config.Focus()
                        ' The selected node's Index plus one is saved after the form's own
                        ' fintCanal was saved above. When the two numbers differ, the form's
                        ' current data is written under both channel numbers.
                        Dim pintCanalNodo As Integer = pNodoAtual.Index + 1
                        If frmWED701_Config.FunBlnSalvarBDDadosCanal(pintCanalNodo) = False Then
                            MsgBox("Não foi possível salvar os dados dos canal: " & pNodoAtual.Index, MsgBoxStyle.Critical)
                        End If
                    Else
                        Exit Sub
                    End If
                End If
            End If

            Dim pNodoClick As TreeNode = pNodo
            Dim pintCanalCopiado As Short = (pNodoClick.Index)
            Dim pNodoPaiClick As TreeNode = (pNodoClick.Parent)
            If IsNothing(pNodoPaiClick) = False Then
                If pNodoPaiClick.Name = "nCConfig" Then
                    If MGE_CheckIsFormOpened(frmWED701_Config.Name) = False Then
                        frmWED701_Config.Show()
                    Else
                        Call frmWED701_Config.Focus()
                    End If
                    pintCanalCopiado += +1
                    If frmWED701_Config.FunBlnGetBDDadosCanal(pintCanalCopiado) = False Then
                        MsgBox("Não foi possível salvar os dados dos canal: " & pintCanalCopiado, MsgBoxStyle.Critical)
                    End If
                ElseIf pNodoClick.Name = "nCConfig" Then
                    If MGE_CheckIsFormOpened("frmWED701_Config") = False Then
                        frmWED701_Config.Show()
                    Else
                        Call frmWED701_Config.Focus()
                    End If
                    pintCanalCopiado += +1
                    If frmWED701_Config.FunBlnGetBDDadosCanal(pintCanalCopiado) = False Then
                        MsgBox("Não foi possível salvar os dados dos canal: " & pintCanalCopiado, MsgBoxStyle.Critical)
                    End If
                ElseIf pNodoClick.Name = "nAlarmeStatus" Then
                    If MGE_CheckIsFormOpened("frmWED701_MonitoraStatus") = False Then
                        If gintOnLineStatus And 1 Then
                            gblnShowfrmMonitoraStatusWED701 = True
                        Else
                            frmWED701_MonitoraStatus.Show()
                        End If
                    Else
                        Call frmWED701_MonitoraStatus.Focus()
                    End If
                ElseIf pNodoClick.Name = "nMonitoringModbus" Then
                    If MGE_CheckIsFormOpened("frmmonitoracao") = False Then
                        If gintOnLineStatus And 1 Then
                            gblnShowFormMonitoracao = True
                        Else
                            frmmonitoracao.Show()
                        End If
                    Else
                        Call frmmonitoracao.Focus()
                    End If
                ElseIf pNodoClick.Name = "nCommunication" Then
                    If MGE_CheckIsFormOpened("frmWED701__Dwl_Up") = False Then
                        If gintOnLineStatus And 1 Then
                            gblnShowfrmWED701_Comm = True
                        Else
                            ' When offline, this path opens frmOnline as a modal dialog rather
                            ' than showing frmWED701_Comm, and execution waits here until that
                            ' dialog closes.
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
        End If

    End Sub

    ''' <summary>
    ''' Runs only when the paste item's CheckState is Checked at the moment Click fires. Whether the
    ''' paste fails or succeeds, the item is left unchecked afterwards, ready for the next use.
    ''' </summary>
    Private Sub MnuColar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuColar.Click
        If MnuColar.CheckState = CheckState.Checked Then
            If FunBlnColarCanal() = False Then
                MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Critical)
                MnuColar.CheckState = CheckState.Unchecked
                Exit Sub
            Else
                ' After a successful paste, the target channel (selected Index + 1) is reloaded
                ' into the config form, so the form shows the values just written to the database.
                If frmWED701_Config.FunBlnGetBDDadosCanal(CShort(trwWED701Config.SelectedNode.Index + 1)) = False Then
                    MsgBox("Não foi possível salvar os dados do canal: " & fintCanalCopiadoWUC711, MsgBoxStyle.Critical)
                End If
                Dim pintCanalCopiado As Short = (trwWED701Config.SelectedNode.Index)
                pintCanalCopiado = pintCanalCopiado + 1
                ' The title uses the equipment name in gstrEquip and the one-based channel number,
                ' for example "<equip>: Canal 4" for a node at Index 3.
                frmWED701_Config.Text = gstrEquip & ": Canal " & pintCanalCopiado
                MnuColar.CheckState = CheckState.Unchecked
            End If

        End If
    End Sub

    ''' <summary>
    ''' Stores the selected node's Index plus one as the copy source and updates the copy caption.
    ''' The value is not read back from the database here; the paste functions read the source rows
    ''' when they run.
    ''' </summary>
    Private Sub MnuCopiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuCopiar.Click
        Dim pintCanalCopiado As Short = (trwWED701Config.SelectedNode.Index)
        Dim pintIdEquip As Integer = 0
        Dim pstrNomeEquipAtual As String = ""
        Call Sub_GetIDandNomeEqui(pintIdEquip, pstrNomeEquipAtual)
        pintCanalCopiado = pintCanalCopiado + 1
        If pintCanalCopiado = 0 Then
            MnuColar.Enabled = False
        Else
            MnuColar.Enabled = True
            MnuCopiar.Text = GetStrings(227 + gintLanguage) & ": " & pintCanalCopiado  '"Copiar"
            fintCanalCopiadoWUC711 = pintCanalCopiado
        End If
       
    End Sub
    ''' <summary>
    ''' A paste-to-all counts as successful only if both FunBlnColarTodosCanais and the reload of
    ''' the selected channel return True. On any failure one message is shown and the item is
    ''' unchecked.
    ''' </summary>
    Private Sub MnuColarTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuColarTodos.Click
        If MnuColarTodos.CheckState = CheckState.Checked Then
            Dim pblncanalcolado As Boolean
            pblncanalcolado = FunBlnColarTodosCanais()
            If pblncanalcolado Then pblncanalcolado = frmWED701_Config.FunBlnGetBDDadosCanal(CShort(trwWED701Config.SelectedNode.Index + 1))
            If pblncanalcolado = False Then
                MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Critical)
                MnuColarTodos.CheckState = CheckState.Unchecked
                Exit Sub
            Else
                If pblncanalcolado = False Then
                    MsgBox("Não foi possível salvar os dados do canal: " & fintCanalCopiadoWUC711, MsgBoxStyle.Critical)
                End If
                Dim pintCanalCopiado As Short = (trwWED701Config.SelectedNode.Index)
                pintCanalCopiado = pintCanalCopiado + 1
                frmWED701_Config.Text = gstrEquip & ": Canal " & pintCanalCopiado
                MnuColarTodos.CheckState = CheckState.Unchecked
            End If

        End If
    End Sub



    ''' <summary>
    ''' Copies the source channel's Config row to every Config row, and its two Alarm rows to the
    ''' alarm rows of each input channel. Fields that are null in the source are written as 0. The
    ''' result is True once the end is reached; the only early exit is the user declining at the
    ''' frequency prompt, which returns the default False.
    ''' </summary>
    Public Function FunBlnColarTodosCanais() As Boolean
        Dim pblnretorno As Boolean = False
        Dim pintIdEquip As Integer = 0
        Dim pstrNomeEquipAtual As String = ""
        Call Sub_GetIDandNomeEqui(pintIdEquip, pstrNomeEquipAtual)

        Dim pintTipoEntrada As Integer = 0
        Dim psngOffset As Single = 0
        Dim pintpdecimal As Integer = 0
        Dim psngInd_Min As Single = 0
        Dim psngInd_Max As Single = 0
        Dim pintAlarme_1 As Integer = 0
        Dim pintAlarme_2 As Integer = 0
        Dim psngFreqMaxUnEng As Single = 0
        ' Arrays declared with upper bound 2; slots 1 and 2 hold alarm numbers 1 and 2, matching
        ' the Alarme column used in the loops below.
        Dim pintCond_Alarme(2) As Integer
        Dim psngHisterese(2) As Single
        Dim psngEspera(2) As Single
        Dim psngSetPoint(2) As Single

        Dim prstLectura As DAO.Recordset
        Dim pstrSQL As String
        ' Reads the source row by IndexCanal = fintCanalCopiadoWUC711. If no row matches, EOF is
        ' True and all values stay 0, so zeros are pasted.
        pstrSQL = "SELECT * FROM " & pstrNomeEquipAtual & "_Config WHERE IndexCanal = " & fintCanalCopiadoWUC711 & " ;"
        prstLectura = gdbTrab.OpenRecordset(pstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prstLectura.EOF = False Then
            If IsDBNull(prstLectura!TipoSensor.Value) = False Then
                pintTipoEntrada = CType(prstLectura!TipoSensor.Value, Integer)
            End If
            If IsDBNull(prstLectura!Offset.Value) = False Then
                psngOffset = CType(prstLectura!Offset.Value, Single)
            End If
            If IsDBNull(prstLectura!PDecimal.Value) = False Then
                pintpdecimal = CType(prstLectura!PDecimal.Value, Integer)
            End If
            If IsDBNull(prstLectura!Ind_Min.Value) = False Then
                psngInd_Min = CType(prstLectura!Ind_Min.Value, Single)
            End If
            If IsDBNull(prstLectura!Ind_Max.Value) = False Then
                psngInd_Max = CType(prstLectura!Ind_Max.Value, Single)
            End If
            If IsDBNull(prstLectura!Alarme_1.Value) = False Then
                pintAlarme_1 = CType(prstLectura!Alarme_1.Value, Integer)
            End If
            If IsDBNull(prstLectura!Alarme_2.Value) = False Then
                pintAlarme_2 = CType(prstLectura!Alarme_2.Value, Integer)
            End If
            If IsDBNull(prstLectura!FreqMaxUnEng.Value) = False Then
                psngFreqMaxUnEng = CType(prstLectura!FreqMaxUnEng.Value, Single)
            End If

        End If
        prstLectura.Close()
        ' Input type 16 is handled specially. The user is asked to confirm limiting the Config
        ' copy to IndexCanal 1 through 4; choosing No leaves the function before anything is
        ' written.
        If pintTipoEntrada = 16 Then
            If MsgBox("O tipo de entrada copiado é Freqüência. Este tipo de entrada somente é definido para os canais 1 a 4. Clicando em 'Sim' os tipo de entrada Freqüência sera colado para os canais 1 a 4. Clicando em 'Não' será abortada a operação.", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                pstrSQL = "SELECT * FROM " & pstrNomeEquipAtual & "_Config WHERE IndexCanal >= 1 AND IndexCanal <= 4 ;"
            Else
                Exit Function
            End If
        Else
            pstrSQL = "SELECT * FROM " & pstrNomeEquipAtual & "_Config ;"
        End If
        
        ' Updates every row returned by the SELECT, the source row included, one Edit/Update pair
        ' per row, moving forward until EOF.
        prstLectura = gdbTrab.OpenRecordset(pstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prstLectura.EOF = False Then
            Do While prstLectura.EOF = False
                prstLectura.Edit()
                prstLectura!TipoSensor.Value = pintTipoEntrada
                prstLectura!Offset.Value = psngOffset
                prstLectura!PDecimal.Value = pintpdecimal
                prstLectura!Ind_Min.Value = psngInd_Min
                prstLectura!Ind_Max.Value = psngInd_Max
                prstLectura!Alarme_1.Value = pintAlarme_1
                prstLectura!Alarme_2.Value = pintAlarme_2
                prstLectura!FreqMaxUnEng.Value = psngFreqMaxUnEng
                prstLectura.Update(DAO.UpdateCriteria.dbUpdateRegular)
                prstLectura.MoveNext()
            Loop
        End If
        prstLectura.Close()

        ' Collects the two alarm rows of the source channel. An alarm row that is missing leaves
        ' that alarm's values at 0.
        Dim i As Byte
        For i = 1 To 2

            pstrSQL = "SELECT * FROM " & pstrNomeEquipAtual & "_Alarm WHERE IndexCanal = " & fintCanalCopiadoWUC711 & " and Alarme = " & i & ";"
            prstLectura = gdbTrab.OpenRecordset(pstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If prstLectura.EOF = False Then
                If IsDBNull(prstLectura!Histerese.Value) = False Then
                    psngHisterese(i) = CType(prstLectura!Histerese.Value, Single)
                End If
                If IsDBNull(prstLectura!Cond_Alarme.Value) = False Then
                    pintCond_Alarme(i) = CType(prstLectura!Cond_Alarme.Value, Integer)
                End If
                If IsDBNull(prstLectura!Espera.Value) = False Then
                    psngEspera(i) = CType(prstLectura!Espera.Value, Single)
                End If
                If IsDBNull(prstLectura!SetPoint.Value) = False Then
                    psngSetPoint(i) = CType(prstLectura!SetPoint.Value, Single)
                End If
            End If
            prstLectura.Close()
        Next i


        ' The alarm copy covers channels 1 up to the input count MCO_FunInt_GetTotalInput reports
        ' for the equipment id. It does not apply the 1-to-4 limit used for Config rows, and
        ' target alarm rows that do not exist are skipped.
        Dim pintTotalInput As Integer = MCO_FunInt_GetTotalInput(pintIdEquip)
        Dim j As Integer = 0
        For j = 1 To pintTotalInput
            For i = 1 To 2
                pstrSQL = "SELECT * FROM " & pstrNomeEquipAtual & "_Alarm WHERE IndexCanal = " & j & " and Alarme = " & i & ";"
                prstLectura = gdbTrab.OpenRecordset(pstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If prstLectura.EOF = False Then
                    prstLectura.Edit()
                    prstLectura!Histerese.Value = psngHisterese(i)
                    prstLectura!Cond_Alarme.Value = pintCond_Alarme(i)
                    prstLectura!Espera.Value = psngEspera(i)
                    prstLectura!SetPoint.Value = psngSetPoint(i)
                    prstLectura.Update(DAO.UpdateCriteria.dbUpdateRegular)
                End If
                prstLectura.Close()
            Next i
        Next j
        pblnretorno = True


        Return pblnretorno
    End Function
    ''' <summary>
    ''' Pastes the copied channel onto the selected one only: a single Config row, plus that
    ''' channel's alarm 1 and alarm 2 rows. The target is SelectedNode.Index + 1 and the source is
    ''' fintCanalCopiadoWUC711; null source fields are pasted as 0.
    ''' </summary>
    Public Function FunBlnColarCanal() As Boolean
        Dim pblnretorno As Boolean = False
        Dim pintCanalCopiado As Short = (trwWED701Config.SelectedNode.Index)
        pintCanalCopiado = pintCanalCopiado + 1
        Dim pintIdEquip As Integer = 0
        Dim pstrNomeEquipAtual As String = ""
        Call Sub_GetIDandNomeEqui(pintIdEquip, pstrNomeEquipAtual)

        Dim pintTipoEntrada As Integer = 0
        Dim psngOffset As Single = 0
        Dim pintpdecimal As Integer = 0
        Dim psngInd_Min As Single = 0
        Dim psngInd_Max As Single = 0
        Dim pintAlarme_1 As Integer = 0
        Dim pintAlarme_2 As Integer = 0
        Dim psngFreqMaxUnEng As Single = 0
        Dim pintCond_Alarme(2) As Integer
        Dim psngHisterese(2) As Single
        Dim psngEspera(2) As Single
        Dim psngSetPoint(2) As Single

        Dim prstLectura As DAO.Recordset
        Dim pstrSQL As String
        pstrSQL = "SELECT * FROM " & pstrNomeEquipAtual & "_Config WHERE IndexCanal = " & fintCanalCopiadoWUC711 & " ;"
        prstLectura = gdbTrab.OpenRecordset(pstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prstLectura.EOF = False Then
            If IsDBNull(prstLectura!TipoSensor.Value) = False Then
                pintTipoEntrada = CType(prstLectura!TipoSensor.Value, Integer)
            End If
            If IsDBNull(prstLectura!Offset.Value) = False Then
                psngOffset = CType(prstLectura!Offset.Value, Single)
            End If
            If IsDBNull(prstLectura!PDecimal.Value) = False Then
                pintpdecimal = CType(prstLectura!PDecimal.Value, Integer)
            End If
            If IsDBNull(prstLectura!Ind_Min.Value) = False Then
                psngInd_Min = CType(prstLectura!Ind_Min.Value, Single)
            End If
            If IsDBNull(prstLectura!Ind_Max.Value) = False Then
                psngInd_Max = CType(prstLectura!Ind_Max.Value, Single)
            End If
            If IsDBNull(prstLectura!Alarme_1.Value) = False Then
                pintAlarme_1 = CType(prstLectura!Alarme_1.Value, Integer)
            End If
            If IsDBNull(prstLectura!Alarme_2.Value) = False Then
                pintAlarme_2 = CType(prstLectura!Alarme_2.Value, Integer)
            End If
            If IsDBNull(prstLectura!FreqMaxUnEng.Value) = False Then
                psngFreqMaxUnEng = CType(prstLectura!FreqMaxUnEng.Value, Single)
            End If

        End If
        prstLectura.Close()
        ' A frequency-type source (16) cannot be pasted onto a channel above 4. For example,
        ' pasting onto channel 5 shows an information box, and the function exits returning False
        ' without writing anything.
        If pintTipoEntrada = 16 Then
            If pintCanalCopiado > 4 Then
                If MsgBox("O tipo de entrada copiado é Freqüência. Este tipo de entrada somente é definido para os canais 1 a 4. Desta forma não é possível colar para o canal " & pintCanalCopiado & " .Esta operação será abortada.", MsgBoxStyle.Information) = MsgBoxResult.Ok Then
                    Exit Function
                End If
            End If
        Else
            pstrSQL = "SELECT * FROM " & pstrNomeEquipAtual & "_Config ;"
        End If
        ' The target Config row is selected by the one-based channel number. If that row does not
        ' exist, nothing is written for Config, but the alarm copy below still runs.
        pstrSQL = "SELECT * FROM " & pstrNomeEquipAtual & "_Config WHERE IndexCanal = " & pintCanalCopiado & ";"
        prstLectura = gdbTrab.OpenRecordset(pstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If prstLectura.EOF = False Then
            prstLectura.Edit()
            prstLectura!TipoSensor.Value = pintTipoEntrada
            prstLectura!Offset.Value = psngOffset
            prstLectura!PDecimal.Value = pintpdecimal
            prstLectura!Ind_Min.Value = psngInd_Min
            prstLectura!Ind_Max.Value = psngInd_Max
            prstLectura!Alarme_1.Value = pintAlarme_1
            prstLectura!Alarme_2.Value = pintAlarme_2
            prstLectura!FreqMaxUnEng.Value = psngFreqMaxUnEng
            prstLectura.Update(DAO.UpdateCriteria.dbUpdateRegular)
            prstLectura.MoveNext()
        End If
        prstLectura.Close()

        Dim i As Byte
        For i = 1 To 2

            pstrSQL = "SELECT * FROM " & pstrNomeEquipAtual & "_Alarm WHERE IndexCanal = " & fintCanalCopiadoWUC711 & " and Alarme = " & i & ";"
            prstLectura = gdbTrab.OpenRecordset(pstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If prstLectura.EOF = False Then
                If IsDBNull(prstLectura!Histerese.Value) = False Then
                    psngHisterese(i) = CType(prstLectura!Histerese.Value, Single)
                End If
                If IsDBNull(prstLectura!Cond_Alarme.Value) = False Then
                    pintCond_Alarme(i) = CType(prstLectura!Cond_Alarme.Value, Integer)
                End If
                If IsDBNull(prstLectura!Espera.Value) = False Then
                    psngEspera(i) = CType(prstLectura!Espera.Value, Single)
                End If
                If IsDBNull(prstLectura!SetPoint.Value) = False Then
                    psngSetPoint(i) = CType(prstLectura!SetPoint.Value, Single)
                End If
            End If
            prstLectura.Close()
        Next i


        Dim pintTotalInput As Integer = MCO_FunInt_GetTotalInput(pintIdEquip)
        ' Writes the saved alarm 1 and alarm 2 values into the target channel's matching Alarm
        ' rows, one row per Alarme number. A missing row is skipped.
        For i = 1 To 2
            pstrSQL = "SELECT * FROM " & pstrNomeEquipAtual & "_Alarm WHERE IndexCanal = " & pintCanalCopiado & " and Alarme = " & i & ";"
            prstLectura = gdbTrab.OpenRecordset(pstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If prstLectura.EOF = False Then
                prstLectura.Edit()
                prstLectura!Histerese.Value = psngHisterese(i)
                prstLectura!Cond_Alarme.Value = pintCond_Alarme(i)
                prstLectura!Espera.Value = psngEspera(i)
                prstLectura!SetPoint.Value = psngSetPoint(i)
                prstLectura.Update(DAO.UpdateCriteria.dbUpdateRegular)
            End If
            prstLectura.Close()
        Next i
        pblnretorno = True


        Return pblnretorno
    End Function

   
    Private Sub MnuWUC711_CopyPaste_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MnuWUC711_CopyPaste.Opening
    End Sub

   
    ''' <summary>
    ''' Adds a new screen under an "nAnima" node. The new screen's index is the node's current child
    ''' count, so it lines up with both the tree index and the gstrucPropTela slot. For example,
    ''' with two existing screens the new one gets index 2 and node Name "Tela_2".
    ''' </summary>
    Private Sub MnuNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNovo.Click
        If trwWED701Config.SelectedNode.Name.StartsWith("nAnima") Then
            Dim node As System.Windows.Forms.TreeNode = Me.trwWED701Config.SelectedNode
            Dim pNodoPai As TreeNode = (node.Parent)
            Dim pintnrocantidad As Integer = node.Nodes.Count()
            ' The display name comes from GiveNameTela, which starts its search at the new index.
            ' "Tela 2" is used unless TelasDef already has that name, in which case "Tela 3" is
            ' tried next, and so on.
            Dim pstrNombreScreeen As String = GiveNameTela(pintnrocantidad)
            node.Nodes.Add(pstrNombreScreeen)
            node.Nodes(pintnrocantidad).Name = "Tela_" & pintnrocantidad
            'ExpandAll sobre el nodo padre para forzar la anexación de toda la rama
            node.ExpandAll()
            ' ReDim Preserve sets the upper bound to the new index, growing the array by one
            ' element while keeping the existing screens.
            ReDim Preserve gstrucPropTela(pintnrocantidad)
            gstrucPropTela(pintnrocantidad).sstrNomeTela = pstrNombreScreeen
            ginSelectScreeen = pintnrocantidad

            frmScreenPropriedade.txtName.Text = pstrNombreScreeen
            frmScreenPropriedade.fintIndex = pintnrocantidad
            ' The property dialog is modal. The screen form created next takes its caption from
            ' gstrucPropTela after the dialog has closed.
            frmScreenPropriedade.ShowDialog()
            gstrucPropTela(pintnrocantidad).frmTela = New frmScreen
            gstrucPropTela(pintnrocantidad).frmTela.Name = "Tela_" & pintnrocantidad
            gstrucPropTela(pintnrocantidad).frmTela.Text = (gstrucPropTela(pintnrocantidad).sstrNomeTela)
            gstrucPropTela(pintnrocantidad).frmTela.Show()
            ' Indice is written as a quoted literal. Single quotes in the name and description are
            ' doubled so they stay inside their SQL string literals.
            gdbTrab.Execute("INSERT INTO TelasDef (Indice, Nome, Comentario) VALUES (" & _
                       "'" & pintnrocantidad & "'," & _
                       "'" & Replace(gstrucPropTela(pintnrocantidad).sstrNomeTela, "'", "''") & "'," & _
                       "'" & Replace(gstrucPropTela(pintnrocantidad).sstrDescTela, "'", "''") & "' );")
            ' The main form is told the project changed only when a file is currently opened or
            ' saved, according to gobjFileStatus.
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                Call frmMain.Sub_IndicarMudanca(True)
            End If

        End If
    End Sub
    ''' <summary>
    ''' Returns the first "Tela n" name, with n from pintTelaProp up to 200, that has no matching
    ''' row in TelasDef. If every candidate in that range exists, the loop ends without assigning
    ''' and the function returns Nothing.
    ''' </summary>
    Private Function GiveNameTela(ByVal pintTelaProp As Integer) As String
        For i As Integer = pintTelaProp To 200
            Dim pstrGiveName As String = "Tela " & i
            Dim pstrSQL As String = "SELECT * FROM TelasDef WHERE Nome = '" & pstrGiveName & "' ; "
            Dim prstRecordSet As DAO.Recordset
            prstRecordSet = gdbTrab.OpenRecordset(pstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If prstRecordSet.EOF = True Then
                GiveNameTela = pstrGiveName
                prstRecordSet.Close()
                Exit For
            End If
            prstRecordSet.Close()
        Next
    End Function

    ''' <summary>
    ''' Edits the selected screen in the array slot at its node index. After the modal property
    ''' dialog, the screen form is focused if a form with its stored Name is open, or recreated if
    ''' not. Caption and Name are then refreshed and the TelasDef row updated.
    ''' </summary>
    Private Sub MnuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditar.Click
        If trwWED701Config.SelectedNode.Name.StartsWith("Tela") Then
            Dim node As System.Windows.Forms.TreeNode = Me.trwWED701Config.SelectedNode
            Dim pNodoPai As TreeNode = (node.Parent)

            Dim pintnrocantidad As Integer = node.Index
            frmScreenPropriedade.txtName.Text = gstrucPropTela(pintnrocantidad).sstrNomeTela
            frmScreenPropriedade.fintIndex = pintnrocantidad
            frmScreenPropriedade.ShowDialog()
            ginSelectScreeen = pintnrocantidad
            If MGE_CheckIsFormOpened(gstrucPropTela(pintnrocantidad).frmTela.Name) = False Then
                ' A recreated form only gets its "Tela_n" Name a few lines below, after Show.
                ' Setting it there keeps later open-form lookups by name working.
                gstrucPropTela(pintnrocantidad).frmTela = New frmScreen
                gstrucPropTela(pintnrocantidad).frmTela.Show()
            Else
                Call gstrucPropTela(pintnrocantidad).frmTela.Focus()
            End If
            gstrucPropTela(pintnrocantidad).frmTela.Text = gstrucPropTela(pintnrocantidad).sstrNomeTela
            gstrucPropTela(pintnrocantidad).frmTela.Name = "Tela_" & pintnrocantidad
            ' The update matches the row by the same index it writes back, so Indice keeps its
            ' value and only Nome and Comentario change.
            gdbTrab.Execute("UPDATE TelasDef SET " & _
               "Indice = '" & pintnrocantidad & "', " & _
               "Nome = '" & Replace(gstrucPropTela(pintnrocantidad).sstrNomeTela, "'", "''") & "' , " & _
               "Comentario = '" & Replace(gstrucPropTela(pintnrocantidad).sstrDescTela, "'", "''") & "'  WHERE Indice = " & pintnrocantidad & "; ")
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                Call frmMain.Sub_IndicarMudanca(True)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Deletes the selected screen and then closes up the gap everywhere. The tree node is removed,
    ''' the array entries after it move down one slot, the array shrinks by one, and the database
    ''' indices above it drop by one. For example, deleting index 1 of screens 0 to 3 turns the old
    ''' 2 and 3 into 1 and 2.
    ''' </summary>
    Private Sub MnuDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click
        If trwWED701Config.SelectedNode.Name.StartsWith("Tela") Then
            Dim node As System.Windows.Forms.TreeNode = Me.trwWED701Config.SelectedNode
            Dim pintnroTelaDeleted As Integer = node.Index
            node.Remove()
            gstrucPropTela(pintnroTelaDeleted).frmTela.Close()

            ' Each entry from the deleted index on is overwritten by its successor. The last slot
            ' is left alone, because the ReDim that follows drops it.
            For i As Short = 0 To gstrucPropTela.Length - 1
                If i >= pintnroTelaDeleted Then
                    If Not i = gstrucPropTela.Length - 1 Then
                        gstrucPropTela(i) = gstrucPropTela(i + 1)
                    End If
                End If
            Next i
            ' Shrinks the upper bound to Length - 2, one element fewer. Deleting the only screen
            ' leaves a zero-length array.
            ReDim Preserve gstrucPropTela(gstrucPropTela.Length - 2)
            For i As Short = 0 To gstrucPropTela.Length - 1
                gstrucPropTela(i) = gstrucPropTela(i)
                ' Visible screen forms are renamed to match their new index, so name-based lookups
                ' such as the one in MnuEditar find them after the shift.
                If gstrucPropTela(i).frmTela.Visible = True Then
                    gstrucPropTela(i).frmTela.Name = "Tela_" & i
                End If
            Next
            ' Deletes the screen's definition row and its control rows first. Only then are higher
            ' indices renumbered, so the renumbered rows cannot collide with the deleted index.
            gdbTrab.Execute(" DELETE * FROM TelasDef " & _
            "WHERE Indice = " & pintnroTelaDeleted & "; ")
            gdbTrab.Execute(" DELETE * FROM  TelaControleDef " & _
             "WHERE IndiceTela = " & pintnroTelaDeleted & " ; ")
            gdbTrab.Execute("UPDATE TelasDef SET Indice = Indice - 1 WHERE Indice > " & pintnroTelaDeleted & "; ")
            gdbTrab.Execute("UPDATE TelaControleDef SET IndiceTela = IndiceTela - 1 WHERE IndiceTela > " & pintnroTelaDeleted & " ; ")
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                Call frmMain.Sub_IndicarMudanca(True)
            End If


        End If
    End Sub

    ''' <summary>
    ''' Marks the selected screen as running in memory, in the node text and in TelasDef. The
    ''' database stores True as -1 there, and the animation is then started through
    ''' Sub_RunAnimation(True).
    ''' </summary>
    Private Sub MnuRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRun.Click
        Dim node As System.Windows.Forms.TreeNode = Me.trwWED701Config.SelectedNode
        Dim pintnro As Integer = node.Index
        gstrucPropTela(pintnro).run = True
        ' The suffix is appended to the current text. mnuParar restores the plain name from
        ' sstrNomeTela rather than stripping the suffix.
        node.Text = node.Text & " [Running]"
        gdbTrab.Execute("UPDATE TelasDef SET Run = -1 WHERE Indice = " & pintnro & "; ")
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            Call frmMain.Sub_IndicarMudanca(True)
        End If
        Call Sub_RunAnimation(True)
    End Sub

    ''' <summary>
    ''' Reverses MnuRun: the run flag is cleared, the node text reset to the stored screen name, Run
    ''' set to 0 in TelasDef, and Sub_RunAnimation called with False.
    ''' </summary>
    Private Sub mnuParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParar.Click
        Dim node As System.Windows.Forms.TreeNode = Me.trwWED701Config.SelectedNode
        Dim pintnro As Integer = node.Index
        gstrucPropTela(pintnro).run = False
        node.Text = gstrucPropTela(pintnro).sstrNomeTela
        gdbTrab.Execute("UPDATE TelasDef SET Run = 0 WHERE Indice = " & pintnro & "; ")
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            Call frmMain.Sub_IndicarMudanca(True)
        End If
        Call Sub_RunAnimation(False)
    End Sub

End Class
