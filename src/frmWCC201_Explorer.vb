Option Compare Text

''' <summary>
''' Explorer for the connected controller. Screen nodes under "nAnimation" are named "Tela_" plus
''' their position, and that position is also their gstrucPropTela index and TelasDef.Indice.
''' </summary>
Public Class frmWCC201_Explorer

    ''' <summary>
    ''' Same call as in Load with True and False swapped, giving the configuration menu and toolbar
    ''' back their state from before the explorer opened.
    ''' </summary>
    Private Sub frmWCC201_Explorer_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False)
    End Sub

    Private Sub frmWCC201_Explorer_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim lngIDRow As Integer = 0
        Dim strNomeEqui As String = String.Empty
        ' Preenche o nome do Equipamento conectado
        Sub_GetIDandNomeEqui(lngIDRow, strNomeEqui)
        Me.Text = strNomeEqui & " Explorer"
        ' Only Text changes; the Name stays "WCC201", so lookups by that key still work.
        trwWCC201Config.Nodes("WCC201").Text = strNomeEqui
        trwWCC201Config.ExpandAll()
        Dim trwNodaRoot As TreeNode = trwWCC201Config.Nodes(0)
        Dim intCount As Integer = trwNodaRoot.GetNodeCount(True)
        ' Starts with the Configuração node selected, matching the config form opened below.
        Me.trwWCC201Config.SelectedNode = Me.trwWCC201Config.Nodes(0).Nodes(0)
        If MGE_CheckIsFormOpened("frmWCC201_Config") = False Then
            frmWCC201_Config.Show()
        Else
            frmWCC201_Config.Focus()
        End If
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)
        ' Bit 16384 follows whether any status bit is set: it is set when gintOnLineStatus is
        ' nonzero and cleared otherwise.
        If gintOnLineStatus > 0 Then
            gintOnLineStatus = gintOnLineStatus Or 16384
        Else
            gintOnLineStatus = gintOnLineStatus And Not (16384)
        End If
        Dim Nodes As Object = trwWCC201Config.Nodes.Find("nAnimation", True)
        ' Only the first node named "nAnimation" receives the screen nodes.
        Dim FirstNodeFound As TreeNode = Nodes(0)
        If Not IsNothing(FirstNodeFound) Then
            Dim strSQL As String = "SELECT * FROM TelasDef Order by Indice ASC ;"
            Dim rs As DAO.Recordset
            rs = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            Dim strNomeTela As String
            Dim intIndiceTela As Integer
            If Not rs.EOF Then
                Do While Not rs.EOF
                    strNomeTela = rs.Fields("Nome").Value
                    intIndiceTela = rs.Fields("Indice").Value
                    ' Nodes(intIndiceTela) addresses the node just added only while Indice runs 0,
                    ' 1, 2… without gaps, since it is read as a position. Node names, array
                    ' indexes and Indice all rely on that.
                    FirstNodeFound.Nodes.Add(strNomeTela)
                    FirstNodeFound.Nodes(intIndiceTela).Name = "Tela_" & intIndiceTela
                    rs.MoveNext()
                Loop
            End If
            rs.Close()
            FirstNodeFound.ExpandAll()
        End If
        ' Checa no arquivo .mdb a quantidades de telas criadas
        Call Sub_AtualizaArray()
    End Sub

    Sub New()

        ' Esta chamada é exigida pelo Windows Form Designer.
        InitializeComponent()
        ' The explorer opens as an MDI child of frmMain, which is shown so the child has a visible
        ' parent.
        Me.MdiParent = frmMain
        frmMain.Show()

        ' Adicione qualquer inicialização após a chamada InitializeComponent().

    End Sub

    Private Sub trwWCC201Config_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trwWCC201Config.AfterSelect
        Dim nInt32PosNode As Short = e.Node.Index
        Dim nodeChildSelected As TreeNode = e.Node.Parent
        Dim blnControlWCC201 As Boolean = False
        Dim blnAvisoInfoNaoAtualizada As Boolean = False
        ' A root node has no parent, so selecting the root opens nothing.
        If Not IsNothing(nodeChildSelected) Then
            If nodeChildSelected.Name = "nCConfig" Then
                ' Verifica se o frmWCC201_Config está aberto
                If MGE_CheckIsFormOpened("frmWCC201_Config") = False Then
                    frmWCC201_Config.Show()
                Else
                    frmWCC201_Config.Focus()
                End If
                ' Acessa alguns controles (Botões) na tela frmWCC201_Config
                blnControlWCC201 = frmWCC201_Config.FunBlnUpdateControlsWCC201()
                If blnControlWCC201 = False Then
                    MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                    blnAvisoInfoNaoAtualizada = True
                End If
            ElseIf e.Node.Name = "nCConfig" Then
                ' Verifica se o frmWCC201_Config está aberto
                If MGE_CheckIsFormOpened("frmWCC201_Config") = False Then
                    frmWCC201_Config.Show()
                Else
                    frmWCC201_Config.Focus()
                End If
                ' Acessa alguns controles (Botões) na tela frmWCC201_Config
                blnControlWCC201 = frmWCC201_Config.FunBlnUpdateControlsWCC201()
                If blnControlWCC201 = False Then
                    MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                    blnAvisoInfoNaoAtualizada = True
                End If
            ElseIf e.Node.Name = "nVizualizarStatus" Then
                ' Verifica se o objeto está aberto
                If MGE_CheckIsFormOpened("frmWCC201_MonitoraStatus") = False Then
                    ' While bit 1 of gintOnLineStatus is set, only the flag is raised here instead
                    ' of showing the form.
                    If gintOnLineStatus And 1 Then
                        gblnShowfrmMonitoraAlarmeWCC201 = True
                    Else
                        frmWCC201_MonitoraStatus.Show()
                    End If
                Else
                    frmWCC201_MonitoraStatus.Focus()
                End If
            ElseIf e.Node.Name = "nMonitoringModbus" Then
                ' Verifica se o objeto está aberto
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
                ' Verifica se o objeto está aberto
                If MGE_CheckIsFormOpened("frmWCC201_Chart") = False Then
                    If gintOnLineStatus And 1 Then
                        gblnShowFormGrafico = True
                    Else
                        frmWCC201_Chart.Show()
                    End If
                Else
                    frmWCC201_Chart.Focus()
                End If
            ElseIf e.Node.Name = "nCommunication" Then
                ' Verifica se o objeto está aberto
                If MGE_CheckIsFormOpened("frmWCC201_Dwl_Up") = False Then
                    If gintOnLineStatus And 1 Then
                        gblnShowfrmWCC201_Dwl_Up = True
                    Else
                        frmOnline.ShowDialog()
                        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                    End If
                Else
                    ' While online, the open Dwl_Up form is focused. Offline, it is closed and the
                    ' online dialog is shown modally again.
                    If gintOnLineStatus And 1 Then
                        frmWCC201_Dwl_Up.Focus()
                    Else
                        frmWCC201_Dwl_Up.Close()
                        frmOnline.ShowDialog()
                        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                    End If
                End If
            End If
        End If
        ' Checa se no Upload, se sim, descarta os dados pois o frmWCC201_Config sempre será ao vivo
        If gblnUploading And blnAvisoInfoNaoAtualizada Then
            MsgBox("Os dados de upload serão descartados. O Garravel irá usar a configuração anterior como referência.", MsgBoxStyle.Information)
            Dim lngIDRow As Integer = 0
            Dim strNomeEquip As String = String.Empty
            Sub_GetIDandNomeEqui(lngIDRow, strNomeEquip)
            Call ModSub_DeletaTabela(gdbTrab, strNomeEquip & "_Config")
            Call ModSub_CopiaTabela(strNomeEquip & "_Config_Atual", gdbTrab, gdbTrab, gstrAppPathDB, "Trab.mdb", strNomeEquip & "_Config")
            Call ModSub_DeletaTabela(gdbTrab, strNomeEquip & "_Config_Atual")
            ' Clearing every status bit and going offline stops the upload from continuing with
            ' the discarded data.
            gintOnLineStatus = 0
            Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, False, frmMain._tbToolBar_Online, Nothing, Nothing, False)
            frmMain.sub_GoOffline()
            gblnStopLooking = False
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds gstrucPropTela from TelasDef, using Indice as the array index. Because rows come in
    ''' ascending Indice, the last ReDim sizes the array to the highest Indice plus one. An empty
    ''' table leaves the array Nothing.
    ''' </summary>
    Private Sub Sub_AtualizaArray()

        ' Vai checar e montar todos os parâmetros de todas as telas criadas

        ' Matriz de todas as Telas a serem criadas
        Dim strSQL As String
        Dim rs As DAO.Recordset
        ' Deleta o array gstrucPropTela
        gstrucPropTela = Nothing  ' Deleta todas as informações da Matriz das Telas
        ' Checa no arquivo .mdb a quantidades de telas criadas
        strSQL = "SELECT * FROM TelasDef Order by Indice ASC ;"
        rs = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        Dim strNomeTela As String
        Dim intIndiceTela As Integer
        Dim strDescricaoTela As String
        Dim blnRun As Boolean
        If Not rs.EOF Then
            Do While Not rs.EOF
                strNomeTela = rs.Fields("Nome").Value
                intIndiceTela = rs.Fields("Indice").Value
                strDescricaoTela = rs.Fields("Comentario").Value
                blnRun = rs.Fields("Run").Value
                ReDim Preserve gstrucPropTela(0 To intIndiceTela)
                ' Every entry gets the same default frmScreen instance here; MnuNovo and MnuEditar
                ' replace it with a new frmScreen when a screen is opened.
                gstrucPropTela(intIndiceTela).frmTela = frmScreen
                gstrucPropTela(intIndiceTela).sstrNomeTela = strNomeTela
                gstrucPropTela(intIndiceTela).sstrDescTela = strDescricaoTela
                gstrucPropTela(intIndiceTela).run = blnRun
                rs.MoveNext()
            Loop
        End If
        rs.Close()
    End Sub

    ''' <summary>
    ''' Saves the config form before the selection moves. A failed save only shows a message,
    ''' because e.Cancel is never set and the selection still changes.
    ''' </summary>
    Private Sub trwWCC201Config_BeforeSelect(sender As Object, e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwWCC201Config.BeforeSelect
        ' Este evento serve para você exarar ou não a mudança de opção do treeview.
        ' Baseado nesse evento vou decidir se salvo os parametros no banco de dados
        Dim trwNodeSelect As TreeNode = trwWCC201Config.SelectedNode
        ' Nothing is selected yet on the first selection, so there is nothing to save.
        If IsNothing(trwNodeSelect) Then Exit Sub
        ' Verifica se o frmWCC201_Config - Controle configuração - está aberto
        If MGE_CheckIsFormOpened("frmWCC201_Config") = True Then
            Dim blnControlWCC201 As Boolean
            ' Salva os dados da configuração no Banco de Dados gdbTrab antes de fechar.
            blnControlWCC201 = frmWCC201_Config.FunBlnSalvarConfigDB_WCC201()
            ' blnControlWCC201 tem que retornar sucesso para continuar a aplicação
            If blnControlWCC201 = False Then
                MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)
            End If
        End If
    End Sub

    Private Sub trwWCC201Config_NodeMouseClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwWCC201Config.NodeMouseClick
        Dim trwSelectedNode As TreeNode = trwWCC201Config.SelectedNode
        ' Essa é a implantação da animação ao "Single Click" no TreeView. 
        ' Uma informação importante é que não pode ter um "Single Click" logo depois de um "Double Click"
        ' Quando uma node se expande, também está gerando eventos como se fosse um "Single Click"
        ' Sempre que é feito o "Double Click" com o Mouse, também entra aqui no evento de "Single Click", por essa razão
        ' tem que ser pego o node selecionado anteriornete, e caso ele seja difente do Node atual, aqui não entra executa 
        ' qualquer evento. Esse evento está em espera, ele só vai funcionar se for clicado uma vez na mesma Node.

        Dim trwNodeparent As TreeNode = trwSelectedNode.Parent
        Dim trwNodeSender As TreeNode = e.Node
        Dim trwNodeSenderParent As TreeNode = trwNodeSender.Parent
        Dim nInt32PosNode As Short = trwNodeSender.Index
        Dim nInt32PosNodeFilha As Integer = 0

        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Compared by Name, so only a click on the node that was already selected goes on.
            If trwSelectedNode.Name <> trwNodeSender.Name Then
                Exit Sub
            End If

            With frmWCC201_Config
                If Not IsNothing(trwNodeSenderParent) Then
                    If trwNodeSenderParent.Name = "nCConfig" Then
                        ' Verifica se o frmWCC201_Config está aberto
                        If MGE_CheckIsFormOpened("frmWCC201_Config") = False Then
                            frmWCC201_Config.Show()
                        Else
                            frmWCC201_Config.Focus()
                        End If
                        ' Acessa alguns controles (Botões) na tela frmWCC201_Config
                        Dim blnUpdateControles As Boolean = frmWCC201_Config.FunBlnUpdateControlsWCC201()
                        If blnUpdateControles = False Then
                            MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                        End If
                    ElseIf trwNodeSender.Name = "nCConfig" Then
                        ' Verifica se o frmWCC201_Config está aberto
                        If MGE_CheckIsFormOpened("frmWCC201_Config") = False Then
                            frmWCC201_Config.Show()
                        Else
                            frmWCC201_Config.Focus()
                        End If
                        ' Acessa alguns controles (Botões) na tela frmWCC201_Config
                        Dim blnUpdateControles As Boolean = frmWCC201_Config.FunBlnUpdateControlsWCC201()
                        If blnUpdateControles = False Then
                            MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                        End If
                    ElseIf e.Node.Name = "nVizualizarStatus" Then
                        ' Verifica se o objeto está aberto
                        If MGE_CheckIsFormOpened("frmWCC201_MonitoraStatus") = False Then
                            If gintOnLineStatus And 1 Then
                                gblnShowfrmMonitoraAlarmeWCC201 = True
                            Else
                                frmWCC201_MonitoraStatus.Show()
                            End If
                        Else
                            frmWCC201_MonitoraStatus.Focus()
                        End If
                    ElseIf trwNodeSender.Name = "nMonitoringModbus" Then
                        ' Verifica se o objeto está aberto
                        If MGE_CheckIsFormOpened("frmmonitoracao") = False Then
                            If gintOnLineStatus And 1 Then
                                gblnShowFormMonitoracao = True
                            Else
                                frmmonitoracao.Show()
                            End If
                        Else
                            frmmonitoracao.Focus()
                        End If
                    ElseIf trwNodeSender.Name = "nGrafico" Then
                        ' Verifica se o objeto está aberto
                        If MGE_CheckIsFormOpened("frmWCC201_Chart") = False Then
                            If gintOnLineStatus And 1 Then
                                gblnShowFormGrafico = True
                            Else
                                frmWCC201_Chart.Show()
                            End If
                        Else
                            frmWCC201_Chart.Focus()
                        End If
                    ElseIf trwNodeSender.Name = "nCommunication" Then
                        ' Verifica se o objeto está aberto
                    End If
                End If
            End With
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Dim nInt32AuxVar As Short = trwNodeSender.Index + 1
            ' Desabilita/habilita tudo.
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

            ' String.StartsWith is case sensitive even under Option Compare Text, unlike the =
            ' comparisons on node names elsewhere.
            If trwNodeSender.Name.StartsWith("nAnima") Then
                Call Sub_HabilitaDesabilitaMenuPopUp(True)
                MnuDeletar.Enabled = False
                MnuEditar.Enabled = False
                MnuRun.Enabled = False
                MnuNovo.Enabled = True
                mnuParar.Enabled = False
            ElseIf trwNodeSender.Name.StartsWith("Tela") Then
                trwWCC201Config.SelectedNode = trwNodeSender
                Call Sub_HabilitaDesabilitaMenuPopUp(True)
                MnuDeletar.Enabled = True
                MnuEditar.Enabled = True
                MnuNovo.Enabled = False
                If gintOnLineStatus <> 0 Then
                    ' The node index is used as the gstrucPropTela index; Run and Stop are offered
                    ' only while gintOnLineStatus is nonzero.
                    If gstrucPropTela(trwNodeSender.Index).run Then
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
                ' Nodes that are neither the animation node nor a screen hide the whole menu.
                Call Sub_HabilitaDesabilitaMenuPopUp(False)
            End If
            Me.ContextMenuStrip = MnuWMB101_Animation
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides every item of the context menu at once.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pblnControl As Boolean)
        Dim intContador As Integer = 0
        For intContador = 0 To MnuWMB101_Animation.Items.Count - 1
            MnuWMB101_Animation.Items(intContador).Visible = pblnControl
        Next
    End Sub

    Private Sub MnuNovo_Click(sender As System.Object, e As System.EventArgs) Handles MnuNovo.Click
        Dim intNumberOfNewChild As Integer
        If trwWCC201Config.SelectedNode.Name.StartsWith("nAnima") Then
            Dim nodeCurrent As TreeNode = trwWCC201Config.SelectedNode
            Dim nodeParent As TreeNode = nodeCurrent.Parent
            Dim intPosicaoCollection As Integer = nodeCurrent.Nodes.Count
            ' The new screen goes at the end, with index equal to the current child count. With 3
            ' screens it gets index 3 and the name "Tela 3", or the next unused number.
            Dim strDefaultNameScreen As String = GiveNameTela(intPosicaoCollection)
            nodeCurrent.Nodes.Add(strDefaultNameScreen)
            nodeCurrent.Nodes(intPosicaoCollection).Name = "Tela_" & intPosicaoCollection
            nodeCurrent.ExpandAll()
            ' Growing to intPosicaoCollection keeps the array index equal to the new node's index.
            ReDim Preserve gstrucPropTela(0 To intPosicaoCollection)
            gstrucPropTela(intPosicaoCollection).sstrNomeTela = strDefaultNameScreen
            ' Acerta a variavel global
            ginSelectScreeen = intPosicaoCollection
            ' Abre o form de propriedade.
            frmScreenPropriedade.txtName.Text = strDefaultNameScreen
            frmScreenPropriedade.fintIndex = intPosicaoCollection
            ' The entry exists before the modal dialog opens and is read back after it closes,
            ' with fintIndex pointing at it.
            frmScreenPropriedade.ShowDialog()
            ' Abre a nova tela com o nome default mudado pelo usários
            gstrucPropTela(intPosicaoCollection).frmTela = New frmScreen
            gstrucPropTela(intPosicaoCollection).frmTela.Name = "Tela_" & intPosicaoCollection
            gstrucPropTela(intPosicaoCollection).frmTela.Text = gstrucPropTela(intPosicaoCollection).sstrNomeTela
            gstrucPropTela(intPosicaoCollection).frmTela.Show()
            ' Adiciona a nova tela no banco na tabela TelasDef
            Dim strSQLSt As String
            ' Quotes in the name and comment are doubled so they stay inside the SQL literals. Run
            ' is not set here.
            strSQLSt = "INSERT INTO TelasDef (Indice, Nome, Comentario) " & _
                       "VALUES ('" & intPosicaoCollection & "','" & _
                                     Replace(gstrucPropTela(intPosicaoCollection).sstrNomeTela, "'", "''") & "','" & _
                                     Replace(gstrucPropTela(intPosicaoCollection).sstrDescTela, "'", "''") & "' );"
            gdbTrab.Execute(strSQLSt)
            ' A pending change is flagged only when a configuration file is open or has been
            ' saved.
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                Call frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Tries "Tela n" for n from pintTelaProp to 200 inclusive and returns the first name not in
    ''' TelasDef. If all are taken, the function returns Nothing.
    ''' </summary>
    Private Function GiveNameTela(pintTelaProp As Integer) As String
        For interact As Integer = pintTelaProp To 200
            Dim strNomeTela As String = "Tela " & interact
            Dim strSQLSt As String
            strSQLSt = "SELECT * FROM TelasDef WHERE Nome = '" & strNomeTela & "' ; "
            Dim rs As DAO.Recordset
            rs = gdbTrab.OpenRecordset(strSQLSt, DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' A matching row means the name is taken, so the loop moves to the next number.
            If Not rs.EOF Then
            Else
                GiveNameTela = strNomeTela
                rs.Close()
                Exit For
            End If
            rs.Close()
        Next
    End Function

    Private Sub MnuEditar_Click(sender As System.Object, e As System.EventArgs) Handles MnuEditar.Click
        If trwWCC201Config.SelectedNode.Name.StartsWith("Tela") Then
            Dim nodeCurrent As TreeNode = trwWCC201Config.SelectedNode
            Dim nodeParent As TreeNode = nodeCurrent.Parent
            Dim intPosicao As Integer = nodeCurrent.Index
            ' Abre o form de propriedade.
            frmScreenPropriedade.txtName.Text = gstrucPropTela(intPosicao).sstrNomeTela
            frmScreenPropriedade.fintIndex = intPosicao
            frmScreenPropriedade.ShowDialog()
            ' Acerta a variável global
            ginSelectScreeen = intPosicao
            ' The screen form is looked up by its Name; a closed one is replaced by a new
            ' frmScreen, which is then given the name and caption below.
            If Not MGE_CheckIsFormOpened(gstrucPropTela(intPosicao).frmTela.Name) Then
                ' Abre a nova tela com o nome default mudado pelo usários
                gstrucPropTela(intPosicao).frmTela = New frmScreen
                gstrucPropTela(intPosicao).frmTela.Show()
            Else
                ' Abre a nova tela com o nome default mudado pelo usários
                gstrucPropTela(intPosicao).frmTela.Focus()
            End If
            ' Caso o nome tenha sido mudado, ele joga aqui as informações para dentro do array
            gstrucPropTela(intPosicao).frmTela.Text = gstrucPropTela(intPosicao).sstrNomeTela
            gstrucPropTela(intPosicao).frmTela.Name = "Tela_" & intPosicao
            ' Atualiza a tela no banco na tabela TelasDef
            Dim strSQLSt As String
            ' Indice is rewritten with its own value, so the row keeps its position.
            strSQLSt = "UPDATE TelasDef SET " & _
                       "Indice = '" & intPosicao & "', " & _
                       "Nome = '" & Replace(gstrucPropTela(intPosicao).sstrNomeTela, "'", "''") & "' , " & _
                       "Comentario = '" & Replace(gstrucPropTela(intPosicao).sstrDescTela, "'", "''") & "'  " & _
                       "WHERE Indice = " & intPosicao & "; "
            gdbTrab.Execute(strSQLSt)
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                Call frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deleting keeps three orderings aligned: tree position, gstrucPropTela index and
    ''' TelasDef.Indice. The node is removed and the form closed first. Then the array is shifted
    ''' left and shortened by one, and finally the database rows are deleted and renumbered. For
    ''' example, deleting screen 1 of 0..3 moves entries 2 and 3 to 1 and 2, and rows with Indice 2
    ''' and 3 become 1 and 2.
    ''' </summary>
    Private Sub MnuDeletar_Click(sender As System.Object, e As System.EventArgs) Handles MnuDeletar.Click
        If trwWCC201Config.SelectedNode.Name.StartsWith("Tela") Then
            Dim nodeCurrent As TreeNode = trwWCC201Config.SelectedNode
            Dim intPosicao As Integer = nodeCurrent.Index
            nodeCurrent.Remove()
            ' The form is closed while gstrucPropTela(intPosicao) still holds it, because the
            ' shift below overwrites that entry.
            gstrucPropTela(intPosicao).frmTela.Close()
            ' Apaga ela da Matriz
            With gstrucPropTela
                Dim intNewValuer As Short = gstrucPropTela.Length - 1
                For intContador As Short = 0 To gstrucPropTela.Length - 1
                    If intContador >= intPosicao Then
                        If intContador <> gstrucPropTela.Length - 1 Then
                            gstrucPropTela(intContador) = gstrucPropTela(intContador + 1)
                        End If
                    End If
                Next
                ' Removing the only entry makes this -1, and ReDim Preserve to -1 leaves a
                ' zero-length array.
                intNewValuer = gstrucPropTela.Length - 2
                ReDim Preserve gstrucPropTela(intNewValuer)
                For intContador As Short = 0 To gstrucPropTela.Length - 1
                    ' Recupera a informação gstrucPropTela(intContador + 1)
                    gstrucPropTela(intContador) = gstrucPropTela(intContador)
                    ' Este código serve para mudar o nome do form também. Se deletar uma existente.
                    If gstrucPropTela(intContador).frmTela.Visible Then
                        gstrucPropTela(intContador).frmTela.Name = "Tela_" & intContador
                    End If
                Next
            End With
            ' Deleta da tabela de Config a existenncia da tela removida;
            Dim strSQLSt1 As String = " DELETE * FROM TelasDef WHERE Indice = " & intPosicao & "; "
            gdbTrab.Execute(strSQLSt1)
            Dim strSQLSt2 As String = " DELETE * FROM  TelaControleDef WHERE IndiceTela = " & intPosicao & " ; "
            gdbTrab.Execute(strSQLSt2)
            Dim strSQLSt3 As String = "UPDATE TelasDef SET Indice = Indice - 1 WHERE Indice > " & intPosicao & "; "
            gdbTrab.Execute(strSQLSt3)
            Dim strSQLSt4 As String = "UPDATE TelaControleDef SET IndiceTela = IndiceTela - 1 WHERE IndiceTela > " & intPosicao & " ; "
            gdbTrab.Execute(strSQLSt4)
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                Call frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' -1 is the Access value for True in the Run column; the array entry and the row are set
    ''' together so the context menu matches the database.
    ''' </summary>
    Private Sub MnuRun_Click(sender As System.Object, e As System.EventArgs) Handles MnuRun.Click
        Dim ntrw As TreeNode = trwWCC201Config.SelectedNode
        Dim intPosicao As Integer = ntrw.Index
        gstrucPropTela(intPosicao).run = True
        Dim strSQLSt As String = "UPDATE TelasDef SET Run = -1 WHERE Indice = " & intPosicao & "; "
        gdbTrab.Execute(strSQLSt)
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            Call frmMain.Sub_IndicarMudanca(True)
        End If
        Call Sub_RunAnimation(True)
    End Sub

    Private Sub mnuParar_Click(sender As Object, e As System.EventArgs) Handles mnuParar.Click
        Dim ntrw As TreeNode = trwWCC201Config.SelectedNode
        Dim intPosicao As Integer = ntrw.Index
        gstrucPropTela(intPosicao).run = False
        ' 0 is the Access value for False in the Run column.
        Dim strSQLSt As String = "UPDATE TelasDef SET Run = 0 WHERE Indice = " & intPosicao & "; "
        gdbTrab.Execute(strSQLSt)
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            Call frmMain.Sub_IndicarMudanca(True)
        End If
        Call Sub_RunAnimation(False)
    End Sub
End Class
