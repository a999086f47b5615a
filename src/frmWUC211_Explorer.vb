' Shows a tree explorer for one equipment entry. Its nodes open that entry's configuration,
' status, monitoring, chart and communication windows, and the explorer manages a list of screens
' (Tela nodes) under the nAnimation node. Screens live in four places that must stay aligned by
' position: the child nodes under nAnimation, the global gstrucPropTela array, TelasDef rows by
' Indice and TelaControleDef rows by IndiceTela. Load builds the tree children from TelasDef, then
' Sub_AtualizaArray rebuilds the array from the same query, and the popup menu handlers add, edit,
' delete, start or stop screens while keeping all four in step. Changing the selection first saves
' the open configuration form (BeforeSelect), then routes to the matching window (AfterSelect),
' and rolls back an upload's configuration tables if the refresh fails.
Option Compare Text
Option Strict Off
Option Explicit On
Imports Garravel.Mod_General
Imports Garravel.Mod_Comm
Imports Garravel.Mod_DataBase
Imports Microsoft.VisualBasic.Compatibility


Public Class frmWUC211_Explorer
    ''' <summary>
    ''' Reverses the menu and toolbar adjustment made at the end of Load, passing the opposite pair
    ''' of flags (True, False instead of False, True) for the configuration menu and toolbar button.
    ''' </summary>
    Private Sub frmWUC211_Explorer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False)

    End Sub
    Private Sub frmWUC211_Explorer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim intIdEquip As Integer
        Dim contador As Integer
        Dim strNomeEquip As String = String.Empty
        ' Fills intIdEquip and strNomeEquip by reference; the name becomes both the window caption
        ' and the text of the root node keyed "WUC211".
        Call Sub_GetIDandNomeEqui(intIdEquip, strNomeEquip)
        Me.Text = strNomeEquip & " Explorer"
        trwWUC211Config.Nodes.Item("WUC211").Text = strNomeEquip
        trwWUC211Config.ExpandAll()
        With trwWUC211Config.Nodes(0)
            contador = .GetNodeCount(True)
        End With
        ' Setting SelectedNode raises BeforeSelect and AfterSelect, so the first child of the
        ' first root node is routed as if clicked before the configuration form is shown below.
        trwWUC211Config.SelectedNode = trwWUC211Config.Nodes(0).Nodes(0)

        ' Opens the configuration form next to the explorer, or brings it forward if it is already
        ' open.
        If MGE_CheckIsFormOpened("frmWUC211_Config") = False Then

            frmWUC211_Config.Show()
        Else
            frmWUC211_Config.Focus()
        End If
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)


        ' Sets the 4096 bit when the status is positive and clears it otherwise; for example 1
        ' becomes 4097, while 0 stays 0.
        If gintOnLineStatus > 0 Then
            gintOnLineStatus = gintOnLineStatus Or 4096
        Else
            gintOnLineStatus = gintOnLineStatus And Not 4096

        End If
        ''''''''''''''''''''''''''''''''''''''''''''''''''
        ''''''''''''''''''''''''''''''''''''''''''''''''''
        'Criar Telas animadas dinamicamente na janela Explorer
        ''''''''''''''''''''''''''''''''''''''''''''''''''
        ''''''''''''''''''''''''''''''''''''''''''''''''''

        '
        '  encontrando o nó correto
        '
        Dim nodeWUC211Animation As Object = trwWUC211Config.Nodes.Find("nAnimation", True)
        ' Takes the first match of the recursive search for the node named nAnimation; every
        ' screen node is appended under it.
        Dim Root As TreeNode = nodeWUC211Animation(0)

        If Not IsNothing(Root) Then


            ' Rows come ordered by Indice so that nodes are appended in index order.
            Dim ProtWUC211 As String = "SELECT * FROM TelasDef Order by Indice ASC ;"
            Dim ProtWUC211RS As DAO.Recordset = gdbTrab.OpenRecordset(ProtWUC211, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If Not ProtWUC211RS.EOF Then
                Do Until ProtWUC211RS.EOF

                    Dim strTela As String
                    Dim indice As Integer
                    strTela = ProtWUC211RS("Nome").Value
                    indice = ProtWUC211RS("Indice").Value
                    ' Add appends at the end, so Root.Nodes(indice) is the node just added only
                    ' while Indice runs 0, 1, 2… without gaps and Root starts empty; the "Tela_"
                    ' prefix is what the popup menu tests with StartsWith("Tela").
                    Root.Nodes.Add(strTela)
                    Root.Nodes(indice).Name = ("Tela_" & indice)
                    ProtWUC211RS.MoveNext()
                Loop
            End If
            ProtWUC211RS.Close()
            Root.ExpandAll()
        End If
        ' Rebuilds gstrucPropTela from the same TelasDef rows, so each array slot matches the tree
        ' child at the same position.
        Call Sub_AtualizaArray()
    End Sub
    ''' <summary>
    ''' Makes the explorer a child window of frmMain and shows the main form's default instance.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub
    ''' <summary>
    ''' Routes the newly selected node to its window by node name. A child of nCConfig, or nCConfig
    ''' itself, shows or focuses the config form and reloads its controls, and a failed reload sets
    ''' blnErro for the rollback at the end.
    ''' </summary>
    Private Sub trwWUC211Config_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trwWUC211Config.AfterSelect

        Dim sindice As Short = e.Node.Index
        Dim objParentNode As TreeNode = e.Node.Parent
        Dim blnRetorno As Boolean = False
        Dim blnErro As Boolean = False

        If Not IsNothing(objParentNode) Then
            If objParentNode.Name = "nCConfig" Then


                If MGE_CheckIsFormOpened("frmWUC211_Config") = False Then
                    frmWUC211_Config.Show()
                Else
                    frmWUC211_Config.Focus()
                End If
                ' The reload runs after Show or Focus, so the form exists before its controls are
                ' filled.
                blnRetorno = frmWUC211_Config.FunBlnUpdateControlsWUC211()

                If blnRetorno = False Then
                    MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                    blnErro = True
                End If

            End If
        Else
            If e.Node.Name = "nCConfig" Then


                If MGE_CheckIsFormOpened("frmWUC211_Config") = False Then
                    frmWUC211_Config.Show()
                Else
                    frmWUC211_Config.Focus()
                End If

                blnRetorno = frmWUC211_Config.FunBlnUpdateControlsWUC211()

                If blnRetorno = False Then
                    MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                    blnErro = True
                End If

            ElseIf e.Node.Name = "nVizualizarStatus" Then

                If MGE_CheckIsFormOpened("frmWUC211_MonitoraStatus") = False Then
                    ' When bit 1 of gintOnLineStatus is set the form is not shown here; only the
                    ' matching global flag is raised. The same pattern repeats for the monitoring
                    ' and chart nodes.
                    If gintOnLineStatus And 1 Then
                        gblnShowfrmMonitoraAlarmeWUC211 = True
                    Else
                        frmWUC211_MonitoraStatus.Show()
                    End If
                Else
                    frmWUC211_MonitoraStatus.Focus()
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

                If MGE_CheckIsFormOpened("frmWUC211_Chart") = False Then
                    If gintOnLineStatus And 1 Then
                        gblnShowFormGrafico = True
                    Else
                        frmWUC211_Chart.Show()
                    End If
                Else
                    frmWUC211_Chart.Focus()
                End If
            ElseIf e.Node.Name = "nCommunication" Then

                ' When bit 1 is clear the modal frmOnline dialog runs and the online menu and
                ' toolbar are adjusted afterwards; an already open frmWUC211_Dwl_Up is focused
                ' when bit 1 is set and closed before the dialog otherwise.
                If MGE_CheckIsFormOpened("frmWUC211_Dwl_Up") = False Then
                    If gintOnLineStatus And 1 Then
                        gblnShowfrmWUC211_Dwl_Up = True
                    Else

                        frmOnline.ShowDialog()

                        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)

                    End If
                Else
                    If gintOnLineStatus And 1 Then
                        frmWUC211_Dwl_Up.Focus()
                    Else
                        frmWUC211_Dwl_Up.Close()
                        frmOnline.ShowDialog()

                        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                    End If
                End If

            End If
        End If
        ' Runs only when an upload is in progress and reloading the config controls failed above;
        ' the three table steps restore the previous configuration.
        If gblnUploading = True And blnErro = True Then
            MsgBox("Os dados de upload serão descartados. O Garravel irá usar a configuração anterior como referência.", MsgBoxStyle.Information)
            Dim intIdEquip As Integer
            Dim strNomeEquip As String = String.Empty

            ' The equipment name builds the table names, e.g. a name X gives X_Config and
            ' X_Config_Atual. The live table is dropped before the copy recreates it under that
            ' name, and _Config_Atual is dropped only after its rows are copied.
            Call Sub_GetIDandNomeEqui(intIdEquip, strNomeEquip)
            '1 Deletar tabela WMB101_Config
            Call ModSub_DeletaTabela(gdbTrab, strNomeEquip & "_Config")
            '2 renomear tabela "WMB101_Config_Atual" para "WMB101_Config"
            Call ModSub_CopiaTabela(strNomeEquip & "_Config_Atual", gdbTrab, gdbTrab, gstrAppPathDB, "Trab.mdb", strNomeEquip & "_Config")
            '3 Deletar tabela "WMB101_Config_Atual"
            Call ModSub_DeletaTabela(gdbTrab, strNomeEquip & "_Config_Atual")

            ' Clearing the whole status word ends online mode before the toolbar is reset and
            ' frmMain goes offline.
            gintOnLineStatus = 0

            Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, False, frmMain._tbToolBar_Online, Nothing, Nothing, False)
            Call frmMain.sub_GoOffline()
            gblnStopLooking = False

        End If


    End Sub
    ''' <summary>
    ''' Each TelasDef row grows the array with ReDim Preserve up to its Indice, so the final length
    ''' is the largest Indice plus one; rows 0, 1, 2 give three slots, and any slot with no row
    ''' keeps default values.
    ''' </summary>
    Private Sub Sub_AtualizaArray()

        ' Clearing first drops slots left from an earlier load, so the array never keeps more
        ' entries than the table has indices.
        gstrucPropTela = Nothing

        Dim ProtWUC211 As String = "SELECT * FROM TelasDef Order by Indice ASC ;"
        Dim ProtWUC211RS As DAO.Recordset = gdbTrab.OpenRecordset(ProtWUC211, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not ProtWUC211RS.EOF Then
            Do Until ProtWUC211RS.EOF

                Dim strTela As String
                Dim indice As Integer
                Dim strComentario As String
                Dim blnRun As Boolean
                strTela = ProtWUC211RS("Nome").Value
                indice = ProtWUC211RS("Indice").Value
                strComentario = ProtWUC211RS("Comentario").Value
                blnRun = ProtWUC211RS("Run").Value
                ReDim Preserve gstrucPropTela(indice)
                ' Each slot points at frmScreen's default instance until MnuNovo or MnuEditar
                ' stores a new frmScreen there.
                gstrucPropTela(indice).frmTela = frmScreen
                gstrucPropTela(indice).sstrNomeTela = strTela
                gstrucPropTela(indice).sstrDescTela = strComentario
                gstrucPropTela(indice).run = blnRun
                ProtWUC211RS.MoveNext()
            Loop
        End If
        ProtWUC211RS.Close()
    End Sub
    ''' <summary>
    ''' Before the selection moves, saves the open configuration form's data so edits made under the
    ''' current node are kept. Nothing is saved when no node is selected yet, and a failed save is
    ''' only reported; the selection change still goes ahead.
    ''' </summary>
    Private Sub trwWUC211Config_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwWUC211Config.BeforeSelect
        Dim objNode As TreeNode
        Dim objParentNode As TreeNode
        Dim blnRetorno As Boolean

        objNode = trwWUC211Config.SelectedNode
        If IsNothing(objNode) Then
            Exit Sub
        End If

        If MGE_CheckIsFormOpened("frmWUC211_Config") = True Then
            blnRetorno = frmWUC211_Config.FunBlnSalvarConfigDB_WUC211()
            If blnRetorno = False Then
                MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Left clicks repeat the AfterSelect routing for the clicked node, without the upload rollback
    ''' and with nCommunication doing nothing. Right clicks prepare the screen popup menu for the
    ''' clicked node.
    ''' </summary>
    Private Sub trwWUC211Config_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwWUC211Config.NodeMouseClick

        Dim objNode As TreeNode
        Dim objParentNode As TreeNode
        Dim objNode2 As TreeNode
        Dim objParentNode2 As TreeNode
        Dim sindice As Short
        Dim intNumberColuna As Integer = 0
        objNode = trwWUC211Config.SelectedNode
        objParentNode = objNode.Parent
        objNode2 = e.Node
        objParentNode2 = e.Node.Parent


        sindice = e.Node.Index
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Continues only when the clicked node has the same Name as the currently selected
            ' node; otherwise the left click does nothing.
            If objNode.Name <> objNode2.Name Then
                Exit Sub
            End If
            With frmWUC211_Config
                If Not IsNothing(objParentNode2) Then

                    If objParentNode2.Name = "nCConfig" Then


                        If MGE_CheckIsFormOpened("frmWUC211_Config") = False Then
                            frmWUC211_Config.Show()
                        Else
                            frmWUC211_Config.Focus()
                        End If
                        Dim blnRetorno As Boolean = frmWUC211_Config.FunBlnUpdateControlsWUC211()

                        If blnRetorno = False Then
                            MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)

                        End If
                    End If
                Else
                    If objNode2.Name = "nCConfig" Then


                        If MGE_CheckIsFormOpened("frmWUC211_Config") = False Then
                            frmWUC211_Config.Show()
                        Else
                            frmWUC211_Config.Focus()
                        End If

                        Dim blnRetorno As Boolean = frmWUC211_Config.FunBlnUpdateControlsWUC211()

                        If blnRetorno = False Then

                            MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)


                        End If


                    ElseIf e.Node.Name = "nVizualizarStatus" Then

                        If MGE_CheckIsFormOpened("frmWUC211_MonitoraStatus") = False Then
                            If gintOnLineStatus And 1 Then
                                gblnShowfrmMonitoraAlarmeWUC211 = True
                            Else
                                frmWUC211_MonitoraStatus.Show()
                            End If
                        Else
                            frmWUC211_MonitoraStatus.Focus()
                        End If
                    ElseIf objNode2.Name = "nMonitoringModbus" Then
                        If MGE_CheckIsFormOpened("frmmonitoracao") = False Then
                            If gintOnLineStatus And 1 Then
                                gblnShowFormMonitoracao = True
                            Else
                                frmmonitoracao.Show()
                            End If
                        Else
                            frmmonitoracao.Focus()
                        End If
                    ElseIf objNode2.Name = "nGrafico" Then

                        If MGE_CheckIsFormOpened("frmWUC211_Chart") = False Then
                            If gintOnLineStatus And 1 Then
                                gblnShowFormGrafico = True
                            Else
                                frmWUC211_Chart.Show()
                            End If
                        Else
                            frmWUC211_Chart.Focus()
                        End If
                    ElseIf objNode2.Name = "nCommunication" Then

                    End If
                End If


            End With
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Dim Indice As Short
            Indice = objNode2.Index
            Indice += 1
            ' Every item is unchecked and disabled first, so only the branch below decides what
            ' can be used.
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
            ' The nAnimation node only allows creating a new screen.
            If objNode2.Name.StartsWith("nAnima") Then
                Call Sub_HabilitaDesabilitaMenuPopUp(True)
                MnuDeletar.Enabled = False
                MnuEditar.Enabled = False
                MnuRun.Enabled = False
                MnuNovo.Enabled = True
                mnuParar.Enabled = False
            ElseIf objNode2.Name.StartsWith("Tela") Then
                ' The screen node is selected first because the menu handlers act on SelectedNode,
                ' not on the clicked node.
                trwWUC211Config.SelectedNode = objNode2
                Call Sub_HabilitaDesabilitaMenuPopUp(True)

                MnuDeletar.Enabled = True
                MnuEditar.Enabled = True
                MnuNovo.Enabled = False

                ' When any status bit is set, exactly one of Run and Parar is enabled, chosen by
                ' the screen's stored run flag; with a status of 0 both stay disabled. The array
                ' is indexed by node position, which relies on the alignment kept by Load and the
                ' menu handlers.
                If gintOnLineStatus <> 0 Then


                    If gstrucPropTela(objNode2.Index).run = True Then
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
                ' Any other node hides every popup item.
                Call Sub_HabilitaDesabilitaMenuPopUp(False)

            End If
            ' The popup is attached to the whole form, not to the node.
            Me.ContextMenuStrip = Me.MnuWMB101_Animation


        End If
    End Sub
    ''' <summary>
    ''' Sets Visible on every popup item to the given value; Enabled is left to the caller.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pblnControl As Boolean)
        Dim i As Integer = 0
        For i = 0 To Me.MnuWMB101_Animation.Items.Count - 1
            Me.MnuWMB101_Animation.Items(i).Visible = pblnControl
        Next
    End Sub
    ''' <summary>
    ''' Adds a new screen under the selected nAnimation node in this order: tree node, array slot,
    ''' modal property dialog, screen window, then the TelasDef row.
    ''' </summary>
    Private Sub MnuNovo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuNovo.Click

        If trwWUC211Config.SelectedNode.Name.StartsWith("nAnima") Then
            With Me.trwWUC211Config.SelectedNode
                Dim objRootNode As TreeNode = .Parent
                ' The new position equals the current child count, so with screens 0 to 2 the new
                ' one gets index 3 and the node name Tela_3.
                Dim indice As Integer = .Nodes.Count
                Dim strTela As String = GiveNameTela(indice)
                .Nodes.Add(strTela)
                .Nodes(indice).Name = "Tela_" & indice
                .ExpandAll()
                'Utiliza Var Global colocar nome da Tela
                ReDim Preserve gstrucPropTela(indice)
                gstrucPropTela(indice).sstrNomeTela = strTela
                ginSelectScreeen = indice

                ' The dialog is modal, so the window below is created only after it closes, and
                ' its caption is read from gstrucPropTela at that moment.
                frmScreenPropriedade.txtName.Text = strTela
                frmScreenPropriedade.fintIndex = indice
                frmScreenPropriedade.ShowDialog()
                gstrucPropTela(indice).frmTela = New frmScreen()
                gstrucPropTela(indice).frmTela.Name = "Tela_" & indice
                gstrucPropTela(indice).frmTela.Text = gstrucPropTela(indice).sstrNomeTela
                gstrucPropTela(indice).frmTela.Show()


                ' Single quotes in the name and description are doubled to form valid SQL string
                ' literals; the Run column is not written here.
                gdbTrab.Execute("INSERT INTO TelasDef (Indice, Nome, Comentario) VALUES ('" & CStr(indice) & "','" & Replace(CStr(gstrucPropTela(indice).sstrNomeTela), "'", "''") & "','" & Replace(gstrucPropTela(indice).sstrDescTela, "'", "''") & "' );")
            End With
            ' Flags the document as changed only when a file is open or has already been saved.
            If (gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True) Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the first name "Tela N", with N from pintTelaProp up to 200, that has no TelasDef
    ''' row; starting at 3 with "Tela 3" taken and "Tela 4" free, it returns "Tela 4". If every name
    ''' through "Tela 200" exists, the loop ends without assigning and Nothing is returned.
    ''' </summary>
    Private Function GiveNameTela(ByVal pintTelaProp As Integer) As String
        Dim strTela As String
        Dim intTelaProp As Integer

        For intTelaProp = pintTelaProp To 200
            strTela = "Tela " & intTelaProp
            Dim strQueryTela As String
            strQueryTela = "SELECT * FROM TelasDef WHERE Nome = '" & strTela & "' ; "
            Dim strQueryTelaRS As DAO.Recordset = gdbTrab.OpenRecordset(strQueryTela, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If strQueryTelaRS.EOF = False Then
            Else
                GiveNameTela = strTela
                strQueryTelaRS.Close()
                Exit For
            End If

            strQueryTelaRS.Close()

        Next intTelaProp

    End Function
    ''' <summary>
    ''' Edits the selected screen through the modal dialog, then reopens or focuses its window and
    ''' writes the name and comment back to the TelasDef row at the same index.
    ''' </summary>
    Private Sub MnuEditar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuEditar.Click
        If trwWUC211Config.SelectedNode.Name.StartsWith("Tela") Then

            With Me.trwWUC211Config.SelectedNode
                Dim objRootNode As TreeNode = .Parent
                Dim indice As Integer = .Index


                frmScreenPropriedade.txtName.Text = gstrucPropTela(indice).sstrNomeTela
                frmScreenPropriedade.fintIndex = indice
                frmScreenPropriedade.ShowDialog()
                ginSelectScreeen = indice
                ' The window is looked up by its stored Name; if it is no longer open, a new
                ' frmScreen takes the slot before the caption and Name are applied below.
                If Not MGE_CheckIsFormOpened(gstrucPropTela(indice).frmTela.Name) Then
                    gstrucPropTela(indice).frmTela = New frmScreen()
                    gstrucPropTela(indice).frmTela.Show()
                Else
                    gstrucPropTela(indice).frmTela.Focus()

                End If


                gstrucPropTela(indice).frmTela.Text = gstrucPropTela(indice).sstrNomeTela
                gstrucPropTela(indice).frmTela.Name = "Tela_" & indice

                gdbTrab.Execute("UPDATE TelasDef SET Indice = '" & CStr(indice) & "', Nome = '" & Replace(gstrucPropTela(indice).sstrNomeTela, "'", "''") & "' , Comentario = '" & Replace(gstrucPropTela(indice).sstrDescTela, "'", "''") & "'  WHERE Indice = " & indice & "; ")
                If (gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True) Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End With

        End If
    End Sub


    ''' <summary>
    ''' Removes the selected screen and closes the gap in the tree, the array and both tables, so
    ''' positions stay aligned.
    ''' </summary>
    Private Sub MnuDeletar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click
        If trwWUC211Config.SelectedNode.Name.StartsWith("Tela") Then

            With Me.trwWUC211Config.SelectedNode
                Dim indice As Integer = .Index
                'Retira do node
                .Remove()
                'FECHA TELA
                gstrucPropTela(indice).frmTela.Close()

                'Ordena Array de Estrutura
                Dim objTelas As Object = gstrucPropTela
                Dim shtNew As Short
                Dim sisindice As Short

                ' objTelas refers to the same array, so each later slot is copied one place down
                ' in forward order. With slots 0–3 and index 1 deleted, the slots become 0, 2, 3,
                ' 3, and the last one is skipped.
                For sisindice = 0 To gstrucPropTela.Length - 1
                    If sisindice >= indice Then
                        If sisindice <> (gstrucPropTela.Length - 1) Then '   esse é ultimo indice o di tamano da estructura tem que ser apagado no redim
                            gstrucPropTela(sisindice) = objTelas(sisindice + 1)
                        End If
                    End If
                Next

                'retira o ultimo node do estructura
                objTelas = gstrucPropTela
                ' The new upper bound is the old length minus 2, which drops one slot; four slots
                ' give bounds 0–2, and deleting the only slot gives bound -1, an empty array.
                shtNew = objTelas.Length - 2

                gstrucPropTela = Nothing
                ReDim gstrucPropTela(shtNew)
                For sisindice2 As Short = 0 To gstrucPropTela.Length - 1
                    gstrucPropTela(sisindice2) = objTelas(sisindice2)
                    If Not gstrucPropTela(sisindice2).frmTela Is Nothing Then

                        ' Screen windows, closed ones included, are renamed to their new position
                        ' so lookups by "Tela_" & index still find them.
                        gstrucPropTela(sisindice2).frmTela.Name = "Tela_" & sisindice2
                    End If

                Next
                objTelas = Nothing


                'Deleta do DB as referencias
                gdbTrab.Execute(" DELETE * FROM TelasDef WHERE Indice = " & indice & "; ")
                ' Removes the deleted screen's rows from both tables, then lowers every higher
                ' index by one, so Indice 3 becomes 2 and again matches its node's new position.
                gdbTrab.Execute(" DELETE * FROM  TelaControleDef WHERE IndiceTela = " & indice & " ; ")
                gdbTrab.Execute("UPDATE TelasDef SET Indice = Indice - 1 WHERE Indice > " & indice & "; ")
                gdbTrab.Execute("UPDATE TelaControleDef SET IndiceTela = IndiceTela - 1 WHERE IndiceTela > " & indice & " ; ")
                If (gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True) Then
                    frmMain.Sub_IndicarMudanca(True)
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Marks the selected screen as running in the array and in TelasDef, where -1 is the Jet True
    ''' value, then calls Sub_RunAnimation(True).
    ''' </summary>
    Private Sub MnuRun_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuRun.Click
        With Me.trwWUC211Config.SelectedNode
            Dim indice As Integer = .Index
            gstrucPropTela(indice).run = True
            gdbTrab.Execute("UPDATE TelasDef SET Run = -1 WHERE Indice = " & indice & "; ")
            If (gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True) Then
                frmMain.Sub_IndicarMudanca(True)
            End If
            Call Sub_RunAnimation(True)

        End With
    End Sub

    ''' <summary>
    ''' Mirrors MnuRun: it clears the flag, stores 0 and calls Sub_RunAnimation(False).
    ''' </summary>
    Private Sub mnuParar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuParar.Click
        With Me.trwWUC211Config.SelectedNode
            Dim indice As Integer = .Index
            gstrucPropTela(indice).run = False
            gdbTrab.Execute("UPDATE TelasDef SET Run = 0 WHERE Indice = " & indice & "; ")
            If (gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True) Then
                frmMain.Sub_IndicarMudanca(True)
            End If
            Call Sub_RunAnimation(False)
        End With
    End Sub
End Class
