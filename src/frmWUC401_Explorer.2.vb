' Builds the device's explorer tree, opens the configuration, monitoring, chart and communication
' windows from it, and manages a list of user screens. Each screen is kept three ways at once: as
' a child of the animation node, as an entry of the global gstrucPropTela array and as a row of
' the TelasDef table. A screen's tree position, its array index and its Indice column are treated
' as the same number, and Load, Sub_AtualizaArray and the menu handlers keep those three aligned.
' BeforeSelect saves the configuration form when the selection leaves a node. AfterSelect opens
' the form for the node that is reached. NodeMouseClick does the same when the node already
' selected is clicked again, and it fills the right-click menu. Option Compare Text makes the =
' comparisons of node names ignore letter case; StartsWith is not affected by it.
Option Compare Text

Public Class frmWUC401_Explorer

    ' Constructor.
    Public Sub New()

        ' Chamada necessária para o Windows Form Designer.
        InitializeComponent()
        ' The form is made an MDI child of the default frmMain instance, and frmMain is shown so
        ' that the parent window is visible when this child appears.
        Me.MdiParent = frmMain
        ' Adicione qualquer inicialização depois da chamada InitializeComponent().
        frmMain.Show()
    End Sub

#Region "WUC401 Explorer"

    '#####################################################################################################
    '########################## WUC4010 Explorer #########################################################
    '#####################################################################################################


    Private Sub frmWUC401_Explorer_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        'disabilita menus que nao estao disponiveis
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, vbNullString, True, False, frmMain._tbToolBar_Configuracao, vbNullString, True, False)
    End Sub

    Private Sub frmWUC401_Explorer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' After Sub_GetIDandNomeEqui only the number is read, and it decides whether the
        ' nMultimetro node stays in the tree.
        Dim pintNumberOID As Integer = 0
        Dim pstrNameEqui As String = ""

        Call Mod_Comm.Sub_GetIDandNomeEqui(pintNumberOID, pstrNameEqui)

        Me.trwWUC401Config.ExpandAll()
        ' For equipment numbers 14 and 15 the nMultimetro node is removed, so its branches in the
        ' select and click handlers cannot be reached for those devices.
        If pintNumberOID = 14 Or pintNumberOID = 15 Then
            Me.trwWUC401Config.Nodes(0).Nodes("nMultimetro").Remove()
        End If

        Me.trwWUC401Config.Nodes(0).GetNodeCount(True)
        ' Selecting the root's first child raises BeforeSelect and AfterSelect. If no node was
        ' selected before, BeforeSelect has nothing to save, and AfterSelect opens whatever form
        ' that child leads to.
        Me.trwWUC401Config.SelectedNode = Me.trwWUC401Config.Nodes(0).Nodes(0)

        ' The configuration form is opened or brought forward whichever node was selected above.
        If Not MGE_CheckIsFormOpened("frmWUC401_Config") Then
            frmWUC401_Config.Show()
        Else
            frmWUC401_Config.Focus()
        End If

        'ativa menus necessarios
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, vbNullString, False, True, frmMain._tbToolBar_Configuracao, vbNullString, False, True)

        '########################################################################################################
        '############## Carrega as telas do WUC401 no explorer##########
        '########################################################################################################
        Dim pNodeScreen As TreeNode = trwWUC401Config.Nodes.Find("nAnimation", True)(0)
        Dim pstrSql As String
        Dim prcsIDTela As DAO.Recordset
        Dim pIndiceNode As Integer
        Dim pstrNomeTela As String
        'popula o arvore com as telas ja cadastradas na tabela TelasDef
        If Not IsNothing(pNodeScreen) Then
            ' Rows are read in Indice order, and each row's Indice is used as the position of the
            ' child just added. The animation node must therefore start empty, and the table must
            ' hold indices 0, 1, 2 ... with no gaps for each name to reach its own node. Rows 0, 1
            ' and 2 become nodes Tela_0, Tela_1 and Tela_2. MnuDeletar_Click keeps this rule by
            ' renumbering rows after a delete.
            pstrSql = "SELECT * FROM TelasDef Order by Indice ASC ;"
            prcsIDTela = gdbTrab.OpenRecordset(pstrSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' An empty table adds no nodes; the recordset is still closed below.
            If Not prcsIDTela.EOF Then
                While Not prcsIDTela.EOF
                    pstrNomeTela = prcsIDTela.Fields("Nome").Value
                    pIndiceNode = prcsIDTela.Fields("Indice").Value
                    pNodeScreen.Nodes.Add(pstrNomeTela)
                    pNodeScreen.Nodes.Item(pIndiceNode).Name = "Tela_" & pIndiceNode
                    prcsIDTela.MoveNext()
                End While
            End If
            prcsIDTela.Close()
            pNodeScreen.ExpandAll()
        End If

        ' The array is rebuilt from the same table after the tree, so array index n and tree child
        ' n describe the same screen.
        Call Sub_AtualizaArray()
    End Sub

    Private Sub Sub_AtualizaArray()
        Dim pstrSql As String
        Dim pstrNomeTela As String
        Dim pintIndiceTela As Integer
        Dim pstrDescTela As String
        Dim blnFindScreen As Boolean
        Dim prcsTelaContr As DAO.Recordset

        ' Clearing the array first makes the first ReDim Preserve below start from an empty array,
        ' so entries from an earlier load do not survive.
        gstrucPropTela = Nothing

        pstrSql = "SELECT * FROM TelasDef Order by Indice ASC ;"
        prcsTelaContr = gdbTrab.OpenRecordset(pstrSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not prcsTelaContr.EOF Then
            Do While Not prcsTelaContr.EOF

                pstrNomeTela = prcsTelaContr.Fields("Nome").Value
                pintIndiceTela = prcsTelaContr.Fields("Indice").Value
                pstrDescTela = prcsTelaContr.Fields("Comentario").Value
                ' The Run column is read straight into a Boolean; MnuRun_Click and mnuParar_Click
                ' write it as -1 and 0.
                blnFindScreen = prcsTelaContr.Fields("Run").Value


                ' Rows arrive in ascending Indice, so each ReDim grows the array to end at the
                ' current index; rows 0, 1 and 2 leave an array of length 3. Every entry gets the
                ' same default frmScreen instance here, not a window of its own.
                ReDim Preserve gstrucPropTela(pintIndiceTela)
                gstrucPropTela(pintIndiceTela).frmTela = frmScreen
                gstrucPropTela(pintIndiceTela).sstrNomeTela = pstrNomeTela
                gstrucPropTela(pintIndiceTela).sstrDescTela = pstrDescTela
                gstrucPropTela(pintIndiceTela).run = blnFindScreen

                prcsTelaContr.MoveNext()
            Loop
        End If
        prcsTelaContr.Close()
    End Sub

    ''' <summary>
    ''' Opens the form tied to the newly selected node, matched by the parent name nCConfig or by
    ''' the node's own name. The root, whose Parent is Nothing, opens nothing, and so do screen
    ''' nodes, whose parent is the animation node.
    ''' </summary>
    Private Sub trwWUC401Config_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trwWUC401Config.AfterSelect
        Dim pshortIndex As Short = e.Node.Index
        Dim pNodepack As TreeNode = e.Node.Parent
        Dim pstrMsge As String
        If Not IsNothing(pNodepack) Then
            If pNodepack.Name = "nCConfig" Then
                If Not MGE_CheckIsFormOpened("frmWUC401_Config") Then
                    frmWUC401_Config.Show()
                Else
                    frmWUC401_Config.Focus()
                End If
                ' After the configuration form is shown, FunBlnUpdateControlsWUC401 refreshes its
                ' controls; a False result shows the message and ends the handler.
                If Not frmWUC401_Config.FunBlnUpdateControlsWUC401 Then
                    pstrMsge = "Não foi possível atualizar todos os dados da configuração."
                    MsgBox(pstrMsge, vbCritical)
                    Exit Sub
                End If
            ElseIf e.Node.Name = "nCConfig" Then
                If Not MGE_CheckIsFormOpened("frmWUC401_Config") Then
                    frmWUC401_Config.Show()
                Else
                    frmWUC401_Config.Focus()
                End If
                If Not frmWUC401_Config.FunBlnUpdateControlsWUC401 Then
                    pstrMsge = "Não foi possível atualizar todos os dados da configuração."
                    MsgBox(pstrMsge, vbCritical)
                    Exit Sub
                End If

            ElseIf e.Node.Name = "nMultimetro" Then
                If Not MGE_CheckIsFormOpened("frmWUC401_MonitPot") Then
                    frmWUC401_MonitPot.Show()
                Else
                    frmWUC401_MonitPot.Focus()
                End If
                ' The configuration form's controls are refreshed here too, even though the form
                ' opened is frmWUC401_MonitPot.
                If Not frmWUC401_Config.FunBlnUpdateControlsWUC401 Then
                    pstrMsge = "Não foi possível atualizar todos os dados da configuração."
                    MsgBox(pstrMsge, vbCritical)
                    Exit Sub
                End If

            ElseIf e.Node.Name = "nVizualizarStatus" Then
                If Not MGE_CheckIsFormOpened("frmWUC401_MonitoraStatus") Then
                    ' gintOnLineStatus And 1 tests only bit 0. When that bit is set, the form is
                    ' not opened here; the matching global flag is set to True and the handler
                    ' returns. The Modbus and chart branches below follow the same rule.
                    If gintOnLineStatus And 1 Then
                        gblnShowfrmMonitoraAlarmeWUC401 = True
                        Exit Sub
                    Else
                        frmWUC401_MonitoraStatus.Show()
                    End If
                Else
                    frmWUC401_MonitoraStatus.Focus()
                End If

            ElseIf e.Node.Name = "nMonitoringModbus" Then
                If Not MGE_CheckIsFormOpened("frmmonitoracao") Then
                    If gintOnLineStatus And 1 Then
                        gblnShowFormMonitoracao = True
                        Exit Sub
                    Else
                        frmmonitoracao.Show()
                    End If
                Else
                    frmmonitoracao.Focus()
                End If

            ElseIf e.Node.Name = "nGrafico" Then
                If Not MGE_CheckIsFormOpened("frmWUC401_Chart") Then
                    If gintOnLineStatus And 1 Then
                        gblnShowFormGrafico = True
                        Exit Sub
                    Else
                        frmWUC401_Chart.Show()
                    End If
                Else
                    frmWUC401_Chart.Focus()
                End If

            ElseIf e.Node.Name = "nCommunication" Then
                ' When the download/upload window is closed and bit 0 is set, only the flag is
                ' set. When bit 0 is clear, frmOnline is shown modally, and after it closes the
                ' MnuGoOnline menu and _tbToolBar_Online button are adjusted.
                If Not MGE_CheckIsFormOpened("frmWUC401_Dwl_Up") Then
                    If gintOnLineStatus And 1 Then
                        gblnShowfrmWUC401_Dwl_Up = True
                        Exit Sub
                    Else
                        frmOnline.ShowDialog()
                        frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, vbNullString, vbNullString, True, frmMain._tbToolBar_Online, vbNullString, Nothing, True)
                    End If
                Else
                    ' With the window already open, a set bit 0 just brings it forward. A clear
                    ' bit 0 closes the window first and then goes through frmOnline as above.
                    If gintOnLineStatus And 1 Then
                        frmWUC401_Dwl_Up.Focus()
                    Else
                        frmWUC401_Dwl_Up.Close()
                        frmOnline.ShowDialog()
                        frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, vbNullString, vbNullString, True, frmMain._tbToolBar_Online, vbNullString, Nothing, True)
                    End If
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Runs before the selection moves. When some node is selected and the configuration form is
    ''' open, FunBlnSalvarConfigDB_WUC401 saves that form to the database. A failed save shows a
    ''' message, but e.Cancel is left unchanged, so the selection still changes.
    ''' </summary>
    Private Sub trwWUC401Config_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwWUC401Config.BeforeSelect
        Dim pstrMsge As String
        If Not IsNothing(Me.trwWUC401Config.SelectedNode) Then
            If MGE_CheckIsFormOpened("frmWUC401_Config") Then
                If Not frmWUC401_Config.FunBlnSalvarConfigDB_WUC401 Then
                    pstrMsge = "Não foi possível salvar os dados da configuração."
                    MsgBox(pstrMsge, vbCritical)
                    Exit Sub
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles two kinds of click. A left click on the node already selected raises no AfterSelect,
    ''' because the selection does not change, so it reopens that node's form through the same
    ''' branches as AfterSelect. A right click prepares the screen context menu. Other buttons do
    ''' nothing.
    ''' </summary>
    Private Sub trwWUC401Config_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwWUC401Config.NodeMouseClick
        Dim pnodeCurrent As TreeNode
        pnodeCurrent = trwWUC401Config.SelectedNode
        Dim pnodePack As TreeNode
        pnodePack = pnodeCurrent.Parent

        Dim pnodeClicked As TreeNode
        pnodeClicked = e.Node
        Dim pnodePackClic As TreeNode
        pnodePackClic = pnodeClicked.Parent
        Dim pshortIndex As Short = pnodeClicked.Index

        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Nodes are compared by name. When the names differ, AfterSelect does the work and
            ' this branch does nothing.
            If pnodeCurrent.Name = pnodeClicked.Name Then
                Dim frmWUC401Config As frmWUC401_Config
                frmWUC401Config = frmWUC401_Config
                Dim pstrMsge As String

                If Not IsNothing(pnodePackClic) Then
                    If pnodePackClic.Name = "nCConfig" Then
                        If Not MGE_CheckIsFormOpened("frmWUC401_Config") Then
                            frmWUC401_Config.Show()
                        Else
                            frmWUC401_Config.Focus()
                        End If
                        ' Unlike AfterSelect, a failed refresh here only shows the message before
                        ' the handler ends.
                        If Not frmWUC401_Config.FunBlnUpdateControlsWUC401 Then
                            pstrMsge = "Não foi possível atualizar todos os dados da configuração."
                            MsgBox(pstrMsge, vbCritical)
                        End If
                    ElseIf pnodeClicked.Name = "nCConfig" Then
                        If Not MGE_CheckIsFormOpened("frmWUC401_Config") Then
                            frmWUC401_Config.Show()
                        Else
                            frmWUC401_Config.Focus()
                        End If
                        If Not frmWUC401_Config.FunBlnUpdateControlsWUC401 Then
                            pstrMsge = "Não foi possível atualizar todos os dados da configuração."
                            MsgBox(pstrMsge, vbCritical)
                        End If

                    ElseIf e.Node.Name = "nMultimetro" Then
                        If Not MGE_CheckIsFormOpened("frmWUC401_MonitPot") Then
                            frmWUC401_MonitPot.Show()
                        Else
                            frmWUC401_MonitPot.Focus()
                        End If
                        If Not frmWUC401_Config.FunBlnUpdateControlsWUC401 Then
                            pstrMsge = "Não foi possível atualizar todos os dados da configuração."
                            MsgBox(pstrMsge, vbCritical)
                        End If

                    ElseIf e.Node.Name = "nVizualizarStatus" Then
                        If Not MGE_CheckIsFormOpened("frmWUC401_MonitoraStatus") Then
                            If gintOnLineStatus And 1 Then
                                gblnShowfrmMonitoraAlarmeWUC401 = True
                                Exit Sub
                            Else
                                frmWUC401_MonitoraStatus.Show()
                            End If
                        Else
                            frmWUC401_MonitoraStatus.Focus()
                        End If

                    ElseIf pnodeClicked.Name = "nMonitoringModbus" Then
                        If Not MGE_CheckIsFormOpened("frmmonitoracao") Then
                            If gintOnLineStatus And 1 Then
                                gblnShowFormMonitoracao = True
                                Exit Sub
                            Else
                                frmmonitoracao.Show()
                            End If
                        Else
                            frmmonitoracao.Focus()
                        End If

                    ElseIf pnodeClicked.Name = "nGrafico" Then
                        If Not MGE_CheckIsFormOpened("frmWUC401_Chart") Then
                            If gintOnLineStatus And 1 Then
                                gblnShowFormGrafico = True
                                Exit Sub
                            Else
                                frmWUC401_Chart.Show()
                            End If
                        Else
                            frmWUC401_Chart.Focus()
                        End If

                    ElseIf pnodeClicked.Name = "nCommunication" Then
                        If Not MGE_CheckIsFormOpened("frmWUC401_Dwl_Up") Then
                            If gintOnLineStatus And 1 Then
                                gblnShowfrmWUC401_Dwl_Up = True
                                Exit Sub
                            Else
                                frmOnline.ShowDialog()
                                frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, vbNullString, vbNullString, True, frmMain._tbToolBar_Online, vbNullString, Nothing, True)
                            End If
                        Else
                            If gintOnLineStatus And 1 Then
                                frmWUC401_Dwl_Up.Focus()
                            Else
                                frmWUC401_Dwl_Up.Close()
                                frmOnline.ShowDialog()
                                frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, vbNullString, vbNullString, True, frmMain._tbToolBar_Online, vbNullString, Nothing, True)
                            End If
                        End If
                    End If

                End If
                Exit Sub
            End If
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then

            Dim pshorNewTelaIndex As Short = pshortIndex + 1

            Dim pstrNewNameScreen As String


            ' Every item is first unchecked and disabled, so each branch below only has to enable
            ' what applies to the clicked node.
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

            ' On the animation parent the only action is to create a screen: all items are made
            ' visible, then only MnuNovo is enabled.
            If pnodeClicked.Name.StartsWith("nAnima") Then
                Sub_HabilitaDesabilitaMenuPopUp(True)
                MnuDeletar.Enabled = False
                MnuEditar.Enabled = False
                MnuRun.Enabled = False
                MnuNovo.Enabled = True
                mnuParar.Enabled = False

            ElseIf pnodeClicked.Name.StartsWith("Tela") Then
                ' The clicked screen node is made the selected node because the Editar, Deletar,
                ' Run and Parar handlers act on SelectedNode. This raises BeforeSelect, which may
                ' save the configuration form, and AfterSelect, which opens nothing for a screen
                ' node.
                trwWUC401Config.SelectedNode = pnodeClicked
                Sub_HabilitaDesabilitaMenuPopUp(True)
                MnuDeletar.Enabled = True
                MnuEditar.Enabled = True
                MnuNovo.Enabled = False


                ' Run and Parar depend on any nonzero gintOnLineStatus, not only on bit 0 as
                ' elsewhere; while the status is zero both stay disabled. Otherwise the run flag
                ' of the entry at the node's index decides between them: an entry with run True
                ' enables only mnuParar.
                If gintOnLineStatus <> 0 Then
                    If gstrucPropTela(pnodeClicked.Index).run Then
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
                ' Any other node hides every item of the menu. The Animação and Tela branches make
                ' them visible again.
                Sub_HabilitaDesabilitaMenuPopUp(False)
            End If

            ' The menu is attached to the form itself after its items have been set for the
            ' clicked node.
            Me.ContextMenuStrip = MnuWUC401_Animation

        End If
    End Sub

    ''' <summary>
    ''' Sets Visible, not Enabled, on every item of MnuWUC401_Animation; the caller sets Enabled
    ''' item by item. A menu with no items leaves the loop without a pass.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pblnControl As Boolean)
        Dim pshortIndix As Integer = 0

        For pshortIndix = 0 To Me.MnuWUC401_Animation.Items.Count - 1
            Me.MnuWUC401_Animation.Items(pshortIndix).Visible = pblnControl
        Next
    End Sub

    ''' <summary>
    ''' Acts only when the animation parent is selected, as the right-click menu arranges. The new
    ''' index is the parent's current child count: with screens 0 to 2 present it is 3. That one
    ''' number serves as node position, array index and Indice.
    ''' </summary>
    Private Sub MnuNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNovo.Click
        If Me.trwWUC401Config.SelectedNode.Name.StartsWith("nAnima") Then
            Dim pnodeAnimation As TreeNode
            pnodeAnimation = Me.trwWUC401Config.SelectedNode
            Dim pnodePack As TreeNode
            pnodePack = pnodeAnimation.Parent
            Dim pintIndiceNode As Integer = pnodeAnimation.Nodes.Count
            Dim pstrNameScreen As String = GiveNameTela(pintIndiceNode)
            'cria o Nodo na arvore 
            pnodeAnimation.Nodes.Add(pstrNameScreen)
            pnodeAnimation.Nodes(pintIndiceNode).Name = "Tela_" & pintIndiceNode
            pnodeAnimation.ExpandAll()

            ' ReDim Preserve to the new index keeps entries 0 to n-1 and adds one empty entry at
            ' n.
            ReDim Preserve gstrucPropTela(pintIndiceNode)

            gstrucPropTela(pintIndiceNode).sstrNomeTela = pstrNameScreen
            ginSelectScreeen = pintIndiceNode


            ' The properties dialog is modal, so the lines below run only after it closes. The
            ' window title and the INSERT take the name and description from gstrucPropTela at
            ' that point.
            frmScreenPropriedade.txtName.Text = pstrNameScreen
            frmScreenPropriedade.fintIndex = pintIndiceNode
            frmScreenPropriedade.ShowDialog()


            ' Each new screen gets its own frmScreen instance, named Tela_ plus its index like its
            ' tree node.
            gstrucPropTela(pintIndiceNode).frmTela = New frmScreen
            gstrucPropTela(pintIndiceNode).frmTela.Name = "Tela_" & pintIndiceNode
            gstrucPropTela(pintIndiceNode).frmTela.Text = gstrucPropTela(pintIndiceNode).sstrNomeTela
            gstrucPropTela(pintIndiceNode).frmTela.Show()

            ' Single quotes in the name and comment are doubled so they stay inside the SQL string
            ' literals. The Run column is not set by this INSERT.
            gdbTrab.Execute("INSERT INTO TelasDef (Indice, Nome, Comentario) VALUES ('" & _
                            pintIndiceNode & "','" & _
                            Replace(gstrucPropTela(pintIndiceNode).sstrNomeTela, "'", "''") & "','" & _
                            Replace(gstrucPropTela(pintIndiceNode).sstrDescTela, "'", "''") & "' );")

            ' The change is reported to frmMain only when a file is open or has been saved.
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Tries Tela n, Tela n+1 and so on up to Tela 200, and returns the first name no TelasDef row
    ''' uses, opening and closing one recordset per try. Called with 2 when Tela 2 exists and Tela 3
    ''' does not, it returns Tela 3. If every name up to 200 is taken, or the start is above 200,
    ''' nothing is assigned and the result is Nothing.
    ''' </summary>
    Private Function GiveNameTela(ByVal pintTelaProp As Integer) As String
        Dim pintIndexNew As Integer = pintTelaProp
        Dim pstrNewTela As String

        Dim prcsTela As DAO.Recordset
        Dim pstrSql As String
        For pintIndexNew = pintIndexNew To 200
            pstrNewTela = "Tela " & pintIndexNew
            pstrSql = "SELECT * FROM TelasDef WHERE Nome = '" & pstrNewTela & "' ; "
            prcsTela = gdbTrab.OpenRecordset(pstrSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If prcsTela.EOF Then
                GiveNameTela = pstrNewTela
                prcsTela.Close()
                Exit For
            End If
            prcsTela.Close()
        Next
    End Function

    ''' <summary>
    ''' Edits the selected screen. The node's position is both its index into gstrucPropTela and its
    ''' Indice in TelasDef.
    ''' </summary>
    Private Sub MnuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditar.Click
        If Me.trwWUC401Config.SelectedNode.Name.StartsWith("Tela") Then

            Dim pnodeCurrent As TreeNode
            pnodeCurrent = Me.trwWUC401Config.SelectedNode
            Dim pnodePack As TreeNode
            pnodePack = pnodeCurrent.Parent
            Dim pintIndexNode As Integer = pnodeCurrent.Index

            frmScreenPropriedade.txtName.Text = gstrucPropTela(pintIndexNode).sstrNomeTela
            frmScreenPropriedade.fintIndex = pintIndexNode
            frmScreenPropriedade.ShowDialog()
            ginSelectScreeen = pintIndexNode

            ' When no open window is found under the stored name, a new frmScreen replaces the
            ' entry's window and is shown; otherwise the existing window is focused. Text and Name
            ' are then set in both cases, using the name as it stands after the dialog.
            If Not MGE_CheckIsFormOpened(gstrucPropTela(pintIndexNode).frmTela.Name) Then
                gstrucPropTela(pintIndexNode).frmTela = New frmScreen
                gstrucPropTela(pintIndexNode).frmTela.Show()
            Else
                gstrucPropTela(pintIndexNode).frmTela.Focus()
            End If

            gstrucPropTela(pintIndexNode).frmTela.Text = gstrucPropTela(pintIndexNode).sstrNomeTela
            gstrucPropTela(pintIndexNode).frmTela.Name = "Tela_" & pintIndexNode

            ' Indice is rewritten with the same value it is matched on, so only Nome and
            ' Comentario actually change. Quotes are doubled as in MnuNovo_Click.
            gdbTrab.Execute("UPDATE TelasDef SET " & _
                            "Indice = '" & pintIndexNode & "', " & _
                            "Nome = '" & Replace(gstrucPropTela(pintIndexNode).sstrNomeTela, "'", "''") & "' , " & _
                            "Comentario = '" & Replace(gstrucPropTela(pintIndexNode).sstrDescTela, "'", "''") & "'  " & _
                            "WHERE Indice = " & pintIndexNode & "; ")

            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Deletes the selected screen and closes its window. It then closes the gap in the array and
    ''' in both tables, so index, position and Indice stay equal for the screens that follow.
    ''' </summary>
    Private Sub MnuDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click
        If Me.trwWUC401Config.SelectedNode.Name.StartsWith("Tela") Then
            Dim pnodeScreen As TreeNode
            pnodeScreen = Me.trwWUC401Config.SelectedNode
            Dim pintIndexNode As Integer = pnodeScreen.Index
            pnodeScreen.Remove()
            gstrucPropTela(pintIndexNode).frmTela.Close()

            ' Assigning the array to an Object copies the reference, not the elements, so
            ' pobjArrayTela reads the same array that is being written. Walking upward still works
            ' because element i+1 is read before it is overwritten. For example, A B C D with
            ' index 1 deleted becomes A C D D.
            Dim pobjArrayTela As Object = gstrucPropTela
            Dim pintIndex As Short

            For pintIndex = 0 To gstrucPropTela.Length - 1
                If pintIndex >= pintIndexNode AndAlso pintIndex <> gstrucPropTela.Length - 1 Then
                    gstrucPropTela(pintIndex) = pobjArrayTela(pintIndex + 1)
                End If
            Next

            ' The array is then shortened by one. Erase drops gstrucPropTela, but pobjArrayTela
            ' still holds the old array, and its first Length-1 entries are copied into the new
            ' one, so A C D D becomes A C D. Deleting the only screen gives ReDim (-1), an empty
            ' array, and the copy loop runs zero times.
            pobjArrayTela = gstrucPropTela
            Dim pshUltimoIndice As Short = pobjArrayTela.Length - 2
            Erase gstrucPropTela
            ReDim gstrucPropTela(pshUltimoIndice)
            For pintIndex = 0 To gstrucPropTela.Length - 1
                gstrucPropTela(pintIndex) = pobjArrayTela(pintIndex)
                ' Screen windows, closed ones included, are renamed to their new index because
                ' MnuEditar_Click finds a window by frmTela.Name.
                If Not gstrucPropTela(pintIndex).frmTela Is Nothing Then
                    gstrucPropTela(pintIndex).frmTela.Name = "Tela_" & pintIndex
                End If
            Next
            pobjArrayTela = Nothing

            ' The row and its controls in TelaControleDef are deleted before higher indices move
            ' down by one, so row n+1 never lands on an Indice still in use. Tree node names are
            ' not renumbered; the handlers rely on node Index and the Tela prefix, not on the
            ' number in the name.
            gdbTrab.Execute(" DELETE * FROM TelasDef WHERE Indice = " & pintIndexNode & "; ")
            gdbTrab.Execute(" DELETE * FROM  TelaControleDef WHERE IndiceTela = " & pintIndexNode & " ; ")

            gdbTrab.Execute("UPDATE TelasDef SET Indice = Indice - 1 WHERE Indice > " & pintIndexNode & "; ")
            gdbTrab.Execute("UPDATE TelaControleDef SET IndiceTela = IndiceTela - 1 WHERE IndiceTela > " & pintIndexNode & " ; ")

            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the selected screen as running in memory and in TelasDef, where -1 is the table's
    ''' True. It then reports the file change and calls Sub_RunAnimation with True. The menu enables
    ''' this only for a screen node while gintOnLineStatus is nonzero.
    ''' </summary>
    Private Sub MnuRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRun.Click
        Dim pintIndex As Integer = Me.trwWUC401Config.SelectedNode.Index
        gstrucPropTela(pintIndex).run = True
        gdbTrab.Execute("UPDATE TelasDef SET Run = -1 WHERE Indice = " & pintIndex & "; ")
        If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If
        Sub_RunAnimation(True)
    End Sub

    ''' <summary>
    ''' Works like MnuRun_Click in reverse: it clears the run flag, writes 0 to Run, reports the
    ''' change and calls Sub_RunAnimation with False.
    ''' </summary>
    Private Sub mnuParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParar.Click
        Dim pintIndex As Integer = Me.trwWUC401Config.SelectedNode.Index
        gstrucPropTela(pintIndex).run = False
        gdbTrab.Execute("UPDATE TelasDef SET Run = 0 WHERE Indice = " & pintIndex & "; ")
        If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If
        Sub_RunAnimation(False)
    End Sub

#End Region

End Class
