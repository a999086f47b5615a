' Presents a tree of configuration, status, Modbus monitoring, chart, communication and
' animation-screen entries, and opens or focuses the matching child window when an entry is
' selected. The animation branch is filled from the TelasDef table, and its right-click menu
' creates, edits, deletes, runs and stops screens. Each screen keeps the same number in four
' places, which every handler relies on: its tree child position, its slot in the global
' gstrucPropTela array, its TelasDef.Indice, and the "Tela_" suffix of its node and window names.
' The menu handlers act on the node saved in ftrwNodeMenu, so a right-click on a node must come
' before any of them.
Option Compare Text
Imports DAO
Imports Garravel.Mod_General
Public Class frmWUI101_Explorer

    ''' <summary>
    ''' Node that was right-clicked last, set in NodeMouseClick and read by every context-menu Click
    ''' handler; it stays Nothing until the first right-click.
    ''' </summary>
    Private ftrwNodeMenu As TreeNode

    Private Sub frmWUI101_Explorer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Same call as the one in Load, with both boolean pairs swapped, so closing the explorer
        ' reverses the configuration menu and toolbar adjustment made on load.
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False)

    End Sub

    Private Sub frmWUI101_Explorer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim nNode As TreeNode
        Dim nNodes As Integer

        'expand the nodes
        Me.trwWUI101Config.ExpandAll()

        nNode = trwWUI101Config.Nodes(0)
        nNodes = nNode.GetNodeCount(True)

        ' Setting SelectedNode raises BeforeSelect and AfterSelect, so the first child of the root
        ' is handled like a user selection before the config form is shown below.
        trwWUI101Config.SelectedNode = trwWUI101Config.Nodes(0).Nodes(0)

        If Not MGE_CheckIsFormOpened("frmWUI101_Config") Then
            frmWUI101_Config.Show()
        Else
            frmWUI101_Config.Focus()
        End If
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)

        If gintOnLineStatus > 0 Then
            gintOnLineStatus = gintOnLineStatus Or 2048
        Else
            gintOnLineStatus = gintOnLineStatus And Not 2048
        End If

        ' Find returns an array of matches searched through all levels; only the first match is
        ' used as the animation branch.
        Dim lc As Object = trwWUI101Config.Nodes.Find("nAnimation", True)
        Dim tnAnimation As TreeNode

        tnAnimation = lc(0)

        If Not IsNothing(tnAnimation) Then

            Dim sstrSel_TelasDef As String

            sstrSel_TelasDef = "SELECT * FROM TelasDef Order by Indice ASC ;"
            Dim rs As DAO.Recordset = gdbTrab.OpenRecordset(sstrSel_TelasDef, DAO.RecordsetTypeEnum.dbOpenDynaset)
            With rs
                If Not .EOF Then
                    Dim sstrNomeTela As String

                    'Ler as telas ja existentes
                    Do While Not .EOF
                        ' Indice values are read in ascending order and are expected to run 0, 1,
                        ' 2… without gaps, so each new child lands at position Indice; rows 0 and
                        ' 1 give children named "Tela_0" and "Tela_1".
                        sstrNomeTela = .Fields("Nome").Value

                        Dim lintIndex As Integer = .Fields("Indice").Value

                        DirectCast(tnAnimation, TreeNode).Nodes.Add(sstrNomeTela)

                        DirectCast(tnAnimation, TreeNode).Nodes(lintIndex).Name = "Tela_" & lintIndex

                        .MoveNext()
                    Loop

                End If
                .Close()
            End With

            DirectCast(tnAnimation, TreeNode).ExpandAll()
        End If

        ' Rebuilds the screen array from the same table, so tree positions and array slots line up
        ' from the start.
        Call Sub_AtualizaArray()
    End Sub

#Region "Animation Explorer"
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Constructing this form also makes frmMain, its MDI parent, visible.
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub

