' Runs the explorer window of a device configuration program: a tree whose fixed nodes open
' monitoring, chart, log, communication and configuration forms, plus an nAnimation node listing
' user screens read from the TelasDef table. Three things are kept in step by position: each
' screen's index among the nAnimation children, its slot in gstrucPropTela, and its
' TelasDef.Indice (TelaControleDef.IndiceTela follows the same numbering). Load fills the tree and
' then the array, and the right-click popup drives New, Edit, Delete, Run and Stop, which change
' the tree, the array and the database together. Option Compare Text makes the = comparisons on
' node names case-insensitive; StartsWith is a .NET call and is not affected by it.
Option Compare Text

Public Class frmWMT305_Explorer
    ''' <summary>
    ''' Form-level node that only MnuNovo_Click assigns; the other handlers declare a local of the
    ''' same name that hides it.
    ''' </summary>
    Dim noAtual As TreeNode
    ''' <summary>
    ''' Passes the same arguments as Load with each Boolean pair swapped, so the configuration menu
    ''' item and toolbar button return to the state they had before the explorer opened.
    ''' </summary>
    Private Sub frmWMT305_Explorer_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        'Controls desabilitados no ToolBar  e/or menu
        'sub_AjustaMenuToolBar (ItemMenu,objImagemToolBar,ControleMenu,ControleToolBar)
        'Onde Controle : True - Ativo/Habilitado
        '              : False - Desativo/Desablilitado
        '             : Null - Controle Atual

        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False)


    End Sub

    ''' <summary>
    ''' The tree, the screen list and gstrucPropTela are all built from the TelasDef rows here. Any
    ''' exception ends the method with an error message and skips the remaining steps, including
    ''' Sub_AtualizaArray.
    ''' </summary>
    Private Sub frmWMT305_Explorer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim totalNodes As Short

            Dim structNomeEqui As String
            Dim intnIDEqui As Integer

            'Preenche nome do cliente...
            intnIDEqui = 0
            structNomeEqui = ""
            ' Both values are passed in and filled by Sub_GetIDandNomeEqui; only the name is used
            ' here, as the window title prefix.
            Call Sub_GetIDandNomeEqui(intnIDEqui, structNomeEqui)

            Me.Text = structNomeEqui & "-SPECTRA Explorer"

            'Expande a arvore..."
            Me.trwWMT305Config.ExpandAll()

            'Marca no MenuItem de Visualização o Menu de Vizualizar Configuração 
            Dim noPrincipal As TreeNode

            ' The tree is expected to have at least one root node with at least one child; if
            ' either is missing, Item throws and the Catch ends Load.
            noPrincipal = Me.trwWMT305Config.Nodes.Item(0) 'PegaNoCabecalho
            totalNodes = noPrincipal.GetNodeCount(True)

            ' Setting SelectedNode raises AfterSelect, so the navigation for the first child node
            ' runs before the rest of Load.
            Me.trwWMT305Config.SelectedNode = noPrincipal.Nodes.Item(0)

            ' The configuration form is shown on every load, or brought forward if it is already
            ' open.
            If MGE_CheckIsFormOpened("frmWMT305_Config") = False Then
                frmWMT305_Config.Show()
            Else
                frmWMT305_Config.Focus()

            End If

            ' Sets bit &H10000 whenever the status is positive and clears it otherwise; for
            ' example 1 becomes &H10001, while 0 stays 0.
            If (gintOnLineStatus > 0) Then
                gintOnLineStatus = gintOnLineStatus Or &H10000
            Else
                gintOnLineStatus = gintOnLineStatus And Not &H10000
            End If

            'Controls desabilitados no ToolBar  e/or menu
            'sub_AjustaMenuToolBar (ItemMenu,objImagemToolBar,ControleMenu,ControleToolBar)
            'Onde Controle : True - Ativo/Habilitado
            '              : False - Desativo/Desablilitado
            '             : Null - Controle Atual

            Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)

            Dim noPropriedade As TreeNode
            ' Find searches every level of the tree, and the first node whose Name matches is used
            ' as the parent of the screen nodes.
            noPropriedade = Me.trwWMT305Config.Nodes.Find("nAnimation", True)(0)

            If (IsNothing(noPropriedade) = False) Then
                Dim strSQL As String = "SELECT * FROM TelasDef Order by Indice ASC ;"
                Dim rsSel As DAO.Recordset = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot)

                If rsSel.EOF = False Then

                    While rsSel.EOF = False
                        Dim strNome As String = rsSel.Fields("Nome").Value
                        Dim intIndex As Integer = rsSel.Fields("Indice").Value

                        noPropriedade.Nodes.Add(strNome)
                        ' Assumes the Indice values run 0, 1, 2 with no gaps, so the row with
                        ' Indice n is the nth child just added and gets the key "Tela_n" used by
                        ' the right-click and edit handlers.
                        noPropriedade.Nodes.Item(intIndex).Name = "Tela_" & intIndex

                        rsSel.MoveNext()  'Move to next record.
                    End While

                End If

                rsSel.Close()
                noPropriedade.ExpandAll()


            End If

            ' Runs a second pass over the same table to build gstrucPropTela, so array slot n
            ' matches tree child n.
            Call Sub_AtualizaArray()


        Catch ex As Exception
            ' Inside a Catch, VB fills Err from the caught exception, so Err.Description carries
            ' the exception's message.
            Dim strError As String = Err.Description
            MsgBox(strError, MsgBoxStyle.OKOnly + MsgBoxStyle.Critical)

        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the global screen array from TelasDef, one slot per row, placed by the row's
    ''' Indice.
    ''' </summary>
    Private Sub Sub_AtualizaArray()

        Dim strSQL As String
        Dim strNome As String
        Dim intIndex As Integer
        Dim strComentario As String
        Dim blnRun As Boolean

        ' Starting from Nothing means an empty table leaves the array as Nothing rather than
        ' keeping the entries of an earlier load.
        gstrucPropTela = Nothing

        'Preenchendo com valores da tabela
        strSQL = "SELECT * FROM TelasDef Order by Indice ASC ;"
        Dim rsSel As DAO.Recordset = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot)


        If rsSel.EOF = False Then

            While rsSel.EOF = False
                strNome = rsSel.Fields("Nome").Value
                intIndex = rsSel.Fields("Indice").Value
                strComentario = rsSel.Fields("Comentario").Value
                blnRun = rsSel.Fields("Run").Value


                ' With rows in ascending Indice, each ReDim Preserve raises the upper bound to the
                ' current index; rows 0, 1, 2 give a three-slot array, and earlier slots keep
                ' their values.
                ReDim Preserve gstrucPropTela(intIndex)

                ' Referring to the form class by name uses its default instance, so every entry
                ' loaded here points to the same frmScreen object until Edit gives it a form of
                ' its own.
                gstrucPropTela(intIndex).frmTela = frmScreen
                gstrucPropTela(intIndex).sstrNomeTela = strNome
                gstrucPropTela(intIndex).sstrDescTela = strComentario
                ' Run is read as a Boolean; MnuRun and mnuParar write it as -1 and 0.
                gstrucPropTela(intIndex).run = blnRun

                rsSel.MoveNext()  'Move to next record.
            End While
        End If

        rsSel.Close()

    End Sub

    ''' <summary>
    ''' Creates the form as an MDI child of frmMain and sets the tree and menu texts in the current
    ''' language before Load runs.
    ''' </summary>
    Public Sub New()

        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        ' The main window must be shown for the MDI child to appear inside it.
        frmMain.Show()

        sub_UpdateLanguage_frmWMT305_Explorer()

    End Sub

    ''' <summary>
    ''' Relabels the fixed tree nodes and the popup items in the current language; it is public so
    ''' it can be called again after the language changes.
    ''' </summary>
    Public Sub sub_UpdateLanguage_frmWMT305_Explorer()
        Try
            Dim structNomeEqui As String
            Dim intnIDEqui As Integer

            intnIDEqui = 0
            structNomeEqui = ""
            Call Sub_GetIDandNomeEqui(intnIDEqui, structNomeEqui)

            ' Nodes are looked up by key; a missing key yields Nothing, and the resulting
            ' exception is swallowed by the Catch, leaving the remaining labels unchanged.
            Me.trwWMT305Config.Nodes("WMT305").Text = structNomeEqui & " - SPECTRA"
            ' Each text comes from GetStrings with gintLanguage added as an offset to the base
            ' number.
            Me.trwWMT305Config.Nodes("WMT305").Nodes("nCConfig").Text = GetStrings(538 + gintLanguage)
            Me.trwWMT305Config.Nodes("WMT305").Nodes("nVizualizarStatus").Text = GetStrings(539 + gintLanguage)
            Me.trwWMT305Config.Nodes("WMT305").Nodes("nMonitoringModbus").Text = GetStrings(540 + gintLanguage)
            Me.trwWMT305Config.Nodes("WMT305").Nodes("nGrafico").Text = GetStrings(541 + gintLanguage)
            Me.trwWMT305Config.Nodes("WMT305").Nodes("nCommunication").Text = GetStrings(542 + gintLanguage)
            Me.trwWMT305Config.Nodes("WMT305").Nodes("nAnimation").Text = GetStrings(543 + gintLanguage)
            Me.trwWMT305Config.Nodes("WMT305").Nodes("nLogDados").Text = GetStrings(629 + gintLanguage)

            Me.MnuNovo.Text = GetStrings(614 + gintLanguage)
            Me.MnuEditar.Text = GetStrings(615 + gintLanguage)
            Me.MnuDeletar.Text = GetStrings(616 + gintLanguage)
            Me.MnuRun.Text = GetStrings(617 + gintLanguage)
            Me.mnuParar.Text = GetStrings(618 + gintLanguage)

        Catch ex As Exception
            Dim strErro As String = Err.Description

        End Try

    End Sub

    ''' <summary>
    ''' Opens the form tied to the selected node; root nodes have no parent and do nothing.
    ''' </summary>
    Private Sub trwWMT305Config_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trwWMT305Config.AfterSelect
        Dim noAtual As TreeNode
        Dim noPai As TreeNode
        Dim index As Short

        index = e.Node.Index
        noPai = e.Node.Parent

        If IsNothing(noPai) = False Then
            ' Any child of the configuration node brings up the configuration form and refreshes
            ' its controls, with an error message if the refresh reports False.
            If noPai.Name = "nCConfig" = True Then

                If MGE_CheckIsFormOpened("frmWMT305_Config") = False Then
                    frmWMT305_Config.Show()
                Else
                    frmWMT305_Config.Focus()

                End If
                If frmWMT305_Config.FunBlnUpdateControlsWMT305 = False Then
                    MsgBox(GetStrings(544 + gintLanguage), MsgBoxStyle.OKOnly + MsgBoxStyle.Critical)
                End If

                Exit Sub

            ElseIf e.Node.Name = "nCConfig" = True Then

                If MGE_CheckIsFormOpened("frmWMT305_Config") = False Then
                    frmWMT305_Config.Show()
                Else
                    frmWMT305_Config.Focus()

                End If
                Exit Sub

            ElseIf e.Node.Name = "nMultimetro" = True Then

                If frmWMT305_Config.FunBlnUpdateControlsWMT305 = False Then
                    MsgBox(GetStrings(544 + gintLanguage), MsgBoxStyle.OKOnly + MsgBoxStyle.Critical)
                End If

                Exit Sub

            ElseIf e.Node.Name = "nVizualizarStatus" Then
                If MGE_CheckIsFormOpened("frmWMT305_MonitoraStatus") = False Then
                    ' Bit 1 of gintOnLineStatus selects the branch: when it is set, a flag is
                    ' raised instead of calling Show, and the form is shown directly only when the
                    ' bit is clear.
                    If (gintOnLineStatus And 1) <> 0 Then
                        gblnShowfrmMonitoraAlarmeWMT305 = True
                    Else
                        frmWMT305_MonitoraStatus.Show()
                    End If
                Else
                    frmWMT305_MonitoraStatus.Focus()
                End If
                Exit Sub
            ElseIf e.Node.Name = "nLogDados" Then
                If MGE_CheckIsFormOpened("frmWMT305_DataLog") = False Then
                    If (gintOnLineStatus And 1) <> 0 Then
                        gblnShowfrmWMT305_DataLog = True
                    Else
                        frmWMT305_DataLog.Show()
                    End If
                Else
                    frmWMT305_DataLog.Focus()
                End If

                Exit Sub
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
                Exit Sub
            ElseIf e.Node.Name = "nGrafico" Then
                If MGE_CheckIsFormOpened("frmWMT305_Chart") = False Then
                    If (gintOnLineStatus And 1) <> 0 Then
                        gblnShowFormGrafico = True
                    Else
                        frmWMT305_Chart.Show()
                    End If
                Else
                    frmWMT305_Chart.Focus()
                End If
                Exit Sub
            ElseIf e.Node.Name = "nCommunication" Then
                ' The communication node takes the opposite path to the others: when offline it
                ' opens the frmOnline dialog modally and then enables the go-online menu item and
                ' toolbar button.
                If MGE_CheckIsFormOpened("frmWMT305_Dwl_Up") = False Then
                    If (gintOnLineStatus And 1) <> 0 Then
                        gblnShowfrmWMT305_Dwl_Up = True

                    Else
                        frmOnline.ShowDialog()

                        'Controls desabilitados no ToolBar  e/or menu
                        'sub_AjustaMenuToolBar (ItemMenu,objImagemToolBar,ControleMenu,ControleToolBar)
                        'Onde Controle : True - Ativo/Habilitado
                        '              : False - Desativo/Desablilitado
                        '             : Null - Controle Atual

                        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)


                    End If
                Else
                    If (gintOnLineStatus And 1) <> 0 Then
                        frmWMT305_Dwl_Up.Focus()

                    Else
                        ' An open transfer window is closed while offline before the online dialog
                        ' is shown.
                        frmWMT305_Dwl_Up.Close()
                        frmOnline.ShowDialog()

                        'Controls desabilitados no ToolBar  e/or menu
                        'sub_AjustaMenuToolBar (ItemMenu,objImagemToolBar,ControleMenu,ControleToolBar)
                        'Onde Controle : True - Ativo/Habilitado
                        '              : False - Desativo/Desablilitado
                        '             : Null - Controle Atual

                        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)

                    End If

                    Exit Sub
                End If


            End If

            Exit Sub
        End If

    End Sub

    Private Sub trwWMT305Config_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwWMT305Config.BeforeSelect
        Dim noAtual As TreeNode

        noAtual = Me.trwWMT305Config.SelectedNode

        If IsNothing(noAtual) = False Then
            If MGE_CheckIsFormOpened("frmWMT305_Config") = False Then
            Else
            End If


        End If

    End Sub

    ''' <summary>
    ''' Handles both buttons: left clicks repeat the selection navigation, and right clicks prepare
    ''' the animation popup menu.
    ''' </summary>
    Private Sub trwWMT305Config_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwWMT305Config.NodeMouseClick
        Dim noPai, noAtual, noPaiAct As TreeNode
        Dim noAux As TreeNode
        Dim index As Short

        ' The currently selected node is used before this click changes the selection, so on a
        ' first click it can differ from e.Node.
        noAtual = Me.trwWMT305Config.SelectedNode
        noPai = noAtual.Parent

        noAux = e.Node
        noPaiAct = noAux.Parent
        index = noAux.Index

        If (e.Button = Windows.Forms.MouseButtons.Left) Then
            ' Left clicks act only when the clicked node is also the selected node. A second click
            ' on a node that is already selected raises no AfterSelect, so this path covers that
            ' case.
            If (noAtual.Name = noAux.Name) Then

                If frmWMT305_Config Is Nothing Then
                End If

                If IsNothing(noPaiAct) = False Then

                    If noPaiAct.Name = "nCConfig" = True Then
                        If MGE_CheckIsFormOpened("frmWMT305_Config") = False Then
                            frmWMT305_Config.Show()
                        Else
                            frmWMT305_Config.Focus()

                        End If
                        If frmWMT305_Config.FunBlnUpdateControlsWMT305 = False Then
                            MsgBox(GetStrings(544 + gintLanguage), MsgBoxStyle.OKOnly + MsgBoxStyle.Critical)
                        End If

                    ElseIf noAux.Name = "nCConfig" Then
                        If MGE_CheckIsFormOpened("frmWMT305_Config") = False Then
                            frmWMT305_Config.Show()
                        Else
                            frmWMT305_Config.Focus()

                        End If
                        If frmWMT305_Config.FunBlnUpdateControlsWMT305 = False Then
                            MsgBox(GetStrings(544 + gintLanguage), MsgBoxStyle.OKOnly + MsgBoxStyle.Critical)
                        End If

                    ElseIf e.Node.Name = "nMultimetro" Then
                        If frmWMT305_Config.FunBlnUpdateControlsWMT305 = False Then
                            MsgBox(GetStrings(544 + gintLanguage), MsgBoxStyle.OKOnly + MsgBoxStyle.Critical)
                        End If


                    ElseIf e.Node.Name = "nVizualizarStatus" Then
                        If MGE_CheckIsFormOpened("frmWMT305_MonitoraStatus") = False Then
                            If (gintOnLineStatus And 1) <> 0 Then
                                gblnShowfrmMonitoraAlarmeWMT305 = True
                            Else
                                frmWMT305_MonitoraStatus.Show()
                            End If
                        Else
                            frmWMT305_MonitoraStatus.Focus()
                        End If
                    ElseIf e.Node.Name = "nLogDados" Then
                        If MGE_CheckIsFormOpened("frmWMT305_DataLog") = False Then
                            If (gintOnLineStatus And 1) <> 0 Then
                                gblnShowfrmWMT305_DataLog = True
                            Else
                                frmWMT305_DataLog.Show()
                            End If
                        Else
                            frmWMT305_DataLog.Focus()
                        End If

                    ElseIf noAux.Name = "nMonitoringModbus" Then
                        If MGE_CheckIsFormOpened("frmmonitoracao") = False Then
                            If (gintOnLineStatus And 1) <> 0 Then
                                gblnShowFormMonitoracao = True
                            Else
                                frmmonitoracao.Show()
                            End If
                        Else
                            frmmonitoracao.Focus()
                        End If

                    ElseIf noAux.Name = "nGrafico" Then
                        If MGE_CheckIsFormOpened("frmWMT305_Chart") = False Then
                            ' This branch tests the gcstOnlineState mask, while the other branches
                            ' test bit 1 directly.
                            If (gintOnLineStatus And gcstOnlineState) <> 0 Then
                                gblnShowFormGrafico = True
                            Else
                                frmWMT305_Chart.Show()
                            End If
                        Else
                            frmWMT305_Chart.Focus()
                        End If

                    ElseIf noAux.Name = "nCommunication" Then
                        If MGE_CheckIsFormOpened("frmWMT305_Dwl_Up") = False Then
                            If (gintOnLineStatus And 1) <> 0 Then
                                gblnShowfrmWMT305_Dwl_Up = True

                            Else
                                frmOnline.ShowDialog()
                                Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)

                            End If
                        Else
                            If (gintOnLineStatus And 1) <> 0 Then
                                frmWMT305_Dwl_Up.Focus()

                            Else
                                frmWMT305_Dwl_Up.Close()
                                frmOnline.ShowDialog()

                                Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)

                            End If

                        End If
                    End If

                End If

            End If
        ElseIf (e.Button = Windows.Forms.MouseButtons.Right) Then
            index = noAux.Index + 1

            ' Every popup item is first cleared and disabled, so only the branch below decides
            ' which actions are offered.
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

            ' On the screen-list parent, only New is enabled.
            If noAux.Name.StartsWith("nAnima") Then
                Call Sub_HabilitaDesabilitaMenuPopUp(True)

                Me.MnuDeletar.Enabled = False
                Me.MnuEditar.Enabled = False
                Me.MnuRun.Enabled = False
                Me.MnuNovo.Enabled = True
                Me.mnuParar.Enabled = False
            ElseIf noAux.Name.StartsWith("Tela") Then
                ' Selecting the right-clicked screen makes the Edit, Delete, Run and Stop
                ' handlers, which read SelectedNode, act on that screen.
                Me.trwWMT305Config.SelectedNode = noAux
                Call Sub_HabilitaDesabilitaMenuPopUp(True)
                Me.MnuDeletar.Enabled = True
                Me.MnuEditar.Enabled = True
                Me.MnuNovo.Enabled = False
                ' Comparing with False tests for any nonzero status, so a status of &H10000 with
                ' bit 1 clear still counts here; Run or Stop is then offered according to the
                ' screen's run flag.
                If (gintOnLineStatus <> False) Then
                    ' The node's position among its siblings is used directly as the array slot,
                    ' which relies on the tree and array being kept in the same order.
                    If gstrucPropTela(noAux.Index).run Then
                        Me.MnuRun.Enabled = False
                        Me.mnuParar.Enabled = True
                    Else
                        Me.MnuRun.Enabled = True
                        Me.mnuParar.Enabled = False
                    End If

                Else
                    Me.MnuRun.Enabled = False
                    Me.mnuParar.Enabled = False
                End If

            Else
                ' Any other node hides every popup item, so right-clicking it shows an empty menu.
                Call Sub_HabilitaDesabilitaMenuPopUp(False)
            End If

            Me.ContextMenuStrip = MnuWMT305_Animation

        End If

    End Sub

    ''' <summary>
    ''' Shows or hides every item of the animation popup at once; the callers then decide which
    ''' visible items are enabled.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pblnControl As Boolean)
        Dim i, cont As Integer

        cont = Me.MnuWMT305_Animation.Items.Count - 1
        For i = 0 To cont
            Me.MnuWMT305_Animation.Items(i).Visible = pblnControl
        Next i

    End Sub


    ''' <summary>
    ''' Adds a screen at the end of the list: tree node, array slot, dialog for its properties, a
    ''' new frmScreen window and a TelasDef row, all using the same index.
    ''' </summary>
    Private Sub MnuNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNovo.Click
        Dim noPai As TreeNode
        Dim strNameScreen As String
        Dim struc As typPropTela
        Dim objNomeTela As String
        Dim index As Integer

        If (trwWMT305Config.SelectedNode.Name.StartsWith("nAnima") = True) Then
            noAtual = trwWMT305Config.SelectedNode
            noPai = noAtual.Parent

            ' The child count is the next free position; with three screens (0 to 2) the new one
            ' gets index 3.
            index = noAtual.Nodes.Count

            ' The default name search starts at the index, so screen 3 is offered "Screen 3", or
            ' "Screen 4" if that name is already in the table.
            objNomeTela = GiveNameTela(index)
            noAtual.Nodes.Add(objNomeTela)

            noAtual.Nodes.Item(index).Name = "Tela_" & index

            noAtual.ExpandAll()

            ' Grows the array by one slot while keeping the existing entries.
            ReDim Preserve gstrucPropTela(index)

            gstrucPropTela(index).sstrNomeTela = objNomeTela
            ginSelectScreeen = index

            frmScreenPropriedade.txtName.Text = objNomeTela
            frmScreenPropriedade.fintIndex = index

            ' The dialog is modal, and the name and description are read from the array only after
            ' it returns, so both the window title and the inserted row use whatever it stored
            ' there.
            frmScreenPropriedade.ShowDialog()

            gstrucPropTela(index).frmTela = New frmScreen
            gstrucPropTela(index).frmTela.Name = "Tela_" & index
            gstrucPropTela(index).frmTela.Text = gstrucPropTela(index).sstrNomeTela
            gstrucPropTela(index).frmTela.Show()

            ' Single quotes in the text fields are doubled for the SQL literal; the Run column is
            ' not set in this insert.
            gdbTrab.Execute("INSERT INTO TelasDef (Indice, Nome, Comentario) " & _
                            "VALUES ('" & index & "','" & Replace(gstrucPropTela(index).sstrNomeTela, "'", "''") & "','" _
            & Replace(gstrucPropTela(index).sstrDescTela, "'", "''") & "' );")

            ' The main form is told about the change only when a file is open or has been saved.
            If (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
                Call frmMain.Sub_IndicarMudanca(True)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Returns the first "Screen n" name, counting from the given number up to 200, that has no
    ''' TelasDef row; if every name in that range is taken, nothing is assigned and the function
    ''' returns Nothing.
    ''' </summary>
    Private Function GiveNameTela(ByVal pintTelaProp As Integer) As String
        Dim strNomeAux As String
        Dim strSQL As String
        Dim rsSel As DAO.Recordset
        Dim i As Integer

        ' Runs one query per candidate, closing each recordset before trying the next number.
        For i = pintTelaProp To 200
            strNomeAux = "Screen " & i
            strSQL = "SELECT * FROM TelasDef WHERE Nome = '" & strNomeAux & "' ; "
            rsSel = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot)

            If (rsSel.EOF = True) Then
                GiveNameTela = strNomeAux
                rsSel.Close()
                Exit For
            End If
            rsSel.Close()

        Next i

    End Function

    ''' <summary>
    ''' Edits the selected screen's properties through the modal dialog, then shows its window and
    ''' writes the row back under the same index.
    ''' </summary>
    Private Sub MnuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditar.Click
        Dim noPai As TreeNode
        Dim index As Integer
        Dim noAtual As TreeNode

        If (trwWMT305Config.SelectedNode.Name.StartsWith("Tela") = True) Then
            noAtual = trwWMT305Config.SelectedNode
            noPai = noAtual.Parent
            index = noAtual.Index

            frmScreenPropriedade.txtName.Text = gstrucPropTela(index).sstrNomeTela
            frmScreenPropriedade.fintIndex = index
            frmScreenPropriedade.ShowDialog()


            ginSelectScreeen = index

            ' The window is found by its name "Tela_n"; if no open form has that name, a new
            ' frmScreen replaces the stored reference, so screens that share the default instance
            ' after Load get their own form here.
            If MGE_CheckIsFormOpened(gstrucPropTela(index).frmTela.Name) = False Then
                gstrucPropTela(index).frmTela = New frmScreen
                gstrucPropTela(index).frmTela.Show()
            Else
                gstrucPropTela(index).frmTela.Focus()
            End If

            ' Title and name are set after the window is shown or focused, so a new window gets
            ' them too.
            gstrucPropTela(index).frmTela.Text = gstrucPropTela(index).sstrNomeTela
            gstrucPropTela(index).frmTela.Name = "Tela_" & index

            ' Indice is rewritten with its own value; only the name and comment change in
            ' practice.
            gdbTrab.Execute("UPDATE TelasDef SET Indice = '" & index & "', " & _
                            "Nome = '" & Replace(gstrucPropTela(index).sstrNomeTela, "'", "''") & "' ," & _
                            " Comentario = '" & Replace(gstrucPropTela(index).sstrDescTela, "'", "''") & "' " & _
                            " WHERE Indice = " & index & "; ")

            If (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
                Call frmMain.Sub_IndicarMudanca(True)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Removes a screen and closes the gap it leaves, so that tree positions, array slots and table
    ''' indices stay equal afterwards.
    ''' </summary>
    Private Sub MnuDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click
        Dim noAtual As TreeNode
        Dim index As Integer
        Dim i, t As Short
        Dim obj As Object

        If (trwWMT305Config.SelectedNode.Name.StartsWith("Tela") = True) Then
            noAtual = trwWMT305Config.SelectedNode
            index = noAtual.Index
            ' Removing the node shifts the tree positions of the later siblings down by one, which
            ' the array and database steps below copy.
            noAtual.Remove()

            gstrucPropTela(index).frmTela.Close()
            ' obj refers to the same array, so each write reads the next slot before that slot is
            ' overwritten; deleting index 1 from [A,B,C,D] gives [A,C,D,D].
            obj = gstrucPropTela
            For i = 0 To gstrucPropTela.Length - 1
                If (i >= index) Then
                    If (i <> (gstrucPropTela.Length - 1)) Then
                        gstrucPropTela(i) = obj(i + 1)
                    End If
                End If
            Next i

            ' The old array is kept in obj because ReDim without Preserve discards the contents;
            ' the upper bound is Length - 2, so four slots become three, and deleting the only
            ' screen gives ReDim(-1), an empty array.
            obj = gstrucPropTela
            i = obj.Length - 2
            gstrucPropTela = Nothing
            ReDim gstrucPropTela(i)

            For t = 0 To gstrucPropTela.Length - 1
                gstrucPropTela(t) = obj(t)
                If Not gstrucPropTela(t).frmTela Is Nothing Then
                    ' Every screen form, closed ones included, is renamed to its new position so
                    ' name lookups such as the one in Edit keep working.
                    gstrucPropTela(t).frmTela.Name = "Tela_" & t

                End If

            Next t
            obj = Nothing


            ' The screen's row and its control rows are deleted before the indices above it are
            ' lowered; reversing the order would delete the screen that moves into the freed
            ' index.
            gdbTrab.Execute(" DELETE * FROM TelasDef WHERE Indice = " & index & "; ")
            gdbTrab.Execute(" DELETE * FROM  TelaControleDef WHERE IndiceTela = " & index & " ; ")

            ' Lowering every higher index by one in both tables keeps them equal to the new tree
            ' positions.
            gdbTrab.Execute("UPDATE TelasDef SET Indice = Indice - 1 WHERE Indice > " & index & "; ")
            gdbTrab.Execute("UPDATE TelaControleDef SET IndiceTela = IndiceTela - 1 WHERE IndiceTela > " & index & " ; ")


            If (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
                Call frmMain.Sub_IndicarMudanca(True)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Sets the selected screen's run flag in memory and in TelasDef (Access stores True as -1),
    ''' marks the file as changed, then starts the animation.
    ''' </summary>
    Private Sub MnuRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRun.Click
        Dim index As Integer

        index = trwWMT305Config.SelectedNode.Index
        gstrucPropTela(index).run = True

        gdbTrab.Execute("UPDATE TelasDef SET Run = -1 WHERE Indice = " & index & "; ")

        If (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
            Call frmMain.Sub_IndicarMudanca(True)
        End If

        Sub_RunAnimation(True)
    End Sub

    ''' <summary>
    ''' Mirrors MnuRun_Click: clears the run flag in memory and in the table (0 is False), marks the
    ''' file as changed, then stops the animation.
    ''' </summary>
    Private Sub mnuParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParar.Click
        Dim index As Integer

        index = trwWMT305Config.SelectedNode.Index
        gstrucPropTela(index).run = False

        gdbTrab.Execute("UPDATE TelasDef SET Run = 0 WHERE Indice = " & index & "; ")
        If (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
            Call frmMain.Sub_IndicarMudanca(True)
        End If

        Sub_RunAnimation(False)
    End Sub


End Class
