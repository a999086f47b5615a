' Runs a tree-based explorer in which selecting or clicking a node opens or focuses a matching
' child form, and a context menu adds, renames, deletes, starts and stops the screens listed under
' the nAnimation node. Each screen is kept in three places that must stay aligned by index: the
' child nodes of nAnimation, the global gstrucPropTela array, and the TelasDef rows keyed by
' Indice. A node's Index is therefore used directly as both the array slot and the database key.
' Load builds the nodes and the array from TelasDef, and each menu handler updates all three in
' step before flagging the open file as changed. BeforeSelect saves configuration data before the
' selection moves, and AfterSelect reloads it for the new node; Option Compare Text makes the =
' comparisons of node names here case-insensitive, while String.StartsWith is not affected by it.
Option Compare Text

#Region "==== IMPORTS ===="


Imports DAO
Imports System.Management

#End Region

Public Class frmWMB101_Explorer
    Private Sub NTabStrip1_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub BindingSource1_CurrentChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Reverses the menu and toolbar adjustment made at the end of Load by passing the two flag
    ''' pairs as True/False instead of False/True.
    ''' </summary>
    Private Sub frmWMB101_Explorer_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False)
    End Sub


    ''' <summary>
    ''' Prepares the explorer: expands the tree, opens or focuses both configuration forms, updates
    ''' the status bit and the main menu, then fills the nAnimation node and gstrucPropTela from
    ''' TelasDef.
    ''' </summary>
    Private Sub frmWMB101_Explorer_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim lNodes As TreeNode
        Dim lNumeroNodes As Integer

        trwWMB101Config.ExpandAll()
        lNodes = trwWMB101Config.Nodes(0)
        lNumeroNodes = lNodes.GetNodeCount(True)


        ' Selects the first child of the first root node, so the tree must have at least one root
        ' with one child when the form loads.
        trwWMB101Config.SelectedNode = trwWMB101Config.Nodes(0).Nodes(0)

        If Not MGE_CheckIsFormOpened("frmWMB101_Config") Then
            frmWMB101_Config.Show()


        Else
            frmWMB101_Config.Focus()
        End If

        If Not MGE_CheckIsFormOpened("frmWMB101_ConfigR") Then
            frmWMB101_ConfigR.Show()

        Else
            frmWMB101_ConfigR.Focus()
        End If

        'Se tem uma comunicação estabelecida com uma GR,
        If gintOnLineStatus > 0 Then
            ' Sets the 128 bit when the status is positive and clears it otherwise; for example,
            ' status 1 becomes 129, while 0 stays 0. Lower bits such as bit 1, which the handlers
            ' below test, are left untouched.
            gintOnLineStatus = gintOnLineStatus Or 128
        Else
            gintOnLineStatus = gintOnLineStatus And Not (128)
        End If

        ' These flag pairs are the mirror of the ones in FormClosed, so the menu and toolbar state
        ' set here is undone when the form closes.
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)

        Dim lNode As Object
        Dim mNode As TreeNode

        ' Find searches every level and returns an array of matches; only the first match receives
        ' the screen children.
        lNode = trwWMB101Config.Nodes.Find("nAnimation", True)
        mNode = lNode(0)
        If Not IsNothing(mNode) Then
            Dim lstrSQL As String
            Dim rs As Recordset
            Dim lstrnomeTela As String
            Dim lintIndice As Integer
            lstrSQL = "SELECT * FROM TelasDef Order by Indice ASC ;"
            rs = gdbTrab.OpenRecordset(lstrSQL, RecordsetTypeEnum.dbOpenDynaset)
            If Not rs.EOF Then
                While Not rs.EOF
                    lstrnomeTela = rs("Nome").Value
                    lintIndice = rs("Indice").Value
                    mNode.Nodes.Add(lstrnomeTela)
                    ' Names each child by its Indice, which relies on the rows' Indice values
                    ' running 0, 1, 2 and so on in the order read, so that the node just added
                    ' sits at position Indice. For example, rows with Indice 0 and 1 give nodes
                    ' Tela_0 and Tela_1.
                    mNode.Nodes(lintIndice).Name = "Tela_" & CStr(lintIndice)
                    rs.MoveNext()
                End While
            End If
            rs.Close()

            mNode.ExpandAll()
        End If

        ' Rebuilds gstrucPropTela from the same table, so the array slots line up with the node
        ' positions just created.
        Sub_AtualizaArray()

    End Sub

    ''' <summary>
    ''' Rebuilds gstrucPropTela from TelasDef with one slot per row at the row's Indice, copying the
    ''' name, comment and run flag.
    ''' </summary>
    Private Sub Sub_AtualizaArray()
        Erase gstrucPropTela
        'Atualizando Array de controles
        Dim lstrSQL As String
        Dim rs As Recordset
        Dim lstrSQL2 As String
        Dim lstrnomeTela As String
        Dim lstrDescriTela As String
        Dim lintIndice As Integer
        Dim lblnRun As Boolean

        lstrSQL = "SELECT * FROM TelasDef Order by Indice ASC ;"

        rs = gdbTrab.OpenRecordset(lstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not rs.EOF Then
            While Not rs.EOF

                lstrnomeTela = rs("Nome").Value
                lintIndice = rs("Indice").Value
                lstrDescriTela = rs("Comentario").Value
                lblnRun = rs("Run").Value

                ' Grows the array to upper bound Indice while keeping earlier slots. Because rows
                ' come in ascending Indice order, the array ends with the largest Indice as its
                ' upper bound; for example, rows 0, 1 and 2 give three slots. A skipped Indice
                ' leaves a slot holding default values.
                ReDim Preserve gstrucPropTela(lintIndice)

                ' Every slot gets the same frmScreen reference here; MnuNovo_Click and
                ' MnuEditar_Click later store a New frmScreen in the slot of the screen they open.
                gstrucPropTela(lintIndice).frmTela = frmScreen

                gstrucPropTela(lintIndice).sstrNomeTela = lstrnomeTela
                gstrucPropTela(lintIndice).sstrDescTela = lstrDescriTela
                gstrucPropTela(lintIndice).run = lblnRun

                rs.MoveNext()
            End While


        End If
        rs.Close()
    End Sub

    ''' <summary>
    ''' Makes this form an MDI child of frmMain once the designer controls exist, and shows frmMain,
    ''' so constructing this form also brings up the main window.
    ''' </summary>
    Public Sub New()


        ' Esta chamada é exigida pelo designer.
        InitializeComponent()

        ' Adicione qualquer inicialização após a chamada InitializeComponent().
        Me.MdiParent = frmMain
        frmMain.Show()


    End Sub

    ''' <summary>
    ''' Dispatches on the name of the newly selected node, or of its parent, to open or focus the
    ''' matching form. The root node has no parent, so selecting it does nothing.
    ''' </summary>
    Private Sub trwWMB101Config_AfterSelect(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles trwWMB101Config.AfterSelect
        Dim lNodeParent As TreeNode
        Dim blnResult As Boolean
        lNodeParent = e.Node.Parent


        If Not IsNothing(lNodeParent) Then
            ' A child of nCConfig and the nCConfig node itself are handled alike: both
            ' configuration forms are opened or focused and their controls are reloaded.
            If lNodeParent.Name = "nCConfig" Then ' caixa de configuração

                If Not MGE_CheckIsFormOpened("frmWMB101_Config") Then
                    frmWMB101_Config.Show()

                Else
                    frmWMB101_Config.Focus()
                End If

                If Not MGE_CheckIsFormOpened("frmWMB101_ConfigR") Then
                    frmWMB101_ConfigR.Show()

                Else
                    frmWMB101_ConfigR.Focus()
                End If
                'atualiza valor
                blnResult = frmWMB101_ConfigR.FunBlnUpdateControlsWMB101()
                ' A False result from FunBlnUpdateControlsWMB101 only produces a message; the new
                ' selection stays in place.
                If blnResult = False Then
                    MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                End If

            Else

                If e.Node.Name = "nCConfig" Then

                    If Not MGE_CheckIsFormOpened("frmWMB101_Config") Then
                        frmWMB101_Config.Show()

                    Else
                        frmWMB101_Config.Focus()
                    End If

                    If Not MGE_CheckIsFormOpened("frmWMB101_ConfigR") Then
                        frmWMB101_ConfigR.Show()

                    Else
                        frmWMB101_ConfigR.Focus()
                    End If
                    'atualiza valor
                    blnResult = frmWMB101_ConfigR.FunBlnUpdateControlsWMB101()
                    If blnResult = False Then
                        MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                    End If

                ElseIf e.Node.Name = "nVizualizarStatus" Then
                    ' For each viewer node, a form that is already open is just focused. A closed
                    ' form is shown directly only when bit 1 of gintOnLineStatus is clear; when
                    ' that bit is set, a global flag is raised instead and nothing is shown here.
                    If Not MGE_CheckIsFormOpened("frmWMB101_MonitoraStatus") Then
                        If (gintOnLineStatus And 1) Then
                            gblnShowfrmMonitoraAlarmeWMB101 = True
                        Else
                            frmWMB101_MonitoraStatus.Show()
                        End If
                    Else
                        frmWMB101_MonitoraStatus.Focus()

                    End If

                ElseIf e.Node.Name = "nMonitoringModbus" Then
                    If Not MGE_CheckIsFormOpened("frmmonitoracao") Then
                        If (gintOnLineStatus And 1) Then
                            gblnShowFormMonitoracao = True
                        Else
                            frmmonitoracao.Show()
                        End If
                    Else
                        frmmonitoracao.Focus()

                    End If

                ElseIf e.Node.Name = "nKMVirtual" Then
                    ' nKMVirtual uses frmWMB101_Config as its form, the same form that the
                    ' nCConfig branch opens.
                    If Not MGE_CheckIsFormOpened("frmWMB101_Config") Then
                        If (gintOnLineStatus And 1) Then
                            gblnShowfrmKMVirtual = True
                        Else
                            frmWMB101_Config.Show()
                        End If
                    Else
                        frmWMB101_Config.Focus()

                    End If

                ElseIf e.Node.Name = "nGrafico" Then ' grafico
                    If Not MGE_CheckIsFormOpened("frmWMB101_Chart") Then
                        If (gintOnLineStatus And 1) Then
                            gblnShowFormGrafico = True
                        Else
                            frmWMB101_Chart.Show()
                        End If
                    Else
                        frmWMB101_Chart.Focus()
                        frmWMB101_Chart.Focus()
                    End If

                ElseIf e.Node.Name = "nCommunication" Then ' Comunicacao
                    ' When bit 1 is clear, the modal frmOnline dialog runs, with any open
                    ' frmWMB101_Dwl_Up closed first, and the online menu and toolbar are adjusted
                    ' after the dialog returns. When bit 1 is set, an open form is focused and a
                    ' closed one only gets gblnShowfrmWMB101_Dwl_Up set.
                    If Not MGE_CheckIsFormOpened("frmWMB101_Dwl_Up") Then
                        If (gintOnLineStatus And 1) Then
                            gblnShowfrmWMB101_Dwl_Up = True
                        Else
                            frmOnline.ShowDialog()
                            frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                        End If
                    Else
                        If (gintOnLineStatus And 1) Then
                            frmWMB101_Dwl_Up.Focus()
                        Else
                            frmWMB101_Dwl_Up.Close()
                            frmOnline.ShowDialog()
                            frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                        End If

                    End If

                End If

            End If

        Else ' Se o nó clicado está nothing então ele é o raiz,

        End If

    End Sub

    ''' <summary>
    ''' Runs before the selection changes, so configuration data shown for the old node is written
    ''' through FunBlnSalvarConfigDB_WMB101 before AfterSelect reloads it for the new node. Nothing
    ''' is saved while no node is selected yet or while frmWMB101_ConfigR is not open. A failed save
    ''' shows a message but does not cancel the selection change.
    ''' </summary>
    Private Sub trwWMB101Config_BeforeSelect(sender As Object, e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwWMB101Config.BeforeSelect

        Dim lnode As TreeNode
        Dim blnResult As Boolean

        lnode = trwWMB101Config.SelectedNode

        If IsNothing(lnode) Then
            Exit Sub
        End If

        If MGE_CheckIsFormOpened("frmWMB101_ConfigR") Then
            blnResult = frmWMB101_ConfigR.FunBlnSalvarConfigDB_WMB101()
            If blnResult = False Then
                MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)

            End If
        End If

    End Sub

    Private Sub trwWMB101Config_Click(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles trwWMB101Config.Click
        If e.Button = Windows.Forms.MouseButtons.Right Then
        End If
    End Sub

    ''' <summary>
    ''' A left click repeats the AfterSelect dispatch for the clicked node, and a right click
    ''' prepares the screen context menu. Both paths read SelectedNode and its Parent first, so a
    ''' node is expected to be selected already.
    ''' </summary>
    Private Sub trwWMB101Config_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles trwWMB101Config.NodeMouseClick
        Dim lnodeSelectParent As TreeNode
        Dim lnodeSelect As TreeNode
        Dim lnode As TreeNode
        Dim lnodeParent As TreeNode
        Dim lintIndex As Short
        Dim lintAddress As Integer

        lnodeSelect = trwWMB101Config.SelectedNode
        lnodeSelectParent = lnodeSelect.Parent
        lnode = e.Node
        lnodeParent = lnode.Parent
        lintIndex = lnode.Index
        lintAddress = 0

        If e.Button = Windows.Forms.MouseButtons.Left Then

            ' Acts only when the clicked node has the same name as the selected node; a click on
            ' any other node returns here without acting.
            If lnodeSelect.Name <> lnode.Name Then
                Exit Sub
            End If

            With frmWMB101_Config
                If Not IsNothing(lnodeParent) Then
                    If lnodeParent.Name = "nCConfig" Then ' caixa de configuração

                        If Not MGE_CheckIsFormOpened("frmWMB101_Config") Then
                            frmWMB101_Config.Show()

                        Else
                            frmWMB101_Config.Focus()
                        End If

                        If Not MGE_CheckIsFormOpened("frmWMB101_ConfigR") Then
                            frmWMB101_ConfigR.Show()

                        Else
                            frmWMB101_ConfigR.Focus()
                        End If
                        'atualiza valor
                        Dim blnResult As Boolean

                        blnResult = frmWMB101_ConfigR.FunBlnUpdateControlsWMB101()
                        If blnResult = False Then
                            MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                        End If

                    Else

                        ' This dispatch matches AfterSelect except that it has no nKMVirtual
                        ' branch.
                        If lnode.Name = "nCConfig" Then

                            If Not MGE_CheckIsFormOpened("frmWMB101_Config") Then
                                frmWMB101_Config.Show()

                            Else
                                frmWMB101_Config.Focus()
                            End If

                            If Not MGE_CheckIsFormOpened("frmWMB101_ConfigR") Then
                                frmWMB101_ConfigR.Show()

                            Else
                                frmWMB101_ConfigR.Focus()
                            End If
                            'atualiza valor
                            Dim blnResult As Boolean

                            blnResult = frmWMB101_ConfigR.FunBlnUpdateControlsWMB101()
                            If blnResult = False Then
                                MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                            End If

                        ElseIf e.Node.Name = "nVizualizarStatus" Then
                            If Not MGE_CheckIsFormOpened("frmWMB101_MonitoraStatus") Then
                                If (gintOnLineStatus And 1) Then
                                    gblnShowfrmMonitoraAlarmeWMB101 = True
                                Else
                                    frmWMB101_MonitoraStatus.Show()
                                End If
                            Else
                                frmWMB101_MonitoraStatus.Focus()

                            End If

                        ElseIf lnode.Name = "nMonitoringModbus" Then
                            If Not MGE_CheckIsFormOpened("frmmonitoracao") Then
                                If (gintOnLineStatus And 1) Then
                                    gblnShowFormMonitoracao = True
                                Else
                                    frmmonitoracao.Show()
                                End If
                            Else
                                frmmonitoracao.Focus()

                            End If

                        ElseIf lnode.Name = "nGrafico" Then ' grafico
                            If Not MGE_CheckIsFormOpened("frmWMB101_Chart") Then
                                If (gintOnLineStatus And 1) Then
                                    gblnShowFormGrafico = True
                                Else
                                    frmWMB101_Chart.Show()
                                End If
                            Else
                                frmWMB101_Chart.Focus()
                            End If

                        ElseIf lnode.Name = "nCommunication" Then ' Comunicacao
                            If Not MGE_CheckIsFormOpened("frmWMB101_Dwl_Up") Then
                                If (gintOnLineStatus And 1) Then
                                    gblnShowfrmWMB101_Dwl_Up = True
                                Else
                                    frmOnline.ShowDialog()
                                    frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                                End If
                            Else
                                If (gintOnLineStatus And 1) Then
                                    frmWMB101_Dwl_Up.Focus()
                                Else
                                    frmWMB101_Dwl_Up.Close()
                                    frmOnline.ShowDialog()
                                    frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                                End If

                            End If

                        End If

                    End If

                Else ' Se o nó clicado está nothing então ele é raiz,

                End If
            End With
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Dim lintAddress1 As Short

            lintAddress1 = lnode.Index
            lintAddress1 += 1

            ' Every item starts unchecked and disabled, so each node type below enables only the
            ' actions it allows.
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

            ' The animation parent node only allows creating a new screen.
            If lnode.Name.StartsWith("nAnima") Then
                Sub_HabilitaDesabilitaMenuPopUp(True)
                MnuDeletar.Enabled = False
                MnuEditar.Enabled = False
                MnuRun.Enabled = False
                MnuNovo.Enabled = True
                mnuParar.Enabled = False


            ElseIf lnode.Name.StartsWith("Tela") Then
                ' Selecting the right-clicked screen node makes the menu handlers, which all read
                ' SelectedNode, act on this screen.
                trwWMB101Config.SelectedNode = lnode
                Sub_HabilitaDesabilitaMenuPopUp(True)

                MnuDeletar.Enabled = True
                MnuEditar.Enabled = True
                MnuNovo.Enabled = False
                ' Run and stop are offered only while gintOnLineStatus is nonzero, and then
                ' exactly one of them is enabled according to the screen's run flag, which is
                ' looked up by node Index in gstrucPropTela.
                If gintOnLineStatus Then
                    If gstrucPropTela(lnode.Index).run Then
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
                ' Any other node hides every menu item.
                Sub_HabilitaDesabilitaMenuPopUp(False)
            End If
            ' The menu is attached to the whole form rather than to the tree.
            Me.ContextMenuStrip = MnuWMB101_Animation


        End If

    End Sub

    ''' <summary>
    ''' Sets Visible on every item of MnuWMB101_Animation; enabling individual items is left to the
    ''' caller.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pblnControl As Boolean)
        Dim lintCount As Integer

        For lintCount = 0 To MnuWMB101_Animation.Items.Count - 1
            MnuWMB101_Animation.Items(lintCount).Visible = pblnControl
        Next lintCount

    End Sub

    Private Sub MnuWMB101_CopyPaste_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MnuWMB101_Animation.Opening

    End Sub

    ''' <summary>
    ''' Appends a new screen under the selected nAnimation node, using the current child count as
    ''' the new index; for example, three existing screens give index 3 and node Tela_3. The node,
    ''' the array slot, the frmScreen instance and the TelasDef row are all created with that index,
    ''' which keeps the three stores aligned.
    ''' </summary>
    Private Sub MnuNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNovo.Click
        Dim lnodeSelect As TreeNode
        Dim lnodeParent As TreeNode
        Dim lintIndexChild As Integer
        Dim lintIndexParent As Integer
        Dim lstrnomeTela As String
        Dim lstrSQL As String

        lnodeSelect = trwWMB101Config.SelectedNode

        If lnodeSelect.Name.StartsWith("nAnima") Then

            lnodeParent = lnodeSelect.Parent

            'Se for a tela não nominada
            lintIndexChild = lnodeSelect.Nodes.Count

            ' The proposed name comes from GiveNameTela, which starts its search at the new index.
            lstrnomeTela = GiveNameTela(lintIndexChild)

            lnodeSelect.Nodes.Add(lstrnomeTela)
            lnodeSelect.Nodes(lintIndexChild).Name = "Tela_" & CStr(lintIndexChild)
            lnodeSelect.ExpandAll()

            ' When the array is aligned with the existing children, its upper bound is one below
            ' the child count, so this adds exactly one slot at the end.
            ReDim Preserve gstrucPropTela(lintIndexChild)
            gstrucPropTela(lintIndexChild).sstrNomeTela = lstrnomeTela

            ' The selected-screen index is set before the property dialog opens, alongside
            ' fintIndex on the dialog itself.
            ginSelectScreeen = lintIndexChild

            frmScreenPropriedade.txtName.Text = lstrnomeTela
            frmScreenPropriedade.fintIndex = lintIndexChild
            ' ShowDialog blocks until the property dialog closes, so the name and description used
            ' below are whatever the slot holds after the dialog.
            frmScreenPropriedade.ShowDialog()

            gstrucPropTela(lintIndexChild).frmTela = New frmScreen

            gstrucPropTela(lintIndexChild).frmTela.Name = "Tela_" & CStr(lintIndexChild)
            gstrucPropTela(lintIndexChild).frmTela.Text = gstrucPropTela(lintIndexChild).sstrNomeTela

            gstrucPropTela(lintIndexChild).frmTela.Show()

            ' Single quotes in the name and description are doubled so they stay inside the SQL
            ' string literals; this insert does not set Run.
            lstrSQL = "INSERT INTO TelasDef" _
                    & " (Indice, Nome, Comentario)" _
                    & " VALUES ('" & CStr(lintIndexChild) & "','" _
                    & Replace(gstrucPropTela(lintIndexChild).sstrNomeTela, "'", "''") & "','" _
                    & Replace(gstrucPropTela(lintIndexChild).sstrDescTela, "'", "''") & "' );"

            gdbTrab.Execute(lstrSQL)

            ' The change marker is raised only when a file is open or has been saved.
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                Call frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the first name of the form "Tela n" that no TelasDef row uses, trying n from
    ''' pintTelaProp up to 200. For example, with pintTelaProp 2 and a row already named Tela 2, it
    ''' returns Tela 3. If every candidate up to 200 is taken, or pintTelaProp is above 200, the
    ''' function returns Nothing. Each candidate opens and closes its own recordset.
    ''' </summary>
    Private Function GiveNameTela(ByVal pintTelaProp As Integer) As String

        Dim lintIncreBase As Integer
        Dim lintIncre As Integer
        Dim lstrSQL As String
        Dim lrs As Recordset
        Dim lstrNomeTelaAux As String

        lintIncreBase = pintTelaProp
        For lintIncre = lintIncreBase To 200
            lstrNomeTelaAux = "Tela " & CStr(lintIncre)
            lstrSQL = "SELECT * FROM TelasDef WHERE Nome = '" & lstrNomeTelaAux & "' ; "
            lrs = gdbTrab.OpenRecordset(lstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If Not lrs.EOF Then
            Else

                GiveNameTela = lstrNomeTelaAux
                lrs.Close()


                Exit For
            End If
            lrs.Close()
        Next lintIncre

    End Function

    ''' <summary>
    ''' Reopens the property dialog for the selected screen, then shows or focuses its form and
    ''' writes the name and description back to the TelasDef row whose Indice equals the node's
    ''' Index.
    ''' </summary>
    Private Sub MnuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditar.Click
        Dim lnodeSelect As TreeNode
        Dim lnodeParent As TreeNode
        Dim lintIndex As Integer
        Dim lstrSQL As String

        lnodeSelect = trwWMB101Config.SelectedNode

        If lnodeSelect.Name.StartsWith("Tela") Then

            lnodeParent = lnodeSelect.Parent

            lintIndex = lnodeSelect.Index

            frmScreenPropriedade.txtName.Text = gstrucPropTela(lintIndex).sstrNomeTela
            frmScreenPropriedade.fintIndex = lintIndex
            frmScreenPropriedade.ShowDialog()

            ginSelectScreeen = lintIndex

            ' A screen whose form is not found open by Name gets a fresh frmScreen; the Text and
            ' Name set below apply in either case.
            If Not MGE_CheckIsFormOpened(gstrucPropTela(lintIndex).frmTela.Name) Then
                gstrucPropTela(lintIndex).frmTela = New frmScreen
                gstrucPropTela(lintIndex).frmTela.Show()
            Else
                gstrucPropTela(lintIndex).frmTela.Focus()
            End If

            gstrucPropTela(lintIndex).frmTela.Text = gstrucPropTela(lintIndex).sstrNomeTela
            gstrucPropTela(lintIndex).frmTela.Name = "Tela_" & CStr(lintIndex)

            ' The SET Indice value equals the WHERE value, so the row keeps its position.
            lstrSQL = "UPDATE TelasDef" _
                    & " SET Indice = '" & CStr(lintIndex) & "'," _
                    & " Nome = '" & Replace(gstrucPropTela(lintIndex).sstrNomeTela, "'", "''") & "' ," _
                    & " Comentario = '" & Replace(gstrucPropTela(lintIndex).sstrDescTela, "'", "''") & "' " _
                    & " WHERE Indice = " & CStr(lintIndex) & "; "

            gdbTrab.Execute(lstrSQL)

            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                Call frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes the selected screen and closes its form, then compacts gstrucPropTela and the
    ''' database indexes so every later screen moves down one slot. For example, with four screens
    ''' and index 1 deleted, slots 1 and 2 take the entries from slots 2 and 3 and the array shrinks
    ''' to three slots. TelasDef rows with Indice 2 and 3 become 1 and 2, and TelaControleDef rows
    ''' follow the same shift.
    ''' </summary>
    Private Sub MnuDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click
        Dim lnodeSelect As TreeNode
        Dim lintIndexParent As Integer
        Dim lstrSQL As String
        Dim lintIndex As Integer

        lnodeSelect = trwWMB101Config.SelectedNode

        If lnodeSelect.Name.StartsWith("Tela") Then

            lintIndex = lnodeSelect.Index
            lnodeSelect.Remove()

            gstrucPropTela(lintIndex).frmTela.Close()

            Dim lobjTelas As Object
            lobjTelas = gstrucPropTela
            Dim lintIncre As Short
            ' Shifts each entry after the deleted one down by one slot; the last slot keeps a
            ' duplicated entry until the resize below drops it.
            For lintIncre = 0 To gstrucPropTela.Length - 1
                If lintIncre >= lintIndex Then
                    If lintIncre <> gstrucPropTela.Length - 1 Then
                        gstrucPropTela(lintIncre) = lobjTelas(lintIncre + 1)
                    End If

                End If

            Next

            lobjTelas = gstrucPropTela
            Dim lintCount2 As Short
            ' The new upper bound is the old length minus 2, which leaves one slot fewer; an array
            ' holding a single screen becomes empty.
            lintCount2 = lobjTelas.Length - 2
            Erase gstrucPropTela
            ReDim gstrucPropTela(lintCount2)

            Dim lintIncre2 As Short
            For lintIncre2 = 0 To gstrucPropTela.Length - 1
                gstrucPropTela(lintIncre2) = lobjTelas(lintIncre2)

                'Mudando nome do form.Name
                If gstrucPropTela(lintIncre2).frmTela.Visible Then

                    ' Visible screen forms are renamed to Tela_ plus their new slot, so form names
                    ' keep matching the indexes.
                    gstrucPropTela(lintIncre2).frmTela.Name = "Tela_" & CStr(lintIncre2)
                End If
            Next
            lobjTelas = Nothing

            ' The rows of the deleted screen and its controls are removed before higher indexes
            ' are shifted down. In the other order, the next screen's rows would first take the
            ' deleted index and then be removed as well.
            lstrSQL = " DELETE * FROM TelasDef" _
                    & " WHERE Indice = " & CStr(lintIndex) & "; "

            gdbTrab.Execute(lstrSQL)


            lstrSQL = " DELETE * FROM  TelaControleDef" _
                    & " WHERE IndiceTela = " & CStr(lintIndex) & " ; "

            gdbTrab.Execute(lstrSQL)

            lstrSQL = "UPDATE TelasDef" _
                    & " SET Indice = Indice - 1" _
                    & " WHERE Indice > " & CStr(lintIndex) & "; "

            gdbTrab.Execute(lstrSQL)

            lstrSQL = "UPDATE TelaControleDef" _
                    & " SET IndiceTela = IndiceTela - 1" _
                    & " WHERE IndiceTela > " & CStr(lintIndex) & " ; "

            gdbTrab.Execute(lstrSQL)

            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                Call frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the selected screen as running in both the array and TelasDef, where -1 is the DAO
    ''' value for True, then calls Sub_RunAnimation(True).
    ''' </summary>
    Private Sub MnuRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRun.Click
        Dim lnodeSelect As TreeNode
        Dim lintIndex As Integer
        Dim lstrSQL As String

        lnodeSelect = trwWMB101Config.SelectedNode
        lintIndex = lnodeSelect.Index

        gstrucPropTela(lintIndex).run = True

        lstrSQL = "UPDATE TelasDef" _
                & " SET Run = -1" _
                & " WHERE Indice = " & CStr(lintIndex) & "; "

        gdbTrab.Execute(lstrSQL)

        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            Call frmMain.Sub_IndicarMudanca(True)
        End If

        Call Sub_RunAnimation(True)

    End Sub

    ''' <summary>
    ''' Mirrors MnuRun_Click: clears the run flag in the array and stores 0 in TelasDef before
    ''' calling Sub_RunAnimation(False).
    ''' </summary>
    Private Sub mnuParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParar.Click
        Dim lnodeSelect As TreeNode
        Dim lintIndex As Integer
        Dim lstrSQL As String

        lnodeSelect = trwWMB101Config.SelectedNode
        lintIndex = lnodeSelect.Index

        gstrucPropTela(lintIndex).run = False

        lstrSQL = "UPDATE TelasDef" _
                & " SET Run = 0" _
                & " WHERE Indice = " & CStr(lintIndex) & "; "

        gdbTrab.Execute(lstrSQL)

        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            Call frmMain.Sub_IndicarMudanca(True)
        End If

        Call Sub_RunAnimation(False)

    End Sub
End Class