#Region "Functions Animation Explorer"

    Private Sub trwWUI101Config_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trwWUI101Config.AfterSelect

        Dim nParent As TreeNode
        Dim Retorno As Boolean = False
        Dim AlguemNaoFoiAtualizado As Boolean = False

        ' Selecting a root node leaves nParent as Nothing, so none of the branches below run for
        ' it.
        Dim intNode As Short = e.Node.Index
        nParent = e.Node.Parent

        If Not IsNothing(nParent) Then
            ' Option Compare Text makes these string "=" tests case-insensitive; StartsWith
            ' elsewhere is a .NET method and is not affected by it.
            If nParent.Name = "nCConfig" Then

                If Not MGE_CheckIsFormOpened("frmWUI101_Config") Then
                    frmWUI101_Config.Show()
                Else
                    frmWUI101_Config.Focus()
                End If


                ' Runs for a child of nCConfig and for nCConfig itself; a False result is
                ' remembered so that an upload in progress can be rolled back below.
                Retorno = frmWUI101_Config.FunBlnUpdateControlsWUI101()
                If Not Retorno Then
                    MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                    AlguemNaoFoiAtualizado = True
                End If
            ElseIf e.Node.Name = "nCConfig" Then
                If Not MGE_CheckIsFormOpened("frmWUI101_Config") Then
                    frmWUI101_Config.Show()
                Else
                    frmWUI101_Config.Focus()
                End If

                Retorno = frmWUI101_Config.FunBlnUpdateControlsWUI101()
                If Not Retorno Then
                    MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                    AlguemNaoFoiAtualizado = True
                End If
            ElseIf e.Node.Name = "nVizualizarStatus" Then
                If Not MGE_CheckIsFormOpened("frmWUI101_MonitoraStatus") Then
                    ' When bit 1 of gintOnLineStatus is set, the form is not shown here; only the
                    ' global request flag is raised.
                    If gintOnLineStatus And 1 Then
                        gblnShowfrmMonitoraAlarmeWUI101 = True
                    Else
                        frmWUI101_MonitoraStatus.Show()
                    End If
                Else
                    frmWUI101_MonitoraStatus.Focus()
                End If
            ElseIf e.Node.Name = "nMonitoringModbus" Then
                If Not MGE_CheckIsFormOpened("frmmonitoracao") Then
                    If gintOnLineStatus And 1 Then
                        gblnShowFormMonitoracao = True
                    Else
                        frmmonitoracao.Show()
                    End If
                Else
                    frmmonitoracao.Focus()
                End If

            ElseIf e.Node.Name = "nGrafico" Then
                If Not MGE_CheckIsFormOpened("frmWUI101_Chart") Then
                    If gintOnLineStatus And 1 Then
                        gblnShowFormGrafico = True
                    Else
                        frmWUI101_Chart.Show()
                    End If
                Else
                    frmWUI101_Chart.Focus()
                End If

            ElseIf e.Node.Name = "nCommunication" Then
                'abrir o formulario de comunicação
                If Not MGE_CheckIsFormOpened("frmWUI101_Dwl_Up") Then
                    If gintOnLineStatus And 1 Then
                        gblnShowfrmWUI101_Dwl_Up = True
                    Else
                        ' Offline with no transfer window open, the online dialog is shown modally
                        ' and the online menu and toolbar are adjusted after it closes.
                        frmOnline.ShowDialog()
                        frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                    End If
                Else
                    If gintOnLineStatus And 1 Then
                        frmWUI101_Dwl_Up.Focus()
                    Else
                        ' Offline with a transfer window already open, that window is closed
                        ' before the online dialog is shown, so the two are never open together.
                        frmWUI101_Dwl_Up.Close()
                        frmOnline.ShowDialog()
                        frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                    End If
                End If
            End If
        End If
        'Caso o usuario pular fora e sair desta tela, deve considerar se os dados de upload são desprezados.
        If gblnUploading And AlguemNaoFoiAtualizado Then

            MsgBox("Os dados de upload serão descartados. O Garravel irá usar a configuração anterior como referência.", MsgBoxStyle.Information)

            Dim lintIDEquip As Integer = 0
            Dim lstrNome As String = String.Empty
            Call Sub_GetIDandNomeEqui(lintIDEquip, lstrNome)
            ' Order matters: the current "_Config" table is deleted before the "_Config_Atual"
            ' copy is written under that name, and the "_Atual" table is removed only after the
            ' copy.
            Call ModSub_DeletaTabela(gdbTrab, lstrNome & "_Config")
            Call ModSub_CopiaTabela(lstrNome & "_Config_Atual", gdbTrab, gdbTrab, gstrAppPathDB, "Trab.mdb", lstrNome & "_Config")
            Call ModSub_DeletaTabela(gdbTrab, lstrNome & "_Config_Atual")

            ' Clearing every status bit before going offline makes later "And 1" checks take the
            ' offline paths.
            gintOnLineStatus = 0
            Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, False, frmMain._tbToolBar_Online, Nothing, Nothing, False)
            Call frmMain.sub_GoOffline()
            gblnStopLooking = False
        End If
    End Sub

    ''' <summary>
    ''' Fills gstrucPropTela from TelasDef, sizing it to the highest Indice read; rows 0, 1 and 2
    ''' give a three-element array whose slot numbers match the tree child positions.
    ''' </summary>
    Private Sub Sub_AtualizaArray()
        ' Erase empties the array first, so rows removed from the table do not leave stale slots
        ' behind.
        Erase gstrucPropTela
        Dim sstrSQL As String
        sstrSQL = "SELECT * FROM TelasDef Order by Indice ASC ;"
        Dim rs As DAO.Recordset = gdbTrab.OpenRecordset(sstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        With rs
            If Not .EOF Then
                Dim sstrNomeTela As String, lintIndex As Integer
                Dim sstrDesc As String
                Dim sInRun As Boolean

                'Ler as telas ja existentes
                Do While Not .EOF
                    sstrNomeTela = .Fields("Nome").Value

                    lintIndex = .Fields("Indice").Value
                    sstrDesc = .Fields("Comentario").Value
                    sInRun = .Fields("Run").Value

                    ReDim Preserve gstrucPropTela(lintIndex)
                    ' Each slot starts with the shared frmScreen default instance; MnuNovo and
                    ' MnuEditar give screens their own frmScreen instance.
                    gstrucPropTela(lintIndex).frmTela = frmScreen
                    gstrucPropTela(lintIndex).sstrNomeTela = sstrNomeTela
                    gstrucPropTela(lintIndex).sstrDescTela = sstrDesc
                    gstrucPropTela(lintIndex).run = sInRun

                    .MoveNext()

                Loop

            End If
            .Close()
        End With

    End Sub

    ''' <summary>
    ''' Runs before the selection moves, so the config form saves its data to the database before
    ''' AfterSelect refreshes it for the new node.
    ''' </summary>
    Private Sub trwWUI101Config_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwWUI101Config.BeforeSelect
        Dim ltrwNode As TreeNode

        ' SelectedNode is still the node being left here; before the first selection it is Nothing
        ' and nothing is saved.
        ltrwNode = trwWUI101Config.SelectedNode

        If IsNothing(ltrwNode) Then
            Exit Sub
        End If

        If MGE_CheckIsFormOpened("frmWUI101_Config") Then
            Dim Retorno As Boolean = frmWUI101_Config.FunBlnSalvarConfigDB_WUI101()
            If Not Retorno Then
                MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)
            End If
        End If
    End Sub

    Private Sub trwWUI101Config_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwWUI101Config.NodeMouseClick
        Dim ltrwNodeSelected As TreeNode
        Dim ltrwNodeSelectedParent As TreeNode

        ltrwNodeSelected = trwWUI101Config.SelectedNode
        ltrwNodeSelectedParent = ltrwNodeSelected.Parent

        Dim ltrwNodeClick As TreeNode
        Dim ltrwNodeClickParent As TreeNode
        ltrwNodeClick = e.Node
        ltrwNodeClickParent = ltrwNodeClick.Parent

        Dim intNode As Short = ltrwNodeClick.Index
        Dim Retorno As Boolean = 0

        If e.Button = System.Windows.Forms.MouseButtons.Left Then

            ' A left click is handled only when the clicked node has the same name as the selected
            ' node; any other click returns here.
            If Not (ltrwNodeSelected.Name = ltrwNodeClick.Name) Then
                Exit Sub
            End If

            With frmWUI101_Config

                If Not IsNothing(ltrwNodeClickParent) Then
                    If ltrwNodeClickParent.Name = "nCConfig" Then
                        If Not MGE_CheckIsFormOpened("frmWUI101_Config") Then
                            frmWUI101_Config.Show()
                        Else
                            frmWUI101_Config.Focus()
                        End If
                        Retorno = frmWUI101_Config.FunBlnUpdateControlsWUI101()
                        If Not Retorno Then
                            MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                        End If
                    ElseIf ltrwNodeClick.Name = "nCConfig" Then
                        If Not MGE_CheckIsFormOpened("frmWUI101_Config") Then
                            frmWUI101_Config.Show()
                        Else
                            frmWUI101_Config.Focus()
                        End If
                        Retorno = frmWUI101_Config.FunBlnUpdateControlsWUI101()
                        If Not Retorno Then
                            MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                        End If
                    ElseIf e.Node.Name = "nVizualizarStatus" Then
                        If Not MGE_CheckIsFormOpened("frmWUI101_MonitoraStatus") Then
                            If gintOnLineStatus And 1 Then
                                gblnShowfrmMonitoraAlarmeWUI101 = True
                            Else
                                frmWUI101_MonitoraStatus.Show()
                            End If
                        Else
                            frmWUI101_MonitoraStatus.Focus()
                        End If
                    ElseIf ltrwNodeClick.Name = "nMonitoringModbus" Then
                        If Not MGE_CheckIsFormOpened("frmmonitoracao") Then
                            If gintOnLineStatus And 1 Then
                                gblnShowFormMonitoracao = True
                            Else
                                frmmonitoracao.Show()
                            End If
                        Else
                            frmmonitoracao.Focus()
                        End If

                    ElseIf ltrwNodeClick.Name = "nGrafico" Then
                        If Not MGE_CheckIsFormOpened("frmWUI101_Chart") Then
                            If gintOnLineStatus And 1 Then
                                gblnShowFormGrafico = True
                            Else
                                frmWUI101_Chart.Show()
                            End If
                        Else
                            frmWUI101_Chart.Focus()
                        End If

                    ElseIf ltrwNodeClick.Name = "nCommunication" Then
                    End If
                End If
            End With

        ElseIf e.Button = System.Windows.Forms.MouseButtons.Right Then

            ' Saved for the menu Click handlers, which run after this handler has returned.
            ftrwNodeMenu = ltrwNodeClick
            Dim lintIndexProp As Short = ltrwNodeClick.Index
            ' lintIndexProp is not used after this point.
            lintIndexProp = lintIndexProp + 1

            ' All items are unchecked and disabled first, so each branch below only has to enable
            ' what applies to it.
            MnuDeletar.Checked = False
            MnuEditar.Checked = False
            MnuNovo.Checked = False
            MnuRun.Checked = False
            mnuParar.Checked = False

            'Habilita ou desabilita os itens do menu
            MnuDeletar.Enabled = False
            MnuEditar.Enabled = False
            MnuNovo.Enabled = False
            MnuRun.Enabled = False
            mnuParar.Enabled = False
            ' On the animation node all menu items are made visible, with only "Nova Tela"
            ' enabled. On other non-screen nodes every item is hidden.
            If (ltrwNodeClick.Name.StartsWith("nAnima")) Then
                Call Sub_HabilitaDesabilitaMenuPopUp(True)
                MnuDeletar.Enabled = False
                MnuEditar.Enabled = False
                MnuRun.Enabled = False
                MnuNovo.Enabled = True
                mnuParar.Enabled = False
            ElseIf (ltrwNodeClick.Name.StartsWith("Tela")) Then
                ' A right-click on a screen also selects it, which raises BeforeSelect and
                ' AfterSelect for that node.
                trwWUI101Config.SelectedNode = ltrwNodeClick
                Call Sub_HabilitaDesabilitaMenuPopUp(True)
                MnuDeletar.Enabled = True
                MnuEditar.Enabled = True
                MnuNovo.Enabled = False
                ' Run and Stop are offered only while gintOnLineStatus is nonzero, and only one of
                ' them at a time, chosen by the screen's run flag in the array slot at the node's
                ' position.
                If gintOnLineStatus <> 0 Then
                    If gstrucPropTela(ltrwNodeClick.Index).run Then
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
                Call Sub_HabilitaDesabilitaMenuPopUp(False)
            End If

            ' The menu is attached to the whole form, so it stays assigned after this click.
            Me.ContextMenuStrip = MnuWMB101_Animation
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides every item of the animation context menu at once; enabling is left to the
    ''' caller.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pblnControl As Boolean)

        Dim intLoop As Integer = 0
        For intLoop = 0 To MnuWMB101_Animation.Items.Count - 1
            MnuWMB101_Animation.Items(intLoop).Visible = pblnControl
        Next

    End Sub

    Private Sub MnuNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNovo.Click
        Dim nNodeParent As TreeNode
        Dim ltrwNodeSelected As TreeNode

        ltrwNodeSelected = ftrwNodeMenu
        If ltrwNodeSelected.Name.StartsWith("nAnima") Then
            nNodeParent = ltrwNodeSelected.Parent
            ' The current child count is the next free position, so a branch with three screens
            ' gives the new screen position 3, node name "Tela_3" and array slot 3.
            Dim Contador As Integer = ltrwNodeSelected.Nodes.Count
            Dim NomeTela As String = GiveNameTela(Contador)
            ltrwNodeSelected.Nodes.Add(NomeTela)
            ltrwNodeSelected.Nodes(Contador).Name = "Tela_" & Contador
            ltrwNodeSelected.ExpandAll()

            ' ReDim Preserve keeps the existing entries and adds the new slot at the end.
            ReDim Preserve gstrucPropTela(Contador)
            gstrucPropTela(Contador).sstrNomeTela = NomeTela
            ginSelectScreeen = Contador
            frmScreenPropriedade.txtName.Text = NomeTela
            frmScreenPropriedade.fintIndex = Contador
            ' The dialog is modal, and the window title below is read from the array slot only
            ' after it closes.
            frmScreenPropriedade.ShowDialog()

            gstrucPropTela(Contador).frmTela = New frmScreen()
            gstrucPropTela(Contador).frmTela.Name = "Tela_" & Contador
            gstrucPropTela(Contador).frmTela.Text = gstrucPropTela(Contador).sstrNomeTela
            gstrucPropTela(Contador).frmTela.Show()

            ' Single quotes in the name and comment are doubled, so they are stored literally
            ' inside the quoted SQL values.
            gdbTrab.Execute("INSERT INTO TelasDef (Indice, Nome, Comentario) VALUES ('" & Contador & "','" & Replace(gstrucPropTela(Contador).sstrNomeTela, "'", "''") & "','" & Replace(gstrucPropTela(Contador).sstrDescTela, "'", "''") & "' );")

            ' The change mark is raised only when a file is open or has been saved.
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                Call frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the first "Tela N" name not already in TelasDef, starting with N equal to the given
    ''' position; with position 3 and "Tela 3" taken, the result is "Tela 4".
    ''' </summary>
    Private Function GiveNameTela(ByVal pintTelaProp As Integer) As String
        For index As Integer = pintTelaProp To 200
            Dim NomeTela As String = "Tela " & CStr(index)
            Dim sstrSQL As String
            sstrSQL = "SELECT * FROM TelasDef WHERE Nome = '" & NomeTela & "' ; "

            Dim rs As DAO.Recordset = gdbTrab.OpenRecordset(sstrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            With rs
                ' A match means the name is taken and the loop tries the next number; if every
                ' name up to "Tela 200" is taken, the loop ends without an assignment and the
                ' function returns Nothing.
                If Not .EOF Then
                Else
                    GiveNameTela = NomeTela
                    .Close()
                    Exit For
                End If
                .Close()
            End With
        Next
    End Function

    Private Sub MnuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditar.Click

        Dim nNodeParent As TreeNode
        Dim ltrwNodeSelected As TreeNode

        ltrwNodeSelected = ftrwNodeMenu
        If ltrwNodeSelected.Name.StartsWith("Tela") Then
            nNodeParent = ltrwNodeSelected.Parent
            ' The node position is also the array slot and the TelasDef.Indice of the screen.
            Dim Contador As Integer = ltrwNodeSelected.Index
            frmScreenPropriedade.txtName.Text = gstrucPropTela(Contador).sstrNomeTela
            frmScreenPropriedade.fintIndex = Contador
            frmScreenPropriedade.ShowDialog()

            ginSelectScreeen = Contador
            ' A screen window that is no longer open is recreated; an open one is brought to the
            ' front.
            If Not MGE_CheckIsFormOpened(gstrucPropTela(Contador).frmTela.Name) Then
                gstrucPropTela(Contador).frmTela = New frmScreen()
                gstrucPropTela(Contador).frmTela.Show()
            Else
                gstrucPropTela(Contador).frmTela.Focus()
            End If
            gstrucPropTela(Contador).frmTela.Text = gstrucPropTela(Contador).sstrNomeTela
            ' The name is set again on every edit, so it follows the screen's current position.
            gstrucPropTela(Contador).frmTela.Name = "Tela_" & Contador

            ' Only the row whose Indice equals the position is changed, and Indice is written back
            ' with the same value.
            gdbTrab.Execute("UPDATE TelasDef SET Indice = '" & Contador & "', Nome = '" & Replace(gstrucPropTela(Contador).sstrNomeTela, "'", "''") & "' , Comentario = '" & Replace(gstrucPropTela(Contador).sstrDescTela, "'", "''") & "'  WHERE Indice = " & Contador & "; ")

            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                Call frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub

    Private Sub MnuDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click

        Dim ltrwNodeSelected As TreeNode

        ltrwNodeSelected = ftrwNodeMenu
        If ltrwNodeSelected.Name.StartsWith("Tela") Then
            Dim intIndex As Integer = ltrwNodeSelected.Index
            ' Removing the node moves every later sibling down by one position, which the array
            ' and table updates below repeat.
            ltrwNodeSelected.Remove()

            gstrucPropTela(intIndex).frmTela.Close()
            ' tmpArray refers to the same array, not a copy, and the loop reads index + 1 before
            ' that slot is overwritten; deleting slot 1 of [A, B, C, D] gives [A, C, D, D].
            Dim tmpArray As Object = gstrucPropTela
            Dim tmp As Short
            'Reorganização do gstrucPropTela 
            For index As Short = 0 To gstrucPropTela.Length - 1
                If index < intIndex Then
                    Continue For
                Else
                    If index <> gstrucPropTela.Length - 1 Then
                        gstrucPropTela(index) = tmpArray(index + 1)
                    End If
                End If
            Next

            tmpArray = gstrucPropTela
            ' Length minus 2 is the new upper bound, so the four slots above are cut to the three
            ' slots [A, C, D].
            tmp = tmpArray.Length - 2
            Erase gstrucPropTela
            ReDim gstrucPropTela(tmp)
            For index As Short = 0 To gstrucPropTela.Length - 1
                gstrucPropTela(index) = tmpArray(index)
                If Not gstrucPropTela(index).frmTela Is Nothing Then
                    ' Screen windows, closed ones included, are renamed to their new position so
                    ' their Name stays "Tela_" plus their index.
                    gstrucPropTela(index).frmTela.Name = "Tela_" & index
                End If
            Next
            tmpArray = Nothing

            ' The row and its controls are deleted before the higher indices are lowered; doing it
            ' the other way round would move the next screen onto the deleted number and delete it
            ' too.
            gdbTrab.Execute(" DELETE * FROM TelasDef WHERE Indice = " & intIndex & "; ")
            gdbTrab.Execute(" DELETE * FROM  TelaControleDef WHERE IndiceTela = " & intIndex & " ; ")

            ' Lowering every higher Indice by one keeps the table numbers gapless and equal to the
            ' new tree positions.
            gdbTrab.Execute("UPDATE TelasDef SET Indice = Indice - 1 WHERE Indice > " & intIndex & "; ")
            gdbTrab.Execute("UPDATE TelaControleDef SET IndiceTela = IndiceTela - 1 WHERE IndiceTela > " & intIndex & " ; ")

            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                Call frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub

    Private Sub MnuRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRun.Click
        Dim ltrwNodeSelected As TreeNode
        ltrwNodeSelected = ftrwNodeMenu
        ' The screen comes from the right-clicked node, and its position selects both the array
        ' slot and the table row.
        Dim intIndex As Integer = ltrwNodeSelected.Index
        gstrucPropTela(intIndex).run = True
        ' -1 is the value written for True in the Run field; the Stop handler writes 0.
        gdbTrab.Execute("UPDATE TelasDef SET Run = -1 WHERE Indice = " & intIndex & "; ")
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            Call frmMain.Sub_IndicarMudanca(True)
        End If
        ' The run flag is set in memory and in the table before the animation is started.
        Call Sub_RunAnimation(True)
    End Sub

    Private Sub mnuParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParar.Click
        Dim ltrwNodeSelected As TreeNode
        ltrwNodeSelected = ftrwNodeMenu
        Dim intIndex As Integer = ltrwNodeSelected.Index
        ' Mirrors the Run handler: the flag is cleared in memory and in the table before the
        ' animation is stopped.
        gstrucPropTela(intIndex).run = False
        gdbTrab.Execute("UPDATE TelasDef SET Run = 0 WHERE Indice = " & intIndex & "; ")
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            Call frmMain.Sub_IndicarMudanca(True)
        End If
        Call Sub_RunAnimation(False)
    End Sub

#End Region

#End Region

End Class
