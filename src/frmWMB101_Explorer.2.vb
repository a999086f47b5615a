' Shows the WMB101 project as a tree in an MDI child of frmMain and opens the configuration,
' monitoring, chart and communication forms that match the selected node. Screen records ("Telas")
' are loaded from the TelasDef table into child nodes of the Animation node and into the global
' gstrucPropTela array. Tree position, array index and the Indice column must stay equal, so the
' New, Edit, Delete, Run and Stop menu handlers update all three together. Before the selection
' moves, the open configuration form saves its data to the database. Most screen changes also flag
' the project as modified through frmMain.
Option Compare Text
Imports VB = Microsoft.VisualBasic
Public Class frmWMB101_Explorer

    Private Sub NTabStrip1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub BindingSource1_CurrentChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Swaps both boolean pairs used in Load, so closing reverses the menu and toolbar change made
    ''' when the explorer opened.
    ''' </summary>
    Private Sub frmWMB101_Explorer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False)
    End Sub
    ''' <summary>
    ''' Builds the tree, opens both configuration forms, marks the online status, fills the
    ''' Animation node from TelasDef and then rebuilds the screen array from the same table.
    ''' </summary>
    Private Sub frmWMB101_Explorer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lstrSQL As String
        Dim lrecExist As DAO.Recordset
        Dim lstrNomeTela As String
        Dim lintIndice As Integer
        Dim lndeTela As TreeNode

        ' Selecting the first child of the root raises BeforeSelect and AfterSelect, so the
        ' matching form can be opened before the explicit Show calls below.
        Me.trwWMB101Config.ExpandAll()
        Me.trwWMB101Config.Nodes(0).GetNodeCount(True)
        Me.trwWMB101Config.SelectedNode = Me.trwWMB101Config.Nodes(0).Nodes(0)
        ' Each form is shown only if it is not already open; otherwise it is focused, so a second
        ' Load never creates a duplicate window.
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

        ' Bit 128 is set whenever the status is positive and cleared otherwise. For example, 1
        ' becomes 129, and 0 stays 0 because clearing a bit that is already clear changes nothing.
        If (gintOnLineStatus > 0) Then
            gintOnLineStatus = gintOnLineStatus Or 128
        Else
            gintOnLineStatus = gintOnLineStatus And Not (128)
        End If

        ' Adjusts the configuration menu and toolbar entries for the time the explorer is open;
        ' FormClosed passes the same pairs the other way round.
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)

        ' Find searches every level of the tree, so the Animation node is found wherever it sits;
        ' the first match is used.
        lndeTela = CType(Me.trwWMB101Config.Nodes.Find("nAnimation", True)(0), TreeNode)
        If Not IsNothing(lndeTela) Then
            lstrSQL = "SELECT * FROM TelasDef Order by Indice ASC ;"

            lrecExist = gdbTrab.OpenRecordset(lstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not lrecExist.EOF Then
                Do While Not lrecExist.EOF  ' Faz um loop pelos registros.
                    lstrNomeTela = lrecExist.Fields("Nome").Value
                    lintIndice = lrecExist.Fields("Indice").Value

                    lndeTela.Nodes.Add(lstrNomeTela)
                    ' The new node is looked up by position using Indice, so Indice values must
                    ' run 0, 1, 2 without gaps, in ascending order. For example, rows with Indice
                    ' 0, 1 and 2 become nodes Tela_0, Tela_1 and Tela_2.
                    lndeTela.Nodes(lintIndice).Name = "Tela_" & lintIndice
                    lrecExist.MoveNext()
                Loop

            End If
            lrecExist.Close()
            lndeTela.ExpandAll()
        End If

        ' Runs after the tree is filled so that the array indices line up with the node positions
        ' just created.
        Call Sub_AtualizaArray()
    End Sub
    ''' <summary>
    ''' Rebuilds gstrucPropTela from TelasDef, with one entry per Indice value holding the name,
    ''' comment, run flag and window of that screen.
    ''' </summary>
    Private Sub Sub_AtualizaArray()
        'Gera a pripriedade das telas 
        gstrucPropTela = Nothing
        Dim lstrSQL As String
        Dim lrecExist As DAO.Recordset
        Dim lindexTela As Integer
        Dim lstrNomeTela As String
        Dim lstrComentarioTela As String
        Dim lblnRun As Boolean

        lstrSQL = "SELECT * FROM TelasDef Order by Indice ASC ;"

        lrecExist = gdbTrab.OpenRecordset(lstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not lrecExist.EOF Then
            Do While Not lrecExist.EOF  ' Faz um loop pelos registros.
                lstrNomeTela = lrecExist.Fields("Nome").Value
                lindexTela = lrecExist.Fields("Indice").Value
                lstrComentarioTela = lrecExist.Fields("Comentario").Value
                lblnRun = lrecExist.Fields("Run").Value

                ' Because the rows arrive in ascending Indice order, each ReDim only grows the
                ' array and keeps earlier entries. The final upper bound equals the largest
                ' Indice, and any missing Indice leaves a default entry.
                ReDim Preserve gstrucPropTela(lindexTela)

                ' Every loaded entry points at the shared default frmScreen instance; New and Edit
                ' replace it with a dedicated window.
                gstrucPropTela(lindexTela).frmTela = frmScreen

                gstrucPropTela(lindexTela).sstrNomeTela = lstrNomeTela
                gstrucPropTela(lindexTela).sstrDescTela = lstrComentarioTela

                ' The Run column drives which of Run or Stop the context menu enables for this
                ' screen.
                gstrucPropTela(lindexTela).run = lblnRun
                lrecExist.MoveNext()
            Loop

        End If
        lrecExist.Close()


    End Sub
    ''' <summary>
    ''' Sets frmMain as the MDI parent and shows it, so the explorer always opens inside the main
    ''' window.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        Me.MdiParent = frmMain

        frmMain.Show()
    End Sub

    ''' <summary>
    ''' Opens or focuses the form that belongs to the newly selected node; root nodes, which have no
    ''' parent, do nothing.
    ''' </summary>
    Private Sub trwWMB101Config_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trwWMB101Config.AfterSelect
        Dim lchkstrpAct As TreeNode
        lchkstrpAct = (e.Node.Parent)
        If Not IsNothing(lchkstrpAct) Then
            ' Any child of the configuration node, as well as the node itself in the next branch,
            ' opens both configuration forms and reloads their controls from the stored data.
            If lchkstrpAct.Name = "nCConfig" Then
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
                If Not (frmWMB101_ConfigR.FunBlnUpdateControlsWMB101()) Then
                    MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical, Nothing)
                End If
            ElseIf e.Node.Name = "nCConfig" Then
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
                If Not (frmWMB101_ConfigR.FunBlnUpdateControlsWMB101()) Then
                    MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical, Nothing)
                End If
            ElseIf e.Node.Name = "nVizualizarStatus" Then
                If Not MGE_CheckIsFormOpened("frmWMB101_MonitoraStatus") Then
                    ' When the status shares a bit with the online-download option, only a global
                    ' request flag is set and the form is not opened here; otherwise it is shown
                    ' directly.
                    If (gintOnLineStatus And OptGOOnlineDownload.ItemEscolhido) Then
                        gblnShowfrmMonitoraAlarmeWMB101 = True
                    Else
                        frmWMB101_MonitoraStatus.Show()
                    End If
                Else
                    frmWMB101_MonitoraStatus.Focus()

                End If
            ElseIf e.Node.Name = "nMonitoringModbus" Then
                If Not MGE_CheckIsFormOpened("frmmonitoracao") Then
                    If (gintOnLineStatus And OptGOOnlineDownload.ItemEscolhido) Then
                        gblnShowFormMonitoracao = True
                    Else
                        frmmonitoracao.Show()
                    End If
                Else
                    frmmonitoracao.Focus()

                End If
            ElseIf e.Node.Name = "nKMVirtual" Then
                ' The virtual KM node opens the same configuration form as the configuration
                ' branch but uses its own request flag.
                If Not MGE_CheckIsFormOpened("frmWMB101_Config") Then
                    If (gintOnLineStatus And OptGOOnlineDownload.ItemEscolhido) Then
                        gblnShowfrmKMVirtual = True
                    Else
                        frmWMB101_Config.Show()
                    End If
                Else
                    frmWMB101_Config.Focus()
                End If
            ElseIf e.Node.Name = "nGrafico" Then
                If Not MGE_CheckIsFormOpened("frmWMB101_Chart") Then
                    If (gintOnLineStatus And OptGOOnlineDownload.ItemEscolhido) Then
                        gblnShowFormGrafico = True
                    Else
                        frmWMB101_Chart.Show()
                    End If
                Else
                    frmWMB101_Chart.Focus()
                    frmWMB101_Chart.Focus()

                End If
            ElseIf e.Node.Name = "nCommunication" Then
                ' With no download form open, the online dialog is shown modally, and the Go
                ' Online menu and toolbar are adjusted only after that dialog returns.
                If Not MGE_CheckIsFormOpened("frmWMB101_Dwl_Up") Then
                    If (gintOnLineStatus And OptGOOnlineDownload.ItemEscolhido) Then
                        gblnShowfrmWMB101_Dwl_Up = True
                    Else
                        frmOnline.ShowDialog()
                        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                    End If
                Else
                    ' An already open download form is kept during online download; otherwise it
                    ' is closed and the online dialog is opened in its place.
                    If (gintOnLineStatus And OptGOOnlineDownload.ItemEscolhido) Then
                        frmWMB101_Dwl_Up.Focus()
                    Else
                        frmWMB101_Dwl_Up.Close()
                        frmOnline.ShowDialog()
                        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Saves the configuration held in frmWMB101_ConfigR before the selection moves, so edits are
    ''' written out before AfterSelect can reload the controls for another node.
    ''' </summary>
    Private Sub trwWMB101Config_BeforeSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwWMB101Config.BeforeSelect
        If Not (IsNothing(Me.trwWMB101Config.SelectedNode)) Then
            If MGE_CheckIsFormOpened("frmWMB101_ConfigR") Then
                If Not (frmWMB101_ConfigR.FunBlnSalvarConfigDB_WMB101()) Then
                    MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical, Nothing)
                End If
            End If
        End If
    End Sub

    Private Sub trwWMB101Config_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles trwWMB101Config.Click
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Right

        End Select
    End Sub

    ''' <summary>
    ''' The left button repeats the AfterSelect dispatch when the clicked node has the same name as
    ''' the selected one. This lets a click on the current node reopen its form. The right button
    ''' prepares the screen context menu.
    ''' </summary>
    Private Sub trwWMB101Config_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwWMB101Config.NodeMouseClick
        Dim lchkTelaAct As TreeNode
        Dim lchkTelaTelaProperty As TreeNode
        Dim lchkstrpAct As TreeNode
        Dim lchkTelaTelaPropertyCopyPaste As TreeNode
        Dim llngAtualTela As Short
        Dim llngTeleProp As Short
        Dim llngTelaGrafic As Short
        Dim llngTAtualirender As Short
        Dim llngTeleRank As Short
        Dim intCount As Integer

        ' The selection read here is the one current when the click arrives, and the clicked node
        ' comes from the event arguments; the two are compared below.
        lchkTelaAct = Me.trwWMB101Config.SelectedNode
        lchkstrpAct = lchkTelaAct.Parent
        lchkTelaTelaPropertyCopyPaste = e.Node
        lchkTelaTelaProperty = lchkTelaTelaPropertyCopyPaste.Parent
        llngTeleProp = lchkTelaTelaPropertyCopyPaste.Index
        Select Case e.Button
            Case System.Windows.Forms.MouseButtons.Left
                If lchkTelaAct.Name = lchkTelaTelaPropertyCopyPaste.Name Then
                    With frmWMB101_Config
                        ' Root nodes have no parent and are ignored. The branches that follow
                        ' match the clicked node's own name, except the first, which matches its
                        ' parent.
                        If Not IsNothing(lchkTelaTelaProperty) Then
                            If lchkTelaTelaProperty.Name = "nCConfig" Then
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
                                If Not (frmWMB101_ConfigR.FunBlnUpdateControlsWMB101()) Then
                                    MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical, Nothing)
                                End If
                            ElseIf lchkTelaTelaPropertyCopyPaste.Name = "nCConfig" Then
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
                                If Not (frmWMB101_ConfigR.FunBlnUpdateControlsWMB101()) Then
                                    MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical, Nothing)
                                End If
                            ElseIf e.Node.Name = "nVizualizarStatus" Then
                                If Not MGE_CheckIsFormOpened("frmWMB101_MonitoraStatus") Then
                                    If (gintOnLineStatus And OptGOOnlineDownload.ItemEscolhido) Then
                                        gblnShowfrmMonitoraAlarmeWMB101 = True
                                    Else
                                        frmWMB101_MonitoraStatus.Show()
                                    End If
                                Else
                                    frmWMB101_MonitoraStatus.Focus()

                                End If
                            ElseIf lchkTelaTelaPropertyCopyPaste.Name = "nMonitoringModbus" Then
                                If Not MGE_CheckIsFormOpened("frmmonitoracao") Then
                                    If (gintOnLineStatus And OptGOOnlineDownload.ItemEscolhido) Then
                                        gblnShowFormMonitoracao = True
                                    Else
                                        frmmonitoracao.Show()
                                    End If
                                Else
                                    frmmonitoracao.Focus()

                                End If
                            ElseIf lchkTelaTelaPropertyCopyPaste.Name = "nGrafico" Then
                                If Not MGE_CheckIsFormOpened("frmWMB101_Chart") Then
                                    If (gintOnLineStatus And OptGOOnlineDownload.ItemEscolhido) Then
                                        gblnShowFormGrafico = True
                                    Else
                                        frmWMB101_Chart.Show()
                                    End If
                                Else
                                    frmWMB101_Chart.Focus()

                                End If
                            ElseIf lchkTelaTelaPropertyCopyPaste.Name = "nCommunication" Then
                                If Not MGE_CheckIsFormOpened("frmWMB101_Dwl_Up") Then
                                    If (gintOnLineStatus And OptGOOnlineDownload.ItemEscolhido) Then
                                        gblnShowfrmWMB101_Dwl_Up = True
                                    Else
                                        frmOnline.ShowDialog()
                                        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                                    End If
                                Else
                                    If (gintOnLineStatus And OptGOOnlineDownload.ItemEscolhido) Then
                                        frmWMB101_Dwl_Up.Focus()
                                    Else
                                        frmWMB101_Dwl_Up.Close()
                                        frmOnline.ShowDialog()
                                        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)

                                    End If
                                End If
                            End If
                        End If
                    End With

                End If

            ' All five menu items start unchecked and disabled, and each branch below enables only
            ' what applies to the clicked node.
            Case System.Windows.Forms.MouseButtons.Right
                llngTAtualirender = lchkTelaTelaPropertyCopyPaste.Index + 1
                Me.MnuDeletar.Checked = False
                Me.MnuEditar.Checked = False
                Me.MnuNovo.Checked = False
                Me.MnuRun.Checked = False
                Me.mnuParar.Checked = False

                Me.MnuDeletar.Enabled = False
                Me.MnuEditar.Enabled = False
                Me.MnuNovo.Enabled = False
                Me.MnuRun.Enabled = False
                Me.mnuParar.Enabled = False

                ' "nAnima" matches the Animation node and "Tela" matches screen nodes.
                If lchkTelaTelaPropertyCopyPaste.Name.StartsWith("nAnima") Then

                    ' On the Animation node every item is visible but only New is enabled, since a
                    ' screen can only be added there.
                    Call Sub_HabilitaDesabilitaMenuPopUp(True)

                    Me.MnuDeletar.Enabled = False
                    Me.MnuEditar.Enabled = False
                    Me.MnuRun.Enabled = False
                    Me.MnuNovo.Enabled = True
                    Me.mnuParar.Enabled = False

                ElseIf lchkTelaTelaPropertyCopyPaste.Name.StartsWith("Tela") Then
                    ' Selecting the clicked screen node is required because Edit, Delete, Run and
                    ' Stop all act on SelectedNode rather than on the clicked node.
                    Me.trwWMB101Config.SelectedNode = lchkTelaTelaPropertyCopyPaste
                    Call Sub_HabilitaDesabilitaMenuPopUp(True)

                    Me.MnuDeletar.Enabled = True
                    Me.MnuEditar.Enabled = True
                    Me.MnuNovo.Enabled = False
                    ' Run and Stop are only offered while the online status is nonzero, and
                    ' exactly one is enabled according to the stored run flag of the screen at
                    ' this node position.
                    If gintOnLineStatus <> 0 Then
                        If gstrucPropTela(lchkTelaTelaPropertyCopyPaste.Index).run Then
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
                    ' Any other node hides every item, so the menu shows nothing.
                    Call Sub_HabilitaDesabilitaMenuPopUp(False)
                End If
                ' The menu is attached to the form itself, and its items carry the state set
                ' above.
                Me.ContextMenuStrip = MnuWMB101_Animation

        End Select

    End Sub
    ''' <summary>
    ''' Sets Visible on every item of the screen context menu to the given value; enabled states are
    ''' handled separately by the caller.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pblnControl As Boolean)
        Dim llngMnu As Integer

        For llngMnu = 0 To Me.MnuWMB101_Animation.Items.Count - 1
            Me.MnuWMB101_Animation.Items(llngMnu).Visible = pblnControl
        Next llngMnu

    End Sub

    Private Sub MnuWMB101_CopyPaste_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MnuWMB101_Animation.Opening
    End Sub

    ''' <summary>
    ''' Appends a screen at the end of the Animation node, asks for its properties, opens its window
    ''' and inserts a matching TelasDef row.
    ''' </summary>
    Private Sub MnuNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNovo.Click
        Dim lchkTelaAnimation As TreeNode
        Dim lchkstrpAnimation As TreeNode

        If Me.trwWMB101Config.SelectedNode.Name.StartsWith("nAnima") Then
            lchkTelaAnimation = Me.trwWMB101Config.SelectedNode
            lchkstrpAnimation = lchkTelaAnimation.Parent
            Dim llngNumeroIndice As Integer
            Dim lstrNomeTela As String

            ' Não há Numero máximo de Telas por Projeto
            llngNumeroIndice = lchkTelaAnimation.Nodes.Count

            ' Using the child count as the index keeps indices contiguous; with screens 0 to 2
            ' present, the new one gets index 3 and the suggested name "Tela 3".
            lstrNomeTela = GiveNameTela(llngNumeroIndice)
            lchkTelaAnimation.Nodes.Add(lstrNomeTela)
            lchkTelaAnimation.Nodes(llngNumeroIndice).Name = "Tela_" & CStr(llngNumeroIndice)
            lchkTelaAnimation.ExpandAll()
            'Inicializa a Tela.
            ReDim Preserve gstrucPropTela(llngNumeroIndice)
            ' The array entry must exist before the properties dialog opens, because the dialog
            ' receives this index through fintIndex and ginSelectScreeen.
            gstrucPropTela(llngNumeroIndice).sstrNomeTela = lstrNomeTela
            ginSelectScreeen = llngNumeroIndice
            frmScreenPropriedade.txtName.Text = lstrNomeTela
            frmScreenPropriedade.fintIndex = llngNumeroIndice
            ' The dialog is modal, so the window creation and database insert below run only after
            ' it closes.
            frmScreenPropriedade.ShowDialog()

            ' The window title and the inserted Nome are read from the array after the dialog
            ' closes, so any change made to that entry during the dialog is used.
            gstrucPropTela(llngNumeroIndice).frmTela = New frmScreen
            gstrucPropTela(llngNumeroIndice).frmTela.Name = "Tela_" & CStr(llngNumeroIndice)
            gstrucPropTela(llngNumeroIndice).frmTela.Text = gstrucPropTela(llngNumeroIndice).sstrNomeTela
            gstrucPropTela(llngNumeroIndice).frmTela.Show()
            ' Single quotes in the name and comment are doubled so they stay inside the SQL string
            ' literals.
            gdbTrab.Execute("INSERT INTO TelasDef (Indice, Nome, Comentario) VALUES ('" & CStr(llngNumeroIndice) & "','" & _
                                                            Replace(gstrucPropTela(llngNumeroIndice).sstrNomeTela, "'", "''") & "','" & _
                                                            Replace(gstrucPropTela(llngNumeroIndice).sstrDescTela, "'", "''") & "' );")

            ' The modified flag is raised only when a project file is open or has been saved.
            If (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
                Call frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Returns the first name "Tela N" not found in TelasDef, trying N from the given index up to
    ''' 200. For example, if "Tela 3" exists and "Tela 4" does not, a call with 3 returns "Tela 4".
    ''' If every candidate up to 200 is taken, the loop ends without assigning, and the function
    ''' returns Nothing.
    ''' </summary>
    Private Function GiveNameTela(ByVal pintTelaProp As Integer) As String

        Dim lstrSQL As String
        Dim lrecExist As DAO.Recordset
        Dim Cont As Integer

        For Cont = pintTelaProp To 200
            Dim lstrNomeTela As String = "Tela " & CStr(Cont)
            lstrSQL = "SELECT * FROM TelasDef WHERE Nome = '" & lstrNomeTela & "' ; "

            lrecExist = gdbTrab.OpenRecordset(lstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' The recordset is closed on both paths before the next query or before leaving the
            ' loop.
            If lrecExist.EOF Then
                GiveNameTela = lstrNomeTela
                lrecExist.Close()
                Exit For
            Else
                lrecExist.Close()
            End If
        Next
    End Function
    ''' <summary>
    ''' Reopens the properties dialog for the selected screen, then brings its window up and
    ''' rewrites the TelasDef row that has the same Indice.
    ''' </summary>
    Private Sub MnuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditar.Click
        Dim lchkTelaAct As TreeNode
        Dim lchkstrpAct As TreeNode
        Dim llngNumeroIndice As Integer
        Dim i As Integer


        If Me.trwWMB101Config.SelectedNode.Name.StartsWith("Tela") Then
            lchkTelaAct = Me.trwWMB101Config.SelectedNode
            lchkstrpAct = lchkTelaAct.Parent
            ' The node position is used as the array index and as Indice, which relies on the
            ' three staying aligned.
            llngNumeroIndice = lchkTelaAct.Index
            frmScreenPropriedade.txtName.Text = gstrucPropTela(llngNumeroIndice).sstrNomeTela

            frmScreenPropriedade.fintIndex = llngNumeroIndice

            frmScreenPropriedade.ShowDialog()
            ' Unlike New, the selected-screen index is set only after the dialog closes.
            ginSelectScreeen = llngNumeroIndice
            ' The window is looked up by name; if none with that name is open, a fresh frmScreen
            ' replaces the array entry before the title and name are set.
            If Not (MGE_CheckIsFormOpened(gstrucPropTela(llngNumeroIndice).frmTela.Name)) Then
                gstrucPropTela(llngNumeroIndice).frmTela = New frmScreen
                gstrucPropTela(llngNumeroIndice).frmTela.Show()
            Else
                gstrucPropTela(llngNumeroIndice).frmTela.Focus()
            End If

            gstrucPropTela(llngNumeroIndice).frmTela.Text = gstrucPropTela(llngNumeroIndice).sstrNomeTela

            gstrucPropTela(llngNumeroIndice).frmTela.Name = "Tela_" & CStr(llngNumeroIndice)
            ' Indice is written back with its own value, so only Nome and Comentario actually
            ' change for the row that matches.
            gdbTrab.Execute("UPDATE TelasDef SET Indice = '" & CStr(llngNumeroIndice) & "', Nome = '" & Replace(gstrucPropTela(llngNumeroIndice).sstrNomeTela, "'", "''") & "' , Comentario = '" & Replace(gstrucPropTela(llngNumeroIndice).sstrDescTela, "'", "''") & "'  WHERE Indice = " & llngNumeroIndice & "; ")
            If (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
                Call frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Removes the selected screen from the tree, the array and both tables, shifting later screens
    ''' down one index so all three stay contiguous.
    ''' </summary>
    Private Sub MnuDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click
        Dim lchkTelaAct As TreeNode
        Dim llngNumeroIndice As Integer
        Dim i As Short

        If Me.trwWMB101Config.SelectedNode.Name.StartsWith("Tela") Then
            lchkTelaAct = Me.trwWMB101Config.SelectedNode
            llngNumeroIndice = lchkTelaAct.Index

            ' Removing the node first renumbers the sibling node indices, which matches the array
            ' shift that follows.
            lchkTelaAct.Remove()

            'Renomeia as Telas.
            gstrucPropTela(llngNumeroIndice).frmTela.Close()

            ' Copies each later entry one slot down. For example, with four entries and index 1
            ' deleted, entry 2 moves to 1 and entry 3 moves to 2.
            For i = 0 To gstrucPropTela.Length - 1
                If i >= llngNumeroIndice Then
                    If i <> gstrucPropTela.Length - 1 Then
                        gstrucPropTela(i) = gstrucPropTela(i + 1)
                    End If
                End If
            Next i

            ' Shrinks the upper bound to the old length minus two, so the array loses exactly its
            ' now-duplicated last slot.
            ReDim Preserve gstrucPropTela(gstrucPropTela.Length - 2)
            ' Visible screen windows are renamed to their new index so later name lookups in Edit
            ' find them.
            For i = 0 To gstrucPropTela.Length - 1

                gstrucPropTela(i) = gstrucPropTela(i)
                If gstrucPropTela(i).frmTela.Visible Then
                    gstrucPropTela(i).frmTela.Name = "Tela_" & CStr(i)
                End If
            Next i
            ' Both deletes must run before the decrements; otherwise the screen at index+1 would
            ' first be moved onto the deleted index and then removed with it.
            gdbTrab.Execute(" DELETE * FROM TelasDef WHERE Indice = " & llngNumeroIndice & "; ")
            gdbTrab.Execute(" DELETE * FROM  TelaControleDef WHERE IndiceTela = " & llngNumeroIndice & " ; ")
            ' Closes the gap in TelasDef and in the control rows of TelaControleDef, so Indice
            ' again matches the array and node positions.
            gdbTrab.Execute("UPDATE TelasDef SET Indice = Indice - 1 WHERE Indice > " & llngNumeroIndice & "; ")
            gdbTrab.Execute("UPDATE TelaControleDef SET IndiceTela = IndiceTela - 1 WHERE IndiceTela > " & llngNumeroIndice & " ; ")

            If (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
                Call frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the selected screen as running in memory and in TelasDef, then starts the animation.
    ''' The right-click handler has already selected the screen node.
    ''' </summary>
    Private Sub MnuRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRun.Click
        Dim lintTela As Integer

        lintTela = Me.trwWMB101Config.SelectedNode.Index

        gstrucPropTela(lintTela).run = True

        ' -1 is the stored True value for the Run column, and the Stop handler writes 0.
        gdbTrab.Execute("UPDATE TelasDef SET Run = -1 WHERE Indice = " & lintTela & "; ")
        If (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
            Call frmMain.Sub_IndicarMudanca(True)
        End If

        Call Sub_RunAnimation(True)
    End Sub
    ''' <summary>
    ''' Mirrors the Run handler, clearing the run flag in the array and in TelasDef before stopping
    ''' the animation.
    ''' </summary>
    Private Sub mnuParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParar.Click
        Dim lintTela As Integer

        lintTela = Me.trwWMB101Config.SelectedNode.Index

        gstrucPropTela(lintTela).run = False

        gdbTrab.Execute("UPDATE TelasDef SET Run = 0 WHERE Indice = " & lintTela & "; ")
        If (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
            Call frmMain.Sub_IndicarMudanca(True)
        End If
        Call Sub_RunAnimation(False)
    End Sub
End Class
