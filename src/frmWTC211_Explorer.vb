' Presents a tree of configuration sections as an MDI child and turns node selection, re-clicks
' and a right-click menu into opening or focusing the matching windows. On load it opens the
' configuration window, fills the animation node with one child per TelasDef row and rebuilds the
' shared gstrucPropTela array from the same ordered table. Selection handlers save the
' configuration window before the selection moves and reload it afterwards, and while bit 0 of
' gintOnLineStatus is set the monitoring windows are not shown, only a global flag is raised. The
' create, rename, delete, run and stop handlers keep three values aligned: a screen's child
' position under the animation node, its gstrucPropTela index and its TelasDef.Indice. Option
' Compare Text makes the = and <> comparisons of node names below case-insensitive, while
' StartsWith is unaffected by it.
Option Compare Text
Imports DAO
Public Class frmWTC211_Explorer

    Private Sub frmWTC211_Explorer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Passes the reverse of the flag pairs that Load passes (True, False instead of False,
        ' True) for the same configuration menu item and toolbar button.
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False) '03Nov09
    End Sub

    ''' <summary>
    ''' Order matters here: the tree is expanded and its first section selected before the animation
    ''' list is filled, so the selection events fire while the animation node is still empty and
    ''' before Sub_AtualizaArray runs at the end.
    ''' </summary>
    Private Sub frmWTC211_Explorer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '21Jul10 - Incluído nova versão build 5
        trwWTC211Config.ExpandAll()
        Dim NodeRaiz As TreeNode = trwWTC211Config.Nodes(0)
        Dim intnChildrenCount As Integer = NodeRaiz.GetNodeCount(True)
        ' Requires the root to have at least one child; selecting it raises BeforeSelect, which
        ' returns without saving when SelectedNode is still empty, and then AfterSelect for that
        ' child.
        trwWTC211Config.SelectedNode = trwWTC211Config.Nodes.Item(0).Nodes.Item(0)

        '----------------------------------------------
        'Atualiza dados da janela Configuração
        '----------------------------------------------
        If MGE_CheckIsFormOpened("frmWTC211_Config") = False Then
            frmWTC211_Config.Show()
        Else
            'Caso a janela esteja aperta será dado foco.
            frmWTC211_Config.Focus()
        End If
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True) '03Nov09

        'Verifica se esta onLine ou offline
        If gintOnLineStatus > 0 Then
            ' When the status is positive, bit 15 (&H8000) is added on top of the bits already
            ' set, and zero or negative values get that bit cleared instead; for example 1 becomes
            ' &H8001 and 0 stays 0.
            gintOnLineStatus = gintOnLineStatus Or &H8000
        Else
            gintOnLineStatus = gintOnLineStatus And Not &H8000
        End If

        'alimenta Lista de animação
        Dim res As Object = trwWTC211Config.Nodes.Find("nAnimation", True)
        ' Find searches every level of the tree for nodes whose Name key is "nAnimation" and
        ' returns an array; the first match becomes the parent of the screen list.
        Dim tAnimation As TreeNode = res(0)
        If IsNothing(tAnimation) = False Then 'Valida se achou o indice
            Dim sstrQuerySQL As String
            Dim strNome As String
            Dim intIndice As Integer


            'No Query foi ORDER BY Indice ASC , pois retorna do último cadastro
            ' para o primeiro, logo essa pequena correção.
            sstrQuerySQL = "SELECT * FROM TelasDef Order by Indice ASC ;"
            Dim Recordset As DAO.Recordset

            Recordset = gdbTrab.OpenRecordset(sstrQuerySQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If (Recordset.EOF = False) Then
                Do Until (Recordset.EOF = True)
                    'extrai dados para atualizar dados na janela

                    strNome = Recordset.Fields("Nome").Value
                    ' Indice comes back ascending because of the ORDER BY, which the
                    ' position-based naming below depends on.
                    intIndice = CInt(Recordset.Fields("Indice").Value)
                    tAnimation.Nodes.Add(strNome)
                    ' Each row's Indice is used as the position of the child just added, so the
                    ' rows must carry Indice 0, 1, 2 and so on without gaps; rows 0, 1, 2 give
                    ' children named Tela_0, Tela_1, Tela_2, and the right-click and menu handlers
                    ' rely on that "Tela" prefix and on position equalling Indice.
                    tAnimation.Nodes(intIndice).Name = "Tela_" & intIndice

                    Recordset.MoveNext()
                Loop
            End If

            Recordset.Close()
            ' Expanded again after filling, because the earlier ExpandAll ran before these screen
            ' children existed.
            tAnimation.ExpandAll()

        End If

        ' Rebuilds the in-memory screen array only after the tree is filled and from the same
        ' ordered query, so array index and child position come out equal.
        Call Sub_AtualizaArray()
    End Sub
    ''' <summary>
    ''' Makes this form an MDI child of the frmMain default instance and shows frmMain, so the
    ''' parent is on screen before this form is displayed.
    ''' </summary>
    Public Sub New()

        ' Esta chamada é requerida pelo designer.
        InitializeComponent()
        ' Set the MDI parent.
        Me.MdiParent = frmMain
        frmMain.Show()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Only nodes that have a parent are acted on, so selecting the root does nothing. A child of
    ''' nCConfig and nCConfig itself both open or focus the configuration window and reload its
    ''' controls, while the other node names open or focus their own window.
    ''' </summary>
    Private Sub trwWTC211Config_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trwWTC211Config.AfterSelect

        Dim intIndex As Int16
        Dim nodeF As TreeNode

        intIndex = e.Node.Index
        nodeF = e.Node.Parent
        Dim blnLeuOK As Boolean = False
        Dim blnError As Boolean = False

        If IsNothing(nodeF) = False Then

            If nodeF.Name = "nCConfig" Then

                ' Verifica se a janela já está aberta
                If (MGE_CheckIsFormOpened("frmWTC211_Config") = False) Then
                    ' Se janela não está aberta, cria uma nova janela do tipo search.
                    frmWTC211_Config.Show()
                Else
                    'Caso a janela esteja aperta será dado foco.
                    frmWTC211_Config.Focus()
                End If

                'atualiza a configuração
                blnLeuOK = frmWTC211_Config.FunBlnUpdateControlsWTC211
                ' A failed reload is the only thing that sets blnError, which the upload rollback
                ' at the end of this handler checks.
                If blnLeuOK = False Then
                    MsgBox("Não foi possível atualizar todos os dados da configuração.", vbCritical)
                    blnError = True
                End If

            ElseIf e.Node.Name = "nCConfig" Then

                ' Verifica se a janela já está aberta
                If (Mge_checkisformopened("frmWTC211_Config") = False) Then
                    ' Se janela não está aberta, cria uma nova janela do tipo search.
                    frmWTC211_Config.Show()

                Else
                    'Caso a janela esteja aperta será dado foco.
                    frmWTC211_Config.Focus()
                End If

                'atualiza a configuração
                blnLeuOK = frmWTC211_Config.FunBlnUpdateControlsWTC211

                If blnLeuOK = False Then
                    MsgBox("Não foi possível atualizar todos os dados da configuração.", vbCritical)
                    blnError = True
                End If
                '-----------------------------------------------------
            ElseIf e.Node.Name = "nVizualizarStatus" Then
                ' Verifica se a janela já está aberta
                If Not Mge_checkisformopened("frmWTC211_MonitoraStatus") Then
                    ' Tests bit 0 of the status; when it is set the window is not shown here and
                    ' only gblnShowfrmMonitoraAlarmeWTC211 is raised. The same pattern repeats
                    ' below for nMonitoringModbus and nGrafico with their own flags.
                    If gintOnLineStatus And 1 Then
                        'deixa os comandos aptos a abrirem, pois precisa pegar a residência.
                        gblnShowfrmMonitoraAlarmeWTC211 = True
                        'abre
                    Else
                        frmWTC211_MonitoraStatus.Show()
                    End If
                Else
                    frmWTC211_MonitoraStatus.Focus()
                End If

            ElseIf e.Node.Name = "nMonitoringModbus" Then
                ' Verifica se a janela já está aberta
                If Not Mge_checkisformopened("frmmonitoracao") Then
                    If gintOnLineStatus And 1 Then
                        'deixa os comandos aptos a abrirem, pois precisa pegar a residência.
                        gblnShowFormMonitoracao = True
                        'abre
                    Else
                        frmmonitoracao.Show()
                    End If
                Else
                    frmmonitoracao.Focus()
                End If

            ElseIf e.Node.Name = "nGrafico" Then
                ' Verifica se a janela já está aberta
                If Not Mge_checkisformopened("frmWTC211_Chart") Then
                    If gintOnLineStatus And 1 Then
                        'deixa os comandos aptos a abrirem, pois precisa pegar a residência.
                        gblnShowFormGrafico = True
                        'abre
                    Else
                        frmWTC211_Chart.Show()
                    End If
                Else
                    frmWTC211_Chart.Focus()
                End If

                'carrega dados
            ElseIf e.Node.Name = "nCommunication" Then
                ' Verifica se a janela já está aberta
                If Not Mge_checkisformopened("frmWTC211_Dwl_Up") Then
                    If gintOnLineStatus And 1 Then
                        'deixa os comandos aptos a abrirem, pois precisa pegar a residência.
                        gblnShowfrmWTC211_Dwl_Up = True
                        'abre
                    Else
                        ' With bit 0 clear, frmOnline is shown modally, and the online menu item
                        ' and toolbar button are adjusted only after that dialog closes.
                        frmOnline.ShowDialog()
                        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                    End If
                Else
                    ' An already open upload/download window is kept and focused while bit 0 is
                    ' set; otherwise it is closed and the online dialog is run again.
                    If gintOnLineStatus And 1 Then
                        frmWTC211_Dwl_Up.Focus()
                    Else
                        frmWTC211_Dwl_Up.Close()
                        frmOnline.ShowDialog()
                        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                    End If
                End If

            End If
        End If

        ' Runs only when an upload is in progress and a configuration reload above failed. The
        ' three table steps must stay in this order: for equipment name N, N_Config is dropped,
        ' N_Config_Atual is copied into Trab.mdb as N_Config, and only then is N_Config_Atual
        ' dropped, so the previous configuration always exists in one of the two tables.
        If gblnUploading And blnError Then
            Call MsgBox("Os dados de upload serão descartados. O Garravel irá usar a configuração anterior como referência.", MsgBoxStyle.Information)
            'carrega banco antigo, tabela WTC211_Config -> WTC211_Config_Atual
            '-------------------------------------------------
            Dim intEquiID As Integer = 0
            Dim strEquiNome As String = String.Empty
            ' Only strEquiNome is used afterwards, as the prefix of both table names.
            Call Sub_GetIDandNomeEqui(intEquiID, strEquiNome)

            Call ModSub_DeletaTabela(gdbTrab, strEquiNome & "_Config")
            Call ModSub_CopiaTabela(strEquiNome & "_Config_Atual", gdbTrab, gdbTrab, gstrAppPathDB, "Trab.mdb", strEquiNome & "_Config")
            Call ModSub_DeletaTabela(gdbTrab, strEquiNome & "_Config_Atual")
            '-------------------------------------------------

            gintOnLineStatus = 0

            ' The status is cleared to 0 before the online menu and toolbar are switched and
            ' sub_GoOffline is called; gblnStopLooking is reset last.
            Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, False, frmMain._tbToolBar_Online, Nothing, Nothing, False)
            Call frmMain.sub_GoOffline()

            gblnStopLooking = False
        End If


    End Sub

    ''' <summary>
    ''' Rebuilds gstrucPropTela from TelasDef. It is cleared first and then grown with ReDim
    ''' Preserve to each row's Indice, so its upper bound ends at the largest Indice; rows 0, 1, 2
    ''' leave three entries, and an empty table leaves the array Nothing.
    ''' </summary>
    Private Sub Sub_AtualizaArray()


        'inicializa array tabela na memória
        gstrucPropTela = Nothing

        Dim sstrQuerySQL As String = "SELECT * FROM TelasDef Order by Indice ASC ;"
        Dim Recordset As DAO.Recordset

        Recordset = gdbTrab.OpenRecordset(sstrQuerySQL, DAO.RecordsetTypeEnum.dbOpenDynaset)


        'atualiza array tabela na memória
        '--------------------------------------------------------------------
        If (Recordset.EOF = False) Then
            Dim sstrNomeTela As String
            Dim intTela As Integer
            Dim sstrDescTela As String
            Dim blnRun As Boolean
            Do Until (Recordset.EOF = True)
                sstrNomeTela = Recordset.Fields("Nome").Value
                intTela = CInt(Recordset.Fields("Indice").Value)
                sstrDescTela = Recordset.Fields("Comentario").Value
                ' Run is written as -1 or 0 by the run and stop handlers and read here into a
                ' Boolean.
                blnRun = Recordset.Fields("Run").Value

                ReDim Preserve gstrucPropTela(intTela)

                ' Every entry gets the same frmScreen default instance here; new and edited
                ' screens get their own New frmScreen in the menu handlers.
                gstrucPropTela(intTela).frmTela = frmScreen
                gstrucPropTela(intTela).sstrNomeTela = sstrNomeTela
                gstrucPropTela(intTela).sstrDescTela = sstrDescTela

                gstrucPropTela(intTela).run = blnRun

                Recordset.MoveNext()
            Loop
        End If

        Recordset.Close()
    End Sub

    ''' <summary>
    ''' BeforeSelect runs before AfterSelect, so the open configuration window is written to the
    ''' database before the next node calls FunBlnUpdateControlsWTC211. e.Cancel is never set, so a
    ''' failed save reports an error but the selection still moves.
    ''' </summary>
    Private Sub trwWTC211Config_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwWTC211Config.BeforeSelect

        Dim nodeF As TreeNode
        nodeF = Me.trwWTC211Config.SelectedNode
        If IsNothing(nodeF) Then
            Exit Sub
        Else
            'se form config está aberto salva dados
            ' Verifica se a janela já está aberta
            If (MGE_CheckIsFormOpened("frmWTC211_Config") = True) Then
                Dim blnSaveOk As Boolean

                'salva configuração
                blnSaveOk = frmWTC211_Config.FunBlnSalvarConfigDB_WTC211

                If blnSaveOk = False Then
                    MsgBox("Não foi possível salvar os dados da configuração.", vbCritical)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Left click repeats AfterSelect's window handling, without the upload rollback, when the node
    ''' that is already selected is clicked again, a case where AfterSelect does not fire. Right
    ''' click prepares the context menu for the clicked node.
    ''' </summary>
    Private Sub trwWTC211Config_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwWTC211Config.NodeMouseClick
        Dim nodeSelected As TreeNode
        Dim nodeParent As TreeNode
        Dim nodeF As TreeNode

        nodeSelected = Me.trwWTC211Config.SelectedNode
        nodeParent = nodeSelected.Parent
        nodeF = e.Node
        Dim nodeFParent As TreeNode = nodeF.Parent

        Dim intIndex As Int16
        intIndex = nodeF.Index
        Dim intTela As Integer = 0

        'procura qual botão do mouse foi clicado
        If e.Button = MouseButtons.Left Then

            'executa só se os nodes forem iguais
            If nodeSelected.Name <> nodeF.Name Then
                ' Clicking a different node exits here, leaving its actions to AfterSelect.
                Exit Sub
            End If
            With frmWTC211_Config

                If IsNothing(nodeFParent) = False Then
                    If nodeFParent.Name = "nCConfig" Then

                        ' Verifica se a janela já está aberta
                        If (MGE_CheckIsFormOpened("frmWTC211_Config") = False) Then
                            ' Se janela não está aberta, cria uma nova janela do tipo search.
                            frmWTC211_Config.Show()
                        Else
                            'Caso a janela esteja aperta será dado foco.
                            frmWTC211_Config.Focus()
                        End If

                        'atualiza a configuração
                        Dim blnLeuOK As Boolean = frmWTC211_Config.FunBlnUpdateControlsWTC211

                        If blnLeuOK = False Then
                            MsgBox("Não foi possível atualizar todos os dados da configuração.", vbCritical)
                        End If

                    ElseIf nodeF.Name = "nCConfig" Then

                        ' Verifica se a janela já está aberta
                        If (MGE_CheckIsFormOpened("frmWTC211_Config") = False) Then
                            ' Se janela não está aberta, cria uma nova janela do tipo search.
                            frmWTC211_Config.Show()

                        Else
                            'Caso a janela esteja aperta será dado foco.
                            frmWTC211_Config.Focus()
                        End If

                        'atualiza a configuração
                        Dim blnLeuOK As Boolean = frmWTC211_Config.FunBlnUpdateControlsWTC211

                        If blnLeuOK = False Then
                            MsgBox("Não foi possível atualizar todos os dados da configuração.", vbCritical)
                        End If
                        '-----------------------------------------------------
                    ElseIf e.Node.Name = "nVizualizarStatus" Then
                        ' Verifica se a janela já está aberta
                        If Not MGE_CheckIsFormOpened("frmWTC211_MonitoraStatus") Then
                            If gintOnLineStatus And 1 Then
                                'deixa os comandos aptos a abrirem, pois precisa pegar a residência.
                                gblnShowfrmMonitoraAlarmeWTC211 = True
                                'abre
                            Else
                                frmWTC211_MonitoraStatus.Show()
                            End If
                        Else
                            frmWTC211_MonitoraStatus.Focus()
                        End If

                    ElseIf nodeF.Name = "nMonitoringModbus" Then
                        ' Verifica se a janela já está aberta
                        If Not Mge_checkisformopened("frmmonitoracao") Then
                            If gintOnLineStatus And 1 Then
                                'deixa os comandos aptos a abrirem, pois precisa pegar a residência.
                                gblnShowFormMonitoracao = True
                                'abre
                            Else
                                frmmonitoracao.Show()
                            End If
                        Else
                            frmmonitoracao.Focus()
                        End If

                    ElseIf nodeF.Name = "nGrafico" Then
                        ' Verifica se a janela já está aberta
                        If Not Mge_checkisformopened("frmWTC211_Chart") Then
                            If gintOnLineStatus And 1 Then
                                'deixa os comandos aptos a abrirem, pois precisa pegar a residência.
                                gblnShowFormGrafico = True
                                'abre
                            Else
                                frmWTC211_Chart.Show()
                            End If
                        Else
                            frmWTC211_Chart.Focus()
                        End If
                        'carrega dados
                    ElseIf nodeF.Name = "nCommunication" Then
                    End If
                End If

            End With

        ElseIf e.Button = MouseButtons.Right Then
            intIndex = nodeF.Index
            intIndex += 1


            ' All items are reset to unchecked and disabled first, so a node kind that enables
            ' nothing leaves the menu inert.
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

            If nodeF.Name.StartsWith("nAnima") Then 'da permissao de criar novas telas
                ' Shows every menu item for the animation node.
                Sub_HabilitaDesabilitaMenuPopUp(True)
                ' After every item is made visible, only MnuNovo is enabled for the animation
                ' node.
                MnuDeletar.Enabled = False
                MnuEditar.Enabled = False
                MnuRun.Enabled = False
                MnuNovo.Enabled = True
                mnuParar.Enabled = False

            ElseIf nodeF.Name.StartsWith("Tela") Then 'da permissao de editar e deletar
                ' Selects the right-clicked node, because the menu handlers act on SelectedNode
                ' rather than on the clicked node.
                trwWTC211Config.SelectedNode = nodeF
                Sub_HabilitaDesabilitaMenuPopUp(True)
                MnuDeletar.Enabled = True
                MnuEditar.Enabled = True
                MnuNovo.Enabled = False

                ' Run and stop stay disabled while the status is 0. Otherwise the screen's run
                ' flag, found by node position, picks which one is enabled: a running screen
                ' offers only stop, and a stopped one offers only run.
                If gintOnLineStatus = 0 Then
                    MnuRun.Enabled = False
                    mnuParar.Enabled = False


                Else
                    If gstrucPropTela(nodeF.Index).run = True Then
                        MnuRun.Enabled = False
                        mnuParar.Enabled = True
                    Else
                        MnuRun.Enabled = True
                        mnuParar.Enabled = False
                    End If
                End If

            Else
                ' Any other node hides every item.
                Sub_HabilitaDesabilitaMenuPopUp(False)
            End If

            ' The strip is attached to the form on each right click, after its items have been set
            ' for the clicked node.
            Me.ContextMenuStrip = MnuWMB101_Animation
        End If
    End Sub

    ''' <summary>
    ''' Sets Visible on every item; callers set Enabled themselves afterwards, so visibility and
    ''' enabling are handled separately.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pblnControl As Boolean)
        Dim ininicio As Integer = 0
        Dim intFinal As Integer = 0

        intFinal = MnuWMB101_Animation.Items.Count - 1
        For ininicio = 0 To intFinal
            MnuWMB101_Animation.Items.Item(ininicio).Visible = pblnControl
        Next
        Exit Sub
    End Sub

    'Bloco Animacao novo
    Private Sub MnuNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNovo.Click
        Dim strNome As String
        Dim nodeSelected As TreeNode

        ' A new screen is appended at position Nodes.Count, so with three screens it gets index 3,
        ' node Name Tela_3 and an array upper bound of 3. Its display name is the first "Tela n"
        ' not yet in TelasDef, searched from that index.
        If trwWTC211Config.SelectedNode.Name.StartsWith("nAnima") Then
            nodeSelected = trwWTC211Config.SelectedNode
            Dim nodeParent = nodeSelected.Parent
            Dim intIndice As Integer = nodeSelected.Nodes.Count

            strNome = GiveNameTela(intIndice)
            nodeSelected.Nodes.Add(strNome)
            nodeSelected.Nodes(intIndice).Name = "Tela_" & intIndice
            nodeSelected.ExpandAll()
            ReDim Preserve gstrucPropTela(intIndice)
            gstrucPropTela(intIndice).sstrNomeTela = strNome
            ginSelectScreeen = intIndice

            frmScreenPropriedade.txtName.Text = strNome 'coloca o nome da tela na caixa de texto
            frmScreenPropriedade.fintIndex = intIndice
            ' The properties dialog is modal and receives the index through fintIndex;
            ' sstrNomeTela is read again after it closes, for the window title and for the insert.
            frmScreenPropriedade.ShowDialog()


            ' A fresh frmScreen instance is created for each new screen and named by its position,
            ' like the tree node.
            gstrucPropTela(intIndice).frmTela = New frmScreen
            gstrucPropTela(intIndice).frmTela.Name = "Tela_" & intIndice
            gstrucPropTela(intIndice).frmTela.Text = gstrucPropTela(intIndice).sstrNomeTela

            gstrucPropTela(intIndice).frmTela.Show()

            ' Apostrophes in the name and comment are doubled so they stay inside the SQL
            ' literals; Run is not set in this insert.
            gdbTrab.Execute("INSERT INTO TelasDef (Indice, Nome, Comentario) VALUES ('" & intIndice & "','" & Replace(gstrucPropTela(intIndice).sstrNomeTela, "'", "''") & "','" & Replace(gstrucPropTela(intIndice).sstrDescTela, "'", "''") & "' );")

            ' Marks the project as changed only when a file is open or has been saved.
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Tries "Tela n" for n from the given index up to 200 and returns the first name that no
    ''' TelasDef row uses; with a start of 3 and "Tela 3" and "Tela 4" taken, it returns "Tela 5".
    ''' If every candidate is taken, nothing is assigned and the result is Nothing.
    ''' </summary>
    Private Function GiveNameTela(ByVal pintTelaProp As Integer) As String
        Dim sstrNomeTela As String
        Dim sstrQuerySQL As String

        For intControle As Integer = pintTelaProp To 200 '200 = quantidades maxima de tela

            sstrNomeTela = "Tela " & intControle
            ' The name is built from an integer, so it needs no quote escaping.
            sstrQuerySQL = "SELECT * FROM TelasDef WHERE Nome = '" & sstrNomeTela & "' ; "
            Dim Recordset As DAO.Recordset

            Recordset = gdbTrab.OpenRecordset(sstrQuerySQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If (Recordset.EOF = False) Then

            Else
                GiveNameTela = sstrNomeTela
                ' Closed here because Exit For skips the Close that follows the If.
                Recordset.Close()
                Exit For
            End If
            Recordset.Close()
        Next

    End Function

    'Bloco Animacao rename
    Private Sub MnuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditar.Click
        Dim nodeSelected As TreeNode

        ' The node position is used directly as the array index and as TelasDef.Indice, which
        ' holds as long as create and delete keep the three aligned.
        If trwWTC211Config.SelectedNode.Name.StartsWith("Tela") Then
            nodeSelected = trwWTC211Config.SelectedNode
            Dim nodeParent = nodeSelected.Parent
            Dim intIndice As Integer = nodeSelected.Index

            frmScreenPropriedade.txtName.Text = gstrucPropTela(intIndice).sstrNomeTela 'coloca o nome da tela na caixa de texto
            frmScreenPropriedade.fintIndex = intIndice
            frmScreenPropriedade.ShowDialog()

            ginSelectScreeen = intIndice
            ' The screen window is looked up by its form Name. When no open form has that name, a
            ' new frmScreen replaces the entry and is shown; otherwise the existing window is
            ' focused. Title and Name are then set on whichever instance is kept.
            If MGE_CheckIsFormOpened(gstrucPropTela(intIndice).frmTela.Name) = False Then
                gstrucPropTela(intIndice).frmTela = New frmScreen
                gstrucPropTela(intIndice).frmTela.Show()
            Else
                gstrucPropTela(intIndice).frmTela.Focus()
            End If

            gstrucPropTela(intIndice).frmTela.Text = gstrucPropTela(intIndice).sstrNomeTela

            gstrucPropTela(intIndice).frmTela.Name = "Tela_" & intIndice

            ' Indice is rewritten with its own value, so only the name and comment change; the
            ' WHERE uses the bare number.
            gdbTrab.Execute("UPDATE TelasDef SET Indice = '" & intIndice & "', Nome = '" & Replace(gstrucPropTela(intIndice).sstrNomeTela, "'", "''") & "' , Comentario = '" & Replace(gstrucPropTela(intIndice).sstrDescTela, "'", "''") & "'  WHERE Indice = " & intIndice & "; ")

            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If

        End If
    End Sub

    'Bloco Animacao deletar
    Private Sub MnuDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click
        Dim nodeSelected As TreeNode

        ' Deletion closes the window, closes the gap in gstrucPropTela by shifting later entries
        ' down one slot and shrinking the array by one, then renumbers both tables the same way.
        If trwWTC211Config.SelectedNode.Name.StartsWith("Tela") Then
            nodeSelected = trwWTC211Config.SelectedNode
            Dim intIndice As Integer = nodeSelected.Index

            ' Removing the node shifts the Index of later siblings down by one, matching the shift
            ' applied to the array.
            nodeSelected.Remove()
            gstrucPropTela(intIndice).frmTela.Close()

            ' objTelas refers to the same array, so the loop copies each later entry one slot down
            ' in place; with four entries and index 1 deleted, slots 1 and 2 receive entries 2 and
            ' 3, and slot 3 keeps a duplicate until the shrink below.
            Dim objTelas As Object = gstrucPropTela
            Dim intTamanho As Int16

            For intindex As Int16 = 0 To gstrucPropTela.Length - 1

                If intindex >= intIndice Then
                    If intindex <> gstrucPropTela.Length - 1 Then
                        gstrucPropTela(intindex) = objTelas(intindex + 1)
                    End If
                End If
            Next

            objTelas = gstrucPropTela
            ' Length minus 2 is the new upper bound: four entries give ReDim (2), which is three
            ' slots, and a single screen gives ReDim (-1), an empty array.
            intTamanho = objTelas.Length - 2
            gstrucPropTela = Nothing
            ReDim gstrucPropTela(intTamanho)

            For intindex As Int16 = 0 To gstrucPropTela.Length - 1
                gstrucPropTela(intindex) = objTelas(intindex)

                ' Every screen form, closed ones included, gets its Name set to the new position.
                ' The form Name is what MnuEditar checks to decide whether to reopen a screen.
                If Not gstrucPropTela(intindex).frmTela Is Nothing Then
                    gstrucPropTela(intindex).frmTela.Name = "Tela_" & CInt(intindex)
                End If
            Next
            objTelas = Nothing

            ' Rows are deleted before the higher indices are decremented; in the other order, the
            ' row that moves into the deleted index would be deleted too. Both tables get the same
            ' shift, so TelaControleDef rows keep pointing at their screen.
            gdbTrab.Execute(" DELETE * FROM TelasDef WHERE Indice = " & intIndice & "; ")
            gdbTrab.Execute(" DELETE * FROM  TelaControleDef WHERE IndiceTela = " & intIndice & " ; ")

            gdbTrab.Execute("UPDATE TelasDef SET Indice = Indice - 1 WHERE Indice > " & intIndice & "; ")
            gdbTrab.Execute("UPDATE TelaControleDef SET IndiceTela = IndiceTela - 1 WHERE IndiceTela > " & intIndice & " ; ")

            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If

        End If
    End Sub

    'Bloco Animacao run
    Private Sub MnuRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRun.Click
        Dim nodeSelected As TreeNode
        nodeSelected = trwWTC211Config.SelectedNode
        Dim intIndice As Integer = nodeSelected.Index

        ' The flag is set in memory and stored in TelasDef as -1, the value Access uses for True,
        ' before Sub_RunAnimation(True) is called; the screen is found by the selected node's
        ' position.
        gstrucPropTela(intIndice).run = True

        gdbTrab.Execute("UPDATE TelasDef SET Run = -1 WHERE Indice = " & intIndice & "; ")

        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If

        Call Sub_RunAnimation(True)

    End Sub

    'Bloco Animacao parar
    Private Sub mnuParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParar.Click
        Dim nodeSelected As TreeNode
        nodeSelected = trwWTC211Config.SelectedNode
        Dim intIndice As Integer = nodeSelected.Index

        ' Mirrors the run handler: the flag is cleared, stored as 0, the change is marked, and
        ' then Sub_RunAnimation(False) is called.
        gstrucPropTela(intIndice).run = False
        gdbTrab.Execute("UPDATE TelasDef SET Run = 0 WHERE Indice = " & intIndice & "; ")

        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If

        Call Sub_RunAnimation(False)
    End Sub

End Class
