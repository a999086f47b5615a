' Drives a configuration tree view and the forms it opens. Selecting a node under the channel
' configuration node loads that channel into frmWUC711AlarmeConfig. BeforeSelect first saves the
' channel being left, so AfterSelect can then read the new one. Other named nodes show or focus
' alarm, monitoring, chart and communication forms, or only raise global flags when bit 0 of
' gintOnLineStatus is set. Right-clicks build two context menus: channel copy and paste, which
' share the copied channel number in fintCanalCopiadoWUC711 and rewrite rows in the DAO database
' gdbTrab; and animation screen management, which keeps the tree's children, the gstrucPropTela
' array and the TelasDef rows aligned by zero-based position.
Option Compare Text
Option Strict Off
Option Explicit On
''' <summary>
''' The one field declared here is fintCanalCopiadoWUC711. All other state these handlers touch
''' lives in shared globals and in other forms' default instances, such as gdbTrab, gstrucPropTela,
''' gintOnLineStatus and frmWUC711AlarmeConfig. Channel numbers throughout are a node's Index plus
''' one.
''' </summary>
Public Class frmWUC711Explorer

    ''' <summary>
    ''' When the explorer closes, the configuration menu item and its toolbar button are passed to
    ''' frmMain.sub_AjustaMenuToolBar with the flags True and False; the communication branches
    ''' below make the same kind of call for the online menu item.
    ''' </summary>
    Private Sub frmWUC711Explorer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False)
    End Sub

    ''' <summary>
    ''' Load does four things in order: it selects a first channel node, shows or focuses
    ''' frmWUC711AlarmeConfig with its channel panel, and appends one child per TelasDef row under
    ''' the animation node. It then calls Sub_AtualizaArray last, once the tree holds every screen
    ''' node.
    ''' </summary>
    Private Sub frmWUC711Explorer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim ntview As TreeNode
        Dim lstrString As String = ""
        Dim lTelaDef As DAO.Recordset
        Dim lstrIndiceTela As Integer

        trwWUC711Config.ExpandAll()
        trwWUC711Config.Nodes(0).GetNodeCount(True)
        ' This needs the designer tree to be at least three levels deep under its first root, or
        ' the indexing throws. Setting SelectedNode raises the BeforeSelect and AfterSelect
        ' handlers below, so the selection dispatch runs here, before the explicit show of the
        ' config form that follows.
        trwWUC711Config.SelectedNode = trwWUC711Config.Nodes(0).Nodes(0).Nodes(0)

        ' The default form instance is shown when MGE_CheckIsFormOpened reports it is not open
        ' yet, and only focused when it is, so this code creates no second instance; the same
        ' show-or-focus pattern repeats in the branches below.
        If MGE_CheckIsFormOpened("frmWUC711AlarmeConfig") = False Then
            frmWUC711AlarmeConfig.Show()
        Else
            frmWUC711AlarmeConfig.Focus()
        End If

        ' Whatever panel was showing before, Load leaves the channel panel visible and the alarm
        ' panel hidden, matching the channel node selected above.
        With frmWUC711AlarmeConfig
            .panelConfigCanal.Visible = True
            .panelAlarm.Visible = False
        End With

        ' Find with searchAllChildren True looks through every level of the tree for a node whose
        ' Name is nAnimation; the screen nodes read from TelasDef become its children.
        ntview = trwWUC711Config.Nodes.Find("nAnimation", True)(0)

        If IsNothing(ntview) = False Then
            ' Sorting by Indice matters because each new child is then addressed by position: the
            ' row read nth must carry Indice n.
            lstrString = "SELECT * FROM TelasDef Order by Indice ASC ;"
            ' A dynaset is opened even though rows are only read here; the same recordset type is
            ' used for every query in this file, including the ones that edit rows.
            lTelaDef = gdbTrab.OpenRecordset(lstrString, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If (lTelaDef.EOF = False) Then
                While (lTelaDef.EOF = False)
                    ' With Option Strict Off the Object field values convert implicitly to String
                    ' and Integer; a DBNull Nome or Indice makes that conversion throw.
                    lstrString = lTelaDef.Fields("Nome").Value
                    lstrIndiceTela = lTelaDef.Fields("Indice").Value

                    ntview.Nodes.Add(lstrString)
                    ' Nodes(lstrIndiceTela) indexes by position, not by key, so this names the
                    ' right node only when Indice values run 0, 1, 2 and so on with no gaps and
                    ' the node had no children before. Rows with Indice 0 and 1 give children
                    ' named Tela_0 and Tela_1. MnuDeletar_Click renumbers Indice to keep that
                    ' rule.
                    ntview.Nodes(lstrIndiceTela).Name = "Tela_" & lstrIndiceTela

                    lTelaDef.MoveNext()
                End While

            End If

            ' The recordset is closed whether or not it returned rows, so it is released on the
            ' empty-table path too.
            lTelaDef.Close()
            ntview.ExpandAll()

        End If

        Call Sub_AtualizaArray()
    End Sub

    ''' <summary>
    ''' AfterSelect dispatches on the newly selected node, and every branch sits inside the parent
    ''' check, so selecting a root node does nothing. A node under nCConfig loads channel Index + 1
    ''' into the config form; other known node names open their own forms.
    ''' </summary>
    Private Sub trwWUC711Config_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trwWUC711Config.AfterSelect
        Dim lintindex As Short
        Dim lParent As TreeNode = e.Node.Parent()
        ' Both names refer to the same default instance of frmWUC711AlarmeConfig; the local alias
        ' is used for panel access and is cleared at the end without affecting the form.
        Dim lFrmAlarmConfig As frmWUC711AlarmeConfig = frmWUC711AlarmeConfig

        lintindex = e.Node.Index()

        If IsNothing(lParent) = False Then
            ' Option Compare Text makes these = comparisons of node names case-insensitive;
            ' String.StartsWith, used further down for the animation nodes, is not affected by it.
            If lParent.Name = "nCConfig" Then
                If MGE_CheckIsFormOpened(frmWUC711AlarmeConfig.Name) = False Then
                    frmWUC711AlarmeConfig.Show()
                Else
                    frmWUC711AlarmeConfig.Focus()
                End If

                ' The channel panel is moved onto lblMark only when it was hidden, so an already
                ' visible panel keeps its place; the alarm branch swaps the two panels the same
                ' way.
                If lFrmAlarmConfig.panelConfigCanal.Visible = False Then
                    lFrmAlarmConfig.panelConfigCanal.Visible = True
                    lFrmAlarmConfig.panelAlarm.Visible = False
                    lFrmAlarmConfig.panelConfigCanal.Location = lFrmAlarmConfig.lblMark.Location
                End If

                ' Channel numbers are one-based: the third child of nCConfig has Index 2 and loads
                ' channel 3 through FunBlnGetBDDadosCanal, which reports failure by returning
                ' False.
                lintindex = lintindex + 1
                If frmWUC711AlarmeConfig.FunBlnGetBDDadosCanal(lintindex) = False Then
                    MsgBox("Não foi possível salvar os dados do canal: " & lintindex, MsgBoxStyle.Critical)
                End If

            ElseIf e.Node.Name = "nCConfig" Then
                If MGE_CheckIsFormOpened("frmWUC711AlarmeConfig") = False Then
                    frmWUC711AlarmeConfig.Show()
                Else
                    frmWUC711AlarmeConfig.Focus()
                End If

                If lFrmAlarmConfig.panelConfigCanal.Visible = False Then
                    lFrmAlarmConfig.panelConfigCanal.Visible = True
                    lFrmAlarmConfig.panelAlarm.Visible = False
                    lFrmAlarmConfig.panelConfigCanal.Location = lFrmAlarmConfig.lblMark.Location
                End If

                lintindex = lintindex + 1
                If frmWUC711AlarmeConfig.FunBlnGetBDDadosCanal(lintindex) = False Then
                    MsgBox("Não foi possível salvar os dados do canal: " & lintindex, MsgBoxStyle.Critical)
                End If

            ElseIf e.Node.Name = "nAlarmeSaida" Then
                If MGE_CheckIsFormOpened("frmWUC711AlarmeConfig") = False Then
                    frmWUC711AlarmeConfig.Show()
                Else
                    frmWUC711AlarmeConfig.Focus()
                End If

                If lFrmAlarmConfig.panelAlarm.Visible = False Then
                    ' The location is set before the panel becomes visible, so it appears directly
                    ' at lblMark.
                    lFrmAlarmConfig.panelAlarm.Location = lFrmAlarmConfig.lblMark.Location
                    lFrmAlarmConfig.panelAlarm.Visible = True
                    lFrmAlarmConfig.panelConfigCanal.Visible = False
                End If
            ElseIf e.Node.Name = "nAlarmeStatus" Then
                ' When frmMonit_Alarmes is not open and bit 0 of gintOnLineStatus is set, only
                ' gblnShowfrmMonitoraAlarme is raised and nothing is shown; with the bit clear the
                ' form opens at once, and an open form is just focused. The monitoring and chart
                ' branches follow the same rule with their own flags.
                If (MGE_CheckIsFormOpened("frmMonit_Alarmes") = False) Then
                    If ((gintOnLineStatus And 1) <> 0) Then
                        gblnShowfrmMonitoraAlarme = True
                    Else
                        frmMonit_Alarmes.Show()
                    End If
                Else
                    frmMonit_Alarmes.Focus()
                End If
            ElseIf e.Node.Name = "nMonitoringModbus" Then
                If (MGE_CheckIsFormOpened("frmmonitoracao") = False) Then
                    If ((gintOnLineStatus And 1) <> 0) Then
                        gblnShowFormMonitoracao = True
                    Else
                        frmmonitoracao.Show()
                    End If
                Else
                    frmmonitoracao.Focus()
                End If
            ElseIf e.Node.Name = "nGrafico" Then
                If (MGE_CheckIsFormOpened("frmWUC711_Chart") = False) Then
                    If ((gintOnLineStatus And 1) <> 0) Then
                        gblnShowFormGrafico = True
                    Else
                        frmWUC711_Chart.Show()
                    End If
                Else
                    frmWUC711_Chart.Focus()
                End If
            ElseIf e.Node.Name = "nCommunication" Then
                ' Communication has four outcomes. Not open with bit 0 set raises
                ' gblnShowfrmWUC711_Dwl_Up. Not open with bit 0 clear shows frmOnline modally and
                ' then updates the main window's online menu item and toolbar button. Open with
                ' bit 0 set focuses it. Open with bit 0 clear closes frmWUC711_Dwl_Up before the
                ' same modal dialog.
                If (MGE_CheckIsFormOpened("frmWUC711_Dwl_Up") = False) Then
                    If ((gintOnLineStatus And 1) <> 0) Then
                        gblnShowfrmWUC711_Dwl_Up = True
                    Else
                        ' ShowDialog blocks until frmOnline closes, so the menu adjustment on the
                        ' next line runs only afterwards.
                        frmOnline.ShowDialog()
                        frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                    End If
                Else
                    If ((gintOnLineStatus And 1) <> 0) Then
                        frmWUC711_Dwl_Up.Focus()
                    Else
                        frmWUC711_Dwl_Up.Close()
                        frmOnline.ShowDialog()
                        frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                    End If

                End If
            End If
        End If
        ' Only the local alias is released here; the default instance and its state stay as the
        ' branches left them.
        lFrmAlarmConfig = Nothing
    End Sub

    ''' <summary>
    ''' This holds the one-based number of the channel last copied through the copy item. Its start
    ''' value of 0 means nothing has been copied and keeps both paste items disabled when the menu
    ''' is built. Only MnuCopiar_Click sets it, and both paste functions take their source channel
    ''' from it.
    ''' </summary>
    Private fintCanalCopiadoWUC711 As Short = 0
    ''' <summary>
    ''' Creating this form also makes frmMain its MDI parent and shows frmMain, so the main window
    ''' is visible whenever the explorer exists. The popup handlers are attached after
    ''' InitializeComponent because the menu items exist only once it has run.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        MDIParent = frmMain
        frmMain.Show()

        InicializaMenuPopUp()

    End Sub

    Private Sub InicializaMenuPopUp()

        AddHandler MnuCopiar.Click, AddressOf MnuCopiar_Click
        AddHandler MnuColar.Click, AddressOf MnuColar_Click
        AddHandler MnuColarTodos.Click, AddressOf MnuColarTodos_Click

    End Sub

    ''' <summary>
    ''' BeforeSelect fires while SelectedNode is still the node being left, which is why the save
    ''' happens here and the load happens in AfterSelect. The form's own current channel fintCanal
    ''' is saved first; then, for a channel node, the channel given by that node's position is saved
    ''' again. A closed config form makes it return without saving, and e.Cancel is never set, so a
    ''' failed save shows a message but never blocks the new selection.
    ''' </summary>
    Private Sub trwWUC711Config_BeforeSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwWUC711Config.BeforeSelect
        Dim lntNode As TreeNode = Me.trwWUC711Config.SelectedNode, lintindex As Integer
        Dim lParent As TreeNode

        If IsNothing(lntNode) = False Then
            ' For a root node Parent is Nothing, and only the fintCanal save below can apply.
            lParent = lntNode.Parent()
            Dim lchkCanal As String = lntNode.Text

            ' Saving by fintCanal covers any node being left, channel or not, as long as the
            ' config form is open.
            If MGE_CheckIsFormOpened("frmWUC711AlarmeConfig") Then
                lintindex = frmWUC711AlarmeConfig.fintCanal

                If frmWUC711AlarmeConfig.FunBlnSalvarBDDadosCanal(lintindex) = False Then
                    MsgBox("Não foi possível salvar os dados do canal: " & lintindex, MsgBoxStyle.Critical)
                End If
            End If

            With frmWUC711AlarmeConfig
                If IsNothing(lParent) = False Then
                    If (lParent.Name = "nCConfig") Or (lntNode.Name = "nCConfig") Then
                        If MGE_CheckIsFormOpened("frmWUC711AlarmeConfig") = False Then
                            Exit Sub
                        Else
                            frmWUC711AlarmeConfig.Focus()
                        End If

                        If .panelConfigCanal.Visible = False Then
                            .panelConfigCanal.Visible = True
                            .panelAlarm.Visible = False
                            .panelConfigCanal.Location = .lblMark.Location
                        End If
                        ' Example: leaving the fifth channel node, Index 4, saves channel 5
                        ' through FunBlnSalvarBDDadosCanal.
                        lintindex = lntNode.Index + 1
                        If frmWUC711AlarmeConfig.FunBlnSalvarBDDadosCanal(lintindex) = False Then
                            MsgBox("Não foi possível salvar os dados do canal: " & lintindex, MsgBoxStyle.Critical)
                        End If
                    End If
                End If
            End With
        End If
    End Sub

    Private Sub trwWUC711Config_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles trwWUC711Config.KeyDown

    End Sub

    ''' <summary>
    ''' Left clicks re-run the AfterSelect dispatch; right clicks build the context menus. Both read
    ''' SelectedNode and its Parent up front, so a node must already be selected when the tree is
    ''' clicked; Load ensures that by selecting one.
    ''' </summary>
    Private Sub trwWUC711Config_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwWUC711Config.NodeMouseClick
        Dim lntNode As TreeNode = Me.trwWUC711Config.SelectedNode, lParent As TreeNode = lntNode.Parent()
        Dim lntNewNode As TreeNode = e.Node, lintindex As Short
        Dim lNewNodeParent As TreeNode = lntNewNode.Parent()
        lintindex = lntNewNode.Index()

        If e.Button = MouseButtons.Left Then
            ' The dispatch runs only when the clicked node has the same Name as the selected one.
            ' That covers a click on the node that is already selected, where TreeView raises no
            ' AfterSelect.
            If lntNode.Name = lntNewNode.Name Then
                With frmWUC711AlarmeConfig
                    If IsNothing(lNewNodeParent) = False Then
                        If lNewNodeParent.Name = "nCConfig" Then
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

                            lintindex = lintindex + 1
                            If frmWUC711AlarmeConfig.FunBlnGetBDDadosCanal(lintindex) = False Then
                                MsgBox("Não foi possível salvar os dados do canal: " & lintindex, MsgBoxStyle.Critical)
                            End If

                        ElseIf lntNewNode.Name = "nCConfig" Then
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

                            lintindex = lintindex + 1
                            If frmWUC711AlarmeConfig.FunBlnGetBDDadosCanal(lintindex) = False Then
                                MsgBox("Não foi possível salvar os dados do canal: " & lintindex, MsgBoxStyle.Critical)
                            End If

                        ElseIf lntNewNode.Name = "nAlarmeSaida" Then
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
                        ElseIf lntNewNode.Name = "nAlarmeStatus" Then
                            If (MGE_CheckIsFormOpened("frmMonit_Alarmes") = False) Then
                                If ((gintOnLineStatus And 1) <> 0) Then
                                    gblnShowfrmMonitoraAlarme = True
                                Else
                                    frmMonit_Alarmes.Show()
                                End If
                            Else
                                frmMonit_Alarmes.Focus()
                            End If
                        ElseIf lntNewNode.Name = "nMonitoringModbus" Then
                            If (MGE_CheckIsFormOpened("frmmonitoracao") = False) Then
                                If ((gintOnLineStatus And 1) <> 0) Then
                                    gblnShowFormMonitoracao = True
                                Else
                                    frmmonitoracao.Show()
                                End If
                            Else
                                frmmonitoracao.Focus()
                            End If
                        ElseIf lntNewNode.Name = "nGrafico" Then
                            If (MGE_CheckIsFormOpened("frmWUC711_Chart") = False) Then
                                If ((gintOnLineStatus And 1) <> 0) Then
                                    gblnShowFormGrafico = True
                                Else
                                    frmWUC711_Chart.Show()
                                End If
                            Else
                                frmWUC711_Chart.Focus()
                            End If
                        ElseIf lntNewNode.Name = "nCommunication" Then
                            If (MGE_CheckIsFormOpened("frmWUC711_Dwl_Up") = False) Then
                                If ((gintOnLineStatus And 1) <> 0) Then
                                    gblnShowfrmWUC711_Dwl_Up = True
                                Else
                                    frmOnline.ShowDialog()
                                    frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                                End If
                            Else
                                If ((gintOnLineStatus And 1) <> 0) Then
                                    frmWUC711_Dwl_Up.Focus()
                                Else
                                    frmWUC711_Dwl_Up.Close()
                                    frmOnline.ShowDialog()
                                    frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                                End If

                            End If

                        End If
                    End If
                End With
            End If

        ElseIf e.Button = MouseButtons.Right Then
            ' The channel in the copy/paste captions is Index + 1 of the selected node, not of the
            ' clicked node. After a right-click on a selected channel node at Index 3, the copy
            ' item ends with ": 4".
            Dim lintCanal As Short = lntNode.Index
            lintCanal = lintCanal + 1
            With frmWUC711AlarmeConfig

                ' The copy/paste items are shown only when the clicked node has a parent and the
                ' selected node is nCConfig or one of its children; every other case hides all of
                ' them.
                If IsNothing(lNewNodeParent) = False Then
                    If (IsNothing(lParent) = False AndAlso lParent.Name = "nCConfig") Or (lntNode.Name = "nCConfig") Then
                        'popular o pop-up;
                        Call Sub_HabilitaDesabilitaMenuPopUp(MnuWUC711_CopyPaste, True)

                        ' Before the menu appears, the channel under this number is written to the
                        ' database from the config form, so a paste taken next reads the stored
                        ' values.
                        If MGE_CheckIsFormOpened("frmWUC711AlarmeConfig") Then
                            If frmWUC711AlarmeConfig.FunBlnSalvarBDDadosCanal(lintCanal) = False Then
                                MsgBox("Não foi possível salvar os dados do canal: " & lintCanal, MsgBoxStyle.Critical)
                            End If
                        End If

                        ' Item captions come from GetStrings at a base index shifted by
                        ' gintLanguage, followed by a channel number.
                        MnuCopiar.Text = GetStrings(227 + gintLanguage) & ": " & lintCanal

                        ' Paste and paste-all are enabled only after something has been copied.
                        ' Example: with channel 3 copied and a right-click on channel 5, both are
                        ' enabled and their captions carry 3; with nothing copied, both stay
                        ' disabled.
                        If (fintCanalCopiadoWUC711 <> 0) Then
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

                        ' Pasting a channel onto itself is blocked: right-clicking channel 3 after
                        ' copying channel 3 disables only the single paste, while paste-all stays
                        ' enabled.
                        If (fintCanalCopiadoWUC711 = lintCanal) Then
                            MnuColar.Enabled = False
                            MnuColar.Text = GetStrings(228 + gintLanguage) & ": " & fintCanalCopiadoWUC711
                        End If

                        Me.ContextMenuStrip = MnuWUC711_CopyPaste
                    Else
                        Sub_HabilitaDesabilitaMenuPopUp(MnuWUC711_CopyPaste, False)
                    End If
                Else
                    Sub_HabilitaDesabilitaMenuPopUp(MnuWUC711_CopyPaste, False)
                End If

                ' These names are tested case-sensitively by StartsWith. All five screen items are
                ' first unchecked and disabled, then each node type enables only its own: the
                ' animation root allows New, and a screen node allows Edit and Delete plus Run or
                ' Stop.
                If lntNewNode.Name.StartsWith("nAnima") Or lntNewNode.Name.StartsWith("Tela") Then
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
                    If (lntNewNode.Name.StartsWith("nAnima")) Then
                        Call Sub_HabilitaDesabilitaMenuPopUp(MnuWUC711_Animation, True)
                        MnuDeletar.Enabled = False
                        MnuEditar.Enabled = False
                        MnuRun.Enabled = False
                        MnuNovo.Enabled = True
                        mnuParar.Enabled = False
                    ElseIf lntNewNode.Name.StartsWith("Tela") Then
                        ' The screen node is selected explicitly because the edit, delete, run and
                        ' stop handlers all act on SelectedNode.
                        trwWUC711Config.SelectedNode = lntNewNode
                        MnuDeletar.Enabled = True
                        MnuEditar.Enabled = True
                        MnuNovo.Enabled = False
                        ' Run and Stop need a nonzero gintOnLineStatus, any bit set, unlike the
                        ' bit 0 tests above. The screen's run flag then picks which of the two is
                        ' enabled, so a running screen offers only Stop.
                        If gintOnLineStatus <> 0 Then
                            If gstrucPropTela(lntNewNode.Index).run Then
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

                    ' This is assigned after the copy/paste strip, so on an animation node this
                    ' strip is the one left on the form.
                    Me.ContextMenuStrip = MnuWUC711_Animation
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Sets Visible on every item of the given menu to pblnControl.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pmnuPopUp As ContextMenuStrip, ByVal pblnControl As Boolean)
        Dim lintCount As Integer = 0


        ' An empty strip has Count 0, and the loop body never runs.
        For lintCount = 0 To (pmnuPopUp.Items.Count - 1)
            pmnuPopUp.Items(lintCount).Visible = pblnControl
        Next

    End Sub

    ''' <summary>
    ''' This combines the two selection handlers for the node e. It first saves the config form's
    ''' channel and, for a channel node, the selected node's position-based channel, as BeforeSelect
    ''' does; then it dispatches on e as AfterSelect does. It returns early without dispatching when
    ''' the config form is closed and the selected node is a channel node.
    ''' </summary>
    Private Sub SaveAndGetDataDB(ByVal e As System.Windows.Forms.TreeNode)
        Dim lntNode As TreeNode = Me.trwWUC711Config.SelectedNode, lintindex As Integer
        Dim lParent As TreeNode

        If IsNothing(lntNode) = False Then
            lParent = lntNode.Parent()
            Dim lchkCanal As String = lntNode.Text

            If MGE_CheckIsFormOpened("frmWUC711AlarmeConfig") Then
                lintindex = frmWUC711AlarmeConfig.fintCanal

                If frmWUC711AlarmeConfig.FunBlnSalvarBDDadosCanal(lintindex) = False Then
                    MsgBox("Não foi possível salvar os dados dos canal: " & lntNode.Index, MsgBoxStyle.Critical)
                End If
            End If

            With frmWUC711AlarmeConfig
                If IsNothing(lParent) = False Then
                    If (lParent.Name = "nCConfig") Or (lntNode.Name = "nCConfig") Then
                        If MGE_CheckIsFormOpened("frmWUC711AlarmeConfig") = False Then
                            Exit Sub
                        Else
                            frmWUC711AlarmeConfig.Focus()
                        End If

                        If .panelConfigCanal.Visible = False Then
                            .panelConfigCanal.Visible = True
                            .panelAlarm.Visible = False
                            .panelConfigCanal.Location = .lblMark.Location
                        End If
                        lintindex = lntNode.Index + 1
                        If frmWUC711AlarmeConfig.FunBlnSalvarBDDadosCanal(lintindex) = False Then
                            MsgBox("Não foi possível salvar os dados dos canal: " & lntNode.Index, MsgBoxStyle.Critical)
                        End If
                    End If
                End If
            End With

            Dim lntNewNode As TreeNode = e
            ' The channel to load is e's Index plus one, while the saves above used the selected
            ' node; the two differ whenever e is not the selected node.
            Dim lintCanal As Short = lntNewNode.Index, ntNewParentNode As TreeNode = lntNewNode.Parent

            With frmWUC711AlarmeConfig
                If IsNothing(ntNewParentNode) = False Then
                    If (ntNewParentNode.Name = "nCConfig") Then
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

                        lintCanal = lintCanal + 1
                        If frmWUC711AlarmeConfig.FunBlnGetBDDadosCanal(lintCanal) = False Then
                            MsgBox("Não foi possível salvar os dados dos canal: " & lintCanal, MsgBoxStyle.Critical)
                        End If
                    ElseIf lntNewNode.Name = "nCConfig" Then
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

                        lintCanal = lintCanal + 1
                        If frmWUC711AlarmeConfig.FunBlnGetBDDadosCanal(lintCanal) = False Then
                            MsgBox("Não foi possível salvar os dados dos canal: " & lintCanal, MsgBoxStyle.Critical)
                        End If
                    ElseIf lntNewNode.Name = "nAlarmeSaida" Then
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
                    ElseIf (lntNewNode.Name = "nAlarmeStatus") Then
                        If (MGE_CheckIsFormOpened("frmMonit_Alarmes") = False) Then
                            If ((gintOnLineStatus And 1) <> 0) Then
                                gblnShowfrmMonitoraAlarme = True
                            Else
                                frmMonit_Alarmes.Show()
                            End If
                        Else
                            frmMonit_Alarmes.Focus()
                        End If
                    ElseIf (lntNewNode.Name = "nMonitoringModbus") Then
                        If (MGE_CheckIsFormOpened("frmmonitoracao") = False) Then
                            If ((gintOnLineStatus And 1) <> 0) Then
                                gblnShowFormMonitoracao = True
                            Else
                                frmmonitoracao.Show()
                            End If
                        Else
                            frmmonitoracao.Focus()
                        End If
                    ElseIf (lntNewNode.Name = "nGrafico") Then
                        If (MGE_CheckIsFormOpened("frmWUC711_Chart") = False) Then
                            If ((gintOnLineStatus And 1) <> 0) Then
                                gblnShowFormGrafico = True
                            Else
                                frmWUC711_Chart.Show()
                            End If
                        Else
                            frmWUC711_Chart.Focus()
                        End If
                    ElseIf (lntNewNode.Name = "nCommunication") Then
                        If (MGE_CheckIsFormOpened("frmWUC711_Dwl_Up") = False) Then
                            If ((gintOnLineStatus And 1) <> 0) Then
                                gblnShowfrmWUC711_Dwl_Up = True
                            Else
                                frmOnline.ShowDialog()
                                frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                            End If
                        Else
                            If ((gintOnLineStatus And 1) <> 0) Then
                                frmWUC711_Dwl_Up.Focus()
                            Else
                                frmWUC711_Dwl_Up.Close()
                                frmOnline.ShowDialog()
                                frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                            End If

                        End If

                    End If
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' This acts only when the item's CheckState is Checked, and resets it to Unchecked on both the
    ''' failure and success paths. Paste runs first; the config form reloads only after
    ''' FunBlnColarCanal returns True.
    ''' </summary>
    Private Sub MnuColar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuColar.Click
        Dim lintCanal As Short

        If MnuColar.CheckState = CheckState.Checked Then
            If FunBlnColarCanal() = False Then
                MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Critical)
                MnuColar.CheckState = CheckState.Unchecked
                Exit Sub
            End If

            ' The config form is reloaded with the selected channel's record, the paste target, and
            ' titled with it.
            If frmWUC711AlarmeConfig.FunBlnGetBDDadosCanal(CShort(trwWUC711Config.SelectedNode.Index + 1)) = False Then
                MsgBox("Não foi possível salvar os dados do canal: " & (trwWUC711Config.SelectedNode.Index + 1), MsgBoxStyle.Critical)
            End If

            ' Example: a selected node at Index 4 gives the config form the caption gstrEquip
            ' followed by ": Canal 5".
            lintCanal = trwWUC711Config.SelectedNode.Index
            lintCanal = lintCanal + 1
            frmWUC711AlarmeConfig.Text = gstrEquip & ": Canal " & lintCanal
            MnuColar.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Copy only records a number: the selected node's Index plus one goes into
    ''' fintCanalCopiadoWUC711 and the copy caption, and paste is enabled. Nothing is read from the
    ''' database until a paste runs, so values saved between copy and paste are what get pasted.
    ''' </summary>
    Private Sub MnuCopiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuCopiar.Click
        Dim lintCanal As Short
        Dim lgintIndexEqui As Integer = 0, lstrTabela As String = ""

        lintCanal = trwWUC711Config.SelectedNode.Index

        Call Sub_GetIDandNomeEqui(lgintIndexEqui, lstrTabela)
        lintCanal = lintCanal + 1

        If lintCanal = 0 Then
            MnuColar.Enabled = False
            Exit Sub
        Else
            MnuColar.Enabled = True
            MnuCopiar.Text = GetStrings(227 + gintLanguage) & ": " & lintCanal
            fintCanalCopiadoWUC711 = lintCanal
        End If
    End Sub

    ''' <summary>
    ''' Paste-all stops at the first failure. The config form reloads the selected channel only when
    ''' FunBlnColarTodosCanais returned True, and either failure shows one message, resets the item
    ''' and exits.
    ''' </summary>
    Private Sub MnuColarTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuColarTodos.Click
        Dim lintCanal As Short

        If MnuColarTodos.CheckState = CheckState.Checked Then
            Dim lblnOk As Boolean
            lblnOk = FunBlnColarTodosCanais()

            If lblnOk Then lblnOk = frmWUC711AlarmeConfig.FunBlnGetBDDadosCanal(CShort(trwWUC711Config.SelectedNode.Index + 1))

            If lblnOk = False Then
                MsgBox("Não foi possível concluir a operação.", MsgBoxStyle.Critical)
                MnuColarTodos.CheckState = CheckState.Unchecked
                Exit Sub
            End If


            If lblnOk = False Then
                MsgBox("Não foi possível salvar os dados do canal: " & fintCanalCopiadoWUC711, MsgBoxStyle.Critical)
            End If

            lintCanal = trwWUC711Config.SelectedNode.Index
            lintCanal = lintCanal + 1
            frmWUC711AlarmeConfig.Text = gstrEquip & ": Canal " & lintCanal
            MnuColarTodos.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Paste-all copies the six configuration fields and both alarms of channel
    ''' fintCanalCopiadoWUC711 to other channels. The table names are built from the name
    ''' Sub_GetIDandNomeEqui returns, plus _Config and _Alarm. It returns False only when the user
    ''' declines the frequency prompt; otherwise it returns True once the loops finish, and a DAO
    ''' error surfaces as an exception instead of a False result.
    ''' </summary>
    Public Function FunBlnColarTodosCanais() As Boolean
        Dim lblnOK As Boolean
        Dim lgintIndexEqui, TipoSensor As Integer
        Dim lstrTabelaEqui As String = ""
        Dim lstrQuery As String
        Dim Offset As Single
        Dim PDecimal As Integer
        Dim Ind_Max As Single
        Dim Ind_Min As Single
        Dim FreqMaxUnEng As Single
        Dim lTabelaEqui As DAO.Recordset
        Dim lCondAlarme(2) As Integer
        Dim lIntervaloDebounce(2) As Single
        Dim lHisterese(2) As Single
        Dim lSetPoint(2) As Single
        Dim lintIndexAlarm As Byte
        Dim lTabelaEquiAlarm As DAO.Recordset
        Dim lIntCanalTotal_Des As Integer
        Dim lintCont As Integer
        Dim llMsgBox As MsgBoxResult

        lblnOK = False
        Call Sub_GetIDandNomeEqui(lgintIndexEqui, lstrTabelaEqui)
        ' Zero defaults remain for any field that is DBNull in the source row. When the copied
        ' channel has no _Config row, all six stay zero, and zeros are written to every target.
        TipoSensor = 0
        Offset = 0.0F
        PDecimal = 0
        Ind_Min = 0.0F
        Ind_Max = 0.0F
        FreqMaxUnEng = 0

        lstrQuery = "SELECT * FROM " & lstrTabelaEqui & "_Config WHERE " & _
                  "IndexCanal = " & fintCanalCopiadoWUC711 & " ;"

        lTabelaEqui = gdbTrab.OpenRecordset(lstrQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If lTabelaEqui.EOF = False Then
            If lTabelaEqui.Fields("TipoSensor").Value Is DBNull.Value = False Then TipoSensor = lTabelaEqui.Fields("TipoSensor").Value
            If lTabelaEqui.Fields("Offset").Value Is DBNull.Value = False Then Offset = lTabelaEqui.Fields("Offset").Value
            If lTabelaEqui.Fields("PDecimal").Value Is DBNull.Value = False Then PDecimal = lTabelaEqui.Fields("PDecimal").Value
            If lTabelaEqui.Fields("Ind_Min").Value Is DBNull.Value = False Then Ind_Min = lTabelaEqui.Fields("Ind_Min").Value
            If lTabelaEqui.Fields("Ind_Max").Value Is DBNull.Value = False Then Ind_Max = lTabelaEqui.Fields("Ind_Max").Value
            If lTabelaEqui.Fields("FreqMaxUnEng").Value Is DBNull.Value = False Then FreqMaxUnEng = lTabelaEqui.Fields("FreqMaxUnEng").Value
        End If

        lTabelaEqui.Close()

        ' TipoSensor 16 is the input type the prompt calls frequency, which is limited to channels
        ' 1 to 4. Yes narrows the targets to those four rows; No leaves the function with False
        ' and changes nothing. Any other type targets every row of the _Config table, the source
        ' row included.
        If TipoSensor = 16 Then
            llMsgBox = MsgBox("O tipo de entrada copiado é Freqüência. Este tipo de entrada somente é definido para os canais 1 a 4. Clicando em 'Sim' os tipo de entrada Freqüência sera colado para os canais 1 a 4. Clicando em 'Não' será abortada a operação.", MsgBoxStyle.YesNo Or MsgBoxStyle.Question)
            If MsgBoxResult.Yes = llMsgBox Then
                lstrQuery = "SELECT * FROM " & lstrTabelaEqui & "_Config WHERE " &
                                 "IndexCanal >= 1 AND IndexCanal <= 4 ;"
            Else
                Exit Function
            End If
        Else
            lstrQuery = "SELECT * FROM " & lstrTabelaEqui & "_Config ;"
        End If

        lTabelaEqui = gdbTrab.OpenRecordset(lstrQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If lTabelaEqui.EOF = False Then
            ' Each row goes through Edit, six assignments and Update before MoveNext; DAO accepts
            ' field assignments on a dynaset only between Edit and Update.
            While lTabelaEqui.EOF = False
                lTabelaEqui.Edit()
                lTabelaEqui.Fields("TipoSensor").Value = TipoSensor
                lTabelaEqui.Fields("Offset").Value = Offset
                lTabelaEqui.Fields("PDecimal").Value = PDecimal
                lTabelaEqui.Fields("Ind_Min").Value = Ind_Min
                lTabelaEqui.Fields("Ind_Max").Value = Ind_Max
                lTabelaEqui.Fields("FreqMaxUnEng").Value = FreqMaxUnEng
                lTabelaEqui.Update()
                lTabelaEqui.MoveNext()
            End While
        End If

        lTabelaEqui.Close()
        'Rotina para copiar e colar parametros de alarmes;

        For lintIndexAlarm = 1 To 2

            ' Alarms 1 and 2 are read into arrays declared with upper bound 2, so indexes 1 and 2
            ' are filled and element 0 is not touched. A missing alarm row or a DBNull field
            ' leaves 0 for that value.
            lstrQuery = "SELECT * FROM " & lstrTabelaEqui & "_Alarm WHERE " &
                                   "IndexCanal = " & fintCanalCopiadoWUC711 & " and Alarme = " & lintIndexAlarm & ";"

            lTabelaEquiAlarm = gdbTrab.OpenRecordset(lstrQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If lTabelaEquiAlarm.EOF = False Then
                If lTabelaEquiAlarm.Fields("Histerese").Value Is DBNull.Value = False Then lHisterese(lintIndexAlarm) = lTabelaEquiAlarm.Fields("Histerese").Value
                If lTabelaEquiAlarm.Fields("Cond_Alarme").Value Is DBNull.Value = False Then lCondAlarme(lintIndexAlarm) = lTabelaEquiAlarm.Fields("Cond_Alarme").Value
                If lTabelaEquiAlarm.Fields("Espera").Value Is DBNull.Value = False Then lIntervaloDebounce(lintIndexAlarm) = lTabelaEquiAlarm.Fields("Espera").Value
                If lTabelaEquiAlarm.Fields("SetPoint").Value Is DBNull.Value = False Then lSetPoint(lintIndexAlarm) = lTabelaEquiAlarm.Fields("SetPoint").Value

            End If
            lTabelaEquiAlarm.Close()

        Next


        ' Alarms are written to channels 1 through the equipment's input count from
        ' MCO_FunInt_GetTotalInput, independent of the frequency limit above, so after a Yes only
        ' the _Config rows are limited to four channels. A count of 0 skips the loop.
        lIntCanalTotal_Des = MCO_FunInt_GetTotalInput(lgintIndexEqui)


        lintCont = 0
        For lintCont = 1 To lIntCanalTotal_Des
            'Rotina para copiar e colar parametros de alarmes:
            For lintIndexAlarm = 1 To 2

                lstrQuery = "SELECT * FROM " & lstrTabelaEqui & "_Alarm WHERE " &
                                    "IndexCanal = " & lintCont & " and Alarme = " & lintIndexAlarm & ";"

                lTabelaEquiAlarm = gdbTrab.OpenRecordset(lstrQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
                ' A channel without a row for that alarm number is skipped; no rows are inserted.
                If lTabelaEquiAlarm.EOF = False Then
                    lTabelaEquiAlarm.Edit()
                    lTabelaEquiAlarm.Fields("Histerese").Value = lHisterese(lintIndexAlarm)
                    lTabelaEquiAlarm.Fields("Cond_Alarme").Value = lCondAlarme(lintIndexAlarm)
                    lTabelaEquiAlarm.Fields("Espera").Value = lIntervaloDebounce(lintIndexAlarm)

                    lTabelaEquiAlarm.Fields("SetPoint").Value = lSetPoint(lintIndexAlarm)

                    lTabelaEquiAlarm.Update()
                End If

                lTabelaEquiAlarm.Close()

            Next

        Next

        FunBlnColarTodosCanais = True
    End Function

    ''' <summary>
    ''' Single paste copies the same six configuration fields and two alarms from
    ''' fintCanalCopiadoWUC711 onto the selected channel, Index plus one. It returns False only when
    ''' a frequency source meets a target above channel 4; otherwise it returns True once both
    ''' alarms are written.
    ''' </summary>
    Public Function FunBlnColarCanal() As Boolean
        Dim lblnOK As Boolean
        Dim lintCanal As Short, lgintIndexEqui, TipoSensor As Integer
        Dim lstrTabelaEqui As String = ""
        Dim lstrQuery As String
        Dim Offset As Single
        Dim PDecimal As Integer
        Dim Ind_Max As Single
        Dim Ind_Min As Single
        Dim FreqMaxUnEng As Single
        Dim lTabelaEqui As DAO.Recordset
        Dim lCondAlarme(2) As Integer
        Dim lIntervaloDebounce(2) As Single
        Dim lHisterese(2) As Single
        Dim lSetPoint(2) As Single
        Dim lintIndexAlarm As Byte
        Dim lTabelaEquiAlarm As DAO.Recordset

        lblnOK = False
        lintCanal = trwWUC711Config.SelectedNode.Index

        lintCanal = lintCanal + 1
        Call Sub_GetIDandNomeEqui(lgintIndexEqui, lstrTabelaEqui)
        TipoSensor = 0
        Offset = 0.0F
        PDecimal = 0
        Ind_Min = 0.0F
        Ind_Max = 0.0F
        FreqMaxUnEng = 0

        lstrQuery = "SELECT * FROM " & lstrTabelaEqui & "_Config WHERE " &
                  "IndexCanal = " & fintCanalCopiadoWUC711 & " ;"

        lTabelaEqui = gdbTrab.OpenRecordset(lstrQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If lTabelaEqui.EOF = False Then
            If lTabelaEqui.Fields("TipoSensor").Value Is DBNull.Value = False Then TipoSensor = lTabelaEqui.Fields("TipoSensor").Value
            If lTabelaEqui.Fields("Offset").Value Is DBNull.Value = False Then Offset = lTabelaEqui.Fields("Offset").Value
            If lTabelaEqui.Fields("PDecimal").Value Is DBNull.Value = False Then PDecimal = lTabelaEqui.Fields("PDecimal").Value
            If lTabelaEqui.Fields("Ind_Min").Value Is DBNull.Value = False Then Ind_Min = lTabelaEqui.Fields("Ind_Min").Value
            If lTabelaEqui.Fields("Ind_Max").Value Is DBNull.Value = False Then Ind_Max = lTabelaEqui.Fields("Ind_Max").Value
            If lTabelaEqui.Fields("FreqMaxUnEng").Value Is DBNull.Value = False Then FreqMaxUnEng = lTabelaEqui.Fields("FreqMaxUnEng").Value
        End If

        lTabelaEqui.Close()

        ' Example: with a frequency channel copied, pasting onto channel 6 shows the notice and
        ' exits with False, so MnuColar_Click shows its failure message; pasting onto channel 3
        ' proceeds. The notice has only an OK button, so the exit is always taken once it is
        ' shown.
        If TipoSensor = 16 Then
            If lintCanal > 4 Then
                If MsgBox("O tipo de entrada copiado é Freqüência. Este tipo de entrada somente é definido para os canais 1 a 4. Desta forma não é possível colar para o canal " & lintCanal & " .Esta operação será abortada.", MsgBoxStyle.Information) = MsgBoxResult.Ok Then
                    Exit Function
                End If
            End If
        Else
            lstrQuery = "SELECT * FROM " & lstrTabelaEqui & "_Config ;"
        End If

        ' Only the target channel's _Config row is selected. If it does not exist, nothing is
        ' written there, and the alarms are still copied.
        lstrQuery = "SELECT * FROM " & lstrTabelaEqui & "_Config WHERE " &
                           "IndexCanal = " & lintCanal & ";"

        lTabelaEqui = gdbTrab.OpenRecordset(lstrQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If lTabelaEqui.EOF = False Then
            lTabelaEqui.Edit()
            lTabelaEqui.Fields("TipoSensor").Value = TipoSensor
            lTabelaEqui.Fields("Offset").Value = Offset
            lTabelaEqui.Fields("PDecimal").Value = PDecimal
            lTabelaEqui.Fields("Ind_Min").Value = Ind_Min
            lTabelaEqui.Fields("Ind_Max").Value = Ind_Max
            lTabelaEqui.Fields("FreqMaxUnEng").Value = FreqMaxUnEng
            lTabelaEqui.Update()
            lTabelaEqui.MoveNext()
        End If

        lTabelaEqui.Close()
        'Rotina para copiar e colar parametros de alarmes;

        For lintIndexAlarm = 1 To 2

            lstrQuery = "SELECT * FROM " & lstrTabelaEqui & "_Alarm WHERE " &
                                   "IndexCanal = " & fintCanalCopiadoWUC711 & " and Alarme = " & lintIndexAlarm & ";"

            lTabelaEquiAlarm = gdbTrab.OpenRecordset(lstrQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If lTabelaEquiAlarm.EOF = False Then
                If lTabelaEquiAlarm.Fields("Histerese").Value Is DBNull.Value = False Then lHisterese(lintIndexAlarm) = lTabelaEquiAlarm.Fields("Histerese").Value
                If lTabelaEquiAlarm.Fields("Cond_Alarme").Value Is DBNull.Value = False Then lCondAlarme(lintIndexAlarm) = lTabelaEquiAlarm.Fields("Cond_Alarme").Value
                If lTabelaEquiAlarm.Fields("Espera").Value Is DBNull.Value = False Then lIntervaloDebounce(lintIndexAlarm) = lTabelaEquiAlarm.Fields("Espera").Value
                If lTabelaEquiAlarm.Fields("SetPoint").Value Is DBNull.Value = False Then lSetPoint(lintIndexAlarm) = lTabelaEquiAlarm.Fields("SetPoint").Value
            End If
            lTabelaEquiAlarm.Close()

        Next

        MCO_FunInt_GetTotalInput(lgintIndexEqui)
        For lintIndexAlarm = 1 To 2

            ' Only alarm rows that already exist for the target channel are updated.
            lstrQuery = "SELECT * FROM " & lstrTabelaEqui & "_Alarm WHERE " &
                               "IndexCanal = " & lintCanal & " and Alarme = " & lintIndexAlarm & ";"

            lTabelaEquiAlarm = gdbTrab.OpenRecordset(lstrQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If lTabelaEquiAlarm.EOF = False Then
                lTabelaEquiAlarm.Edit()
                lTabelaEquiAlarm.Fields("Histerese").Value = lHisterese(lintIndexAlarm)
                lTabelaEquiAlarm.Fields("Cond_Alarme").Value = lCondAlarme(lintIndexAlarm)
                lTabelaEquiAlarm.Fields("Espera").Value = lIntervaloDebounce(lintIndexAlarm)
                lTabelaEquiAlarm.Fields("SetPoint").Value = lSetPoint(lintIndexAlarm)
                lTabelaEquiAlarm.Update()
            End If

            lTabelaEquiAlarm.Close()

        Next

        FunBlnColarCanal = True
    End Function
    Private Sub MnuWUC711_CopyPaste_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MnuWUC711_CopyPaste.Opening

    End Sub

    ''' <summary>
    ''' New works only when the selected node is the animation root. The new screen's index is the
    ''' root's current child count, so it goes at the end. That one zero-based index is shared by
    ''' the child node, the gstrucPropTela slot, the frmScreen name and the TelasDef Indice.
    ''' Example: with three screens the new one gets index 3, node and form names Tela_3, and a
    ''' caption from GiveNameTela starting at "Tela 3".
    ''' </summary>
    Private Sub MnuNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNovo.Click
        Dim lstrNomeTela As String, lntNewNode As TreeNode
        Dim lntParentNode As TreeNode, lintIndexTela As Integer
        If trwWUC711Config.SelectedNode.Name.StartsWith("nAnima") Then
            lntNewNode = trwWUC711Config.SelectedNode
            lntParentNode = lntNewNode.Parent
            lintIndexTela = lntNewNode.Nodes.Count
            lstrNomeTela = GiveNameTela(lintIndexTela)
            lntNewNode.Nodes.Add(lstrNomeTela)
            lntNewNode.Nodes(lintIndexTela).Name = "Tela_" & lintIndexTela
            lntNewNode.ExpandAll()
            ' ReDim Preserve to upper bound i makes the array length i + 1, one slot per screen
            ' node, keeping the earlier slots.
            ReDim Preserve gstrucPropTela(lintIndexTela)
            gstrucPropTela(lintIndexTela).sstrNomeTela = lstrNomeTela
            ginSelectScreeen = lintIndexTela

            frmScreenPropriedade.txtName.Text = lstrNomeTela
            frmScreenPropriedade.fintIndex = lintIndexTela

            ' The property dialog is modal and closes before the screen form is created and the
            ' row inserted, so those use whatever name and description gstrucPropTela(i) holds
            ' afterwards, while the tree node keeps the generated caption.
            frmScreenPropriedade.ShowDialog()
            gstrucPropTela(lintIndexTela).frmTela = New frmScreen
            gstrucPropTela(lintIndexTela).frmTela.Name = "Tela_" & lintIndexTela
            gstrucPropTela(lintIndexTela).frmTela.Text = gstrucPropTela(lintIndexTela).sstrNomeTela
            gstrucPropTela(lintIndexTela).frmTela.Show()

            ' Single quotes in the name and description are doubled so they stay inside the SQL
            ' string literals.
            gdbTrab.Execute("INSERT INTO TelasDef (Indice, Nome, Comentario) " &
                                           "VALUES ('" & lintIndexTela & "','" &
                                           Replace(gstrucPropTela(lintIndexTela).sstrNomeTela, "'", "''") & "','" &
                                           Replace(gstrucPropTela(lintIndexTela).sstrDescTela, "'", "''") & "' );")

            ' The main window is marked as changed only while a file is opened or saved; the same
            ' check follows each screen change below.
            If (gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True) Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' This returns the first caption "Tela n" that has no TelasDef row, trying n from pintTelaProp
    ''' up to 200. Example: for 3, if "Tela 3" exists and "Tela 4" does not, it returns "Tela 4".
    ''' When every name through 200 is taken, the loop ends without an assignment and the function
    ''' returns Nothing.
    ''' </summary>
    Private Function GiveNameTela(ByVal pintTelaProp As Integer) As String
        Dim lintCountScreen As Integer, lblnFind As Boolean
        Dim lstrQuery As String, lTelaDef As DAO.Recordset
        Dim lstrNomeTela As String

        For lintCountScreen = pintTelaProp To 200
            lstrNomeTela = "Tela " & lintCountScreen
            lstrQuery = "SELECT * FROM TelasDef WHERE " &
                                     "Nome = '" & lstrNomeTela & "' ; "
            lTelaDef = gdbTrab.OpenRecordset(lstrQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' Each candidate's recordset is closed on both the found and the not-found path before
            ' the next query opens.
            If lTelaDef.EOF Then
                GiveNameTela = lstrNomeTela
                lblnFind = True
                lTelaDef.Close()
                Exit For
            End If

            lTelaDef.Close()
        Next

    End Function
    ''' <summary>
    ''' Edit acts on the selected screen node, whose Index is both its gstrucPropTela slot and its
    ''' TelasDef Indice. After the modal dialog, a closed screen form is recreated and shown, while
    ''' an open one is focused; then the form's caption, name and database row are refreshed from
    ''' gstrucPropTela. The slot's frmTela must not be Nothing, since its Name is read to check
    ''' whether it is open.
    ''' </summary>
    Private Sub MnuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditar.Click
        Dim lntNewNode As TreeNode, lntParentNode As TreeNode, lintIndexTela As Integer
        If trwWUC711Config.SelectedNode.Name.StartsWith("Tela") Then
            lntNewNode = trwWUC711Config.SelectedNode
            lntParentNode = lntNewNode.Parent()
            lintIndexTela = lntNewNode.Index

            frmScreenPropriedade.txtName.Text = gstrucPropTela(lintIndexTela).sstrNomeTela
            frmScreenPropriedade.fintIndex = lintIndexTela
            frmScreenPropriedade.ShowDialog()
            ginSelectScreeen = lintIndexTela

            If MGE_CheckIsFormOpened(gstrucPropTela(lintIndexTela).frmTela.Name) = False Then
                gstrucPropTela(lintIndexTela).frmTela = New frmScreen
                gstrucPropTela(lintIndexTela).frmTela.Show()
            Else
                gstrucPropTela(lintIndexTela).frmTela.Focus()
            End If

            gstrucPropTela(lintIndexTela).frmTela.Text = gstrucPropTela(lintIndexTela).sstrNomeTela
            gstrucPropTela(lintIndexTela).frmTela.Name = "Tela_" & lintIndexTela
            ' This rewrites the row keyed by Indice i, setting Indice to its own value, with
            ' quotes doubled in the name and comment.
            gdbTrab.Execute("UPDATE TelasDef SET " & _
                                        "Indice = '" & lintIndexTela & "', " &
                                        "Nome = '" & Replace(gstrucPropTela(lintIndexTela).sstrNomeTela, "'", "''") & "' , " &
                                        "Comentario = '" & Replace(gstrucPropTela(lintIndexTela).sstrDescTela, "'", "''") & "' " & " WHERE Indice = " & lintIndexTela & "; ")

            If (gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True) Then
                frmMain.Sub_IndicarMudanca(True)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Delete removes screen i from the tree, closes its form, shifts every later gstrucPropTela
    ''' slot down by one and drops the last. It then renames the remaining forms to their new slots,
    ''' removes the screen's TelasDef row and TelaControleDef rows, and lowers every higher index by
    ''' one. Example: with screens 0, 1 and 2, deleting 1 moves old screen 2 to slot 1, names its
    ''' form Tela_1 and changes its Indice and IndiceTela from 2 to 1, so Indice stays gap-free as
    ''' Load requires.
    ''' </summary>
    Private Sub MnuDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click
        Dim lntNewNode As TreeNode, lintIndexTela As Integer
        Dim l As Short


        If trwWUC711Config.SelectedNode.Name.StartsWith("Tela") Then
            lntNewNode = trwWUC711Config.SelectedNode
            lintIndexTela = lntNewNode.Index
            lntNewNode.Remove()
            gstrucPropTela(lintIndexTela).frmTela.Close()

            With gstrucPropTela
                ' Slots from i onward take the next slot's value; the last slot is left as a
                ' duplicate for the ReDim below to drop.
                For l = 0 To gstrucPropTela.Length - 1
                    If (l >= lintIndexTela) Then
                        If (l <> gstrucPropTela.Length - 1) Then
                            gstrucPropTela(l) = gstrucPropTela(l + 1)
                        End If
                    End If
                Next
                ' An upper bound of Length - 2 gives Length - 1 elements; deleting the only screen
                ' leaves an empty array.
                ReDim Preserve gstrucPropTela(.Length - 2)
            End With

            For l = 0 To gstrucPropTela.Length - 1
                gstrucPropTela(l) = gstrucPropTela(l)

                ' Every screen form, closed ones included, takes the "Tela_" name of its new slot.
                If Not gstrucPropTela(l).frmTela Is Nothing Then
                    gstrucPropTela(l).frmTela.Name = "Tela_" & l
                End If
            Next

            ' The deletes come before the renumbering updates. In the reverse order, the row with
            ' index i + 1 would be lowered to i and then deleted along with the removed screen.
            gdbTrab.Execute(" DELETE * FROM TelasDef WHERE Indice = " & lintIndexTela & "; ")
            gdbTrab.Execute(" DELETE * FROM  TelaControleDef WHERE IndiceTela = " & lintIndexTela & " ; ")

            gdbTrab.Execute("UPDATE TelasDef SET " &
                                       "Indice = Indice - 1 " &
                                       "WHERE Indice > " & lintIndexTela & "; ")
            gdbTrab.Execute("UPDATE TelaControleDef SET " &
                                       "IndiceTela = IndiceTela - 1 " &
                                       "WHERE IndiceTela > " & lintIndexTela & " ; ")


            If (gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True) Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Run acts on the selected screen node, which the right-click menu selected. It sets the
    ''' slot's run flag, appends " [Running]" to the node caption, stores Run = -1, DAO's True, in
    ''' TelasDef, and then calls Sub_RunAnimation(True). The menu enables Run only for a screen that
    ''' is not running, so starting through it appends the suffix once.
    ''' </summary>
    Private Sub MnuRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRun.Click
        Dim lntNewNode As TreeNode, lintIndexTela As Integer
        lntNewNode = trwWUC711Config.SelectedNode
        lintIndexTela = lntNewNode.Index

        gstrucPropTela(lintIndexTela).run = True
        lntNewNode.Text = lntNewNode.Text & " [Running]"

        gdbTrab.Execute("UPDATE TelasDef SET " & _
                                        "Run = -1 " & _
                                        "WHERE Indice = " & lintIndexTela & "; ")

        If (gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True) Then
            frmMain.Sub_IndicarMudanca(True)
        End If
        Sub_RunAnimation(True)
    End Sub

    ''' <summary>
    ''' Stop clears the run flag and restores the node caption from sstrNomeTela, which drops the "
    ''' [Running]" suffix. It then stores Run = 0 and calls Sub_RunAnimation(False).
    ''' </summary>
    Private Sub mnuParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParar.Click
        Dim lntNewNode As TreeNode, lintIndexTela As Integer

        lntNewNode = trwWUC711Config.SelectedNode
        lintIndexTela = lntNewNode.Index

        gstrucPropTela(lintIndexTela).run = False
        lntNewNode.Text = gstrucPropTela(lintIndexTela).sstrNomeTela

        gdbTrab.Execute("UPDATE TelasDef SET " & _
                                        "Run = 0 " & _
                                        "WHERE Indice = " & lintIndexTela & "; ")

        If (gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True) Then
            frmMain.Sub_IndicarMudanca(True)
        End If

        Sub_RunAnimation(False)
    End Sub
End Class
