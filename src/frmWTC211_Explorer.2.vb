' Works as an MDI child tree explorer. Selecting a node opens or focuses the matching
' configuration, status, monitoring, chart or communication window, and the context menu adds,
' edits, deletes, runs and stops screen entries under the animation node. Load builds those screen
' nodes from the TelasDef table and fills the shared gstrucPropTela array. Tree child position,
' array index and the Indice column are kept equal, and every screen handler relies on this to
' find its data. BeforeSelect saves the configuration form before AfterSelect reloads it. If that
' reload fails during an upload, the previous equipment configuration table is restored and the
' program goes offline.
Option Compare Text
Imports DAO
Public Class frmWTC211_Explorer
    ''' <summary>
    ''' Passes the same arguments as the call at the end of Load, but with each boolean pair
    ''' reversed.
    ''' </summary>
    Private Sub frmWTC211_Explorer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False)
    End Sub

    Private Sub frmWTC211_Explorer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        trwWTC211Config.ExpandAll()
        trwWTC211Config.Nodes(0).GetNodeCount(True)
        ' Needs a root node with at least one child, otherwise indexing throws before anything
        ' else in Load runs.
        trwWTC211Config.SelectedNode = trwWTC211Config.Nodes(0).Nodes(0)

        ' Forms are looked up by name, so a second explorer load focuses the existing
        ' configuration form instead of opening another.
        If MGE_CheckIsFormOpened("frmWTC211_Config") = False Then
            frmWTC211_Config.Show()
        Else
            frmWTC211_Config.Focus()
        End If
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)

        ' Sets the 32768 bit when the status is positive and clears it otherwise: a status of 1
        ' becomes 32769, and 0 stays 0.
        If gintOnLineStatus > 0 Then
            gintOnLineStatus = gintOnLineStatus Or 32768
        Else
            gintOnLineStatus = gintOnLineStatus And (Not 32768)
        End If

        ' Find with True searches the whole tree, and the first match is taken as the parent for
        ' the screen nodes.
        Dim pTreeNodeTmp As TreeNode = trwWTC211Config.Nodes.Find("nAnimation", True)(0)
        If Not (IsNothing(pTreeNodeTmp)) Then

            ' Ordering by Indice matters: each new node lands at position Nodes.Count, and it is
            ' renamed through Nodes(Indice). This only reaches the added node when the stored
            ' indices run 0, 1, 2 with no gaps and the animation node starts empty.
            Dim strSQL As String = "SELECT * FROM TelasDef Order by Indice ASC ;"
            Dim gdbTela As Recordset
            gdbTela = gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

            If gdbTela.EOF = False Then
                Dim pstrNomeTela As String
                Dim pintIndiceTela As Integer


                Do Until gdbTela.EOF
                    pstrNomeTela = gdbTela.Fields("Nome").Value
                    pintIndiceTela = gdbTela.Fields("Indice").Value

                    ' For a record with Indice 2 and Nome "Tela 2", the third child gets the text
                    ' "Tela 2" and the name "Tela_2".
                    pTreeNodeTmp.Nodes.Add(pstrNomeTela)
                    ' Get a reference to the newly added node and set its name.
                    pTreeNodeTmp.Nodes(pintIndiceTela).Name = "Tela_" & pintIndiceTela
                    gdbTela.MoveNext()

                Loop
            End If
            gdbTela.Close()
            pTreeNodeTmp.ExpandAll()
        End If

        ' Rereads the same table into gstrucPropTela, so array slots line up with the node indices
        ' just created.
        Sub_AtualizaArray()
    End Sub
    ''' <summary>
    ''' Parent and main window are set here in the constructor, so the form is already an MDI child
    ''' when it is first shown and Load runs.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        MdiParent = frmMain
        frmMain.Show()
    End Sub
    ''' <summary>
    ''' Parent checks come first. Any child of nCConfig is handled like nCConfig itself and never
    ''' reaches the name checks below. A root node has no parent and does nothing.
    ''' </summary>
    Private Sub trwWTC211Config_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) _
    Handles trwWTC211Config.AfterSelect

        Dim pInt16Indice As Int16
        pInt16Indice = e.Node.Index

        Dim pTreeNodeTmp As TreeNode = e.Node.Parent

        ' Records a failed reload of the configuration controls, and this drives the rollback at
        ' the end of the method.
        Dim pblnShowMsgBoxFlag As Boolean = False

        If (IsNothing(pTreeNodeTmp)) Then
        ElseIf pTreeNodeTmp.Name = "nCConfig" Then
            ' Se o no clicado for filho de nCConfig, faz o mesmo que se o proprio no fosse clicado.
            If (MGE_CheckIsFormOpened("frmWTC211_Config") = False) Then
                frmWTC211_Config.Show()
            Else
                frmWTC211_Config.Focus()
            End If

            ' The reload runs after the form is shown or focused. A failure is reported but does
            ' not stop the selection.
            If (Not (frmWTC211_Config.FunBlnUpdateControlsWTC211)) Then
                MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                pblnShowMsgBoxFlag = True
            End If
        ElseIf (e.Node.Name = "nCConfig") Then
            ' Se o no clicado for nCConfig, faz o que deve ser realizado.
            If (MGE_CheckIsFormOpened("frmWTC211_Config") = False) Then
                frmWTC211_Config.Show()
            Else
                frmWTC211_Config.Focus()
            End If

            If (Not (frmWTC211_Config.FunBlnUpdateControlsWTC211)) Then
                MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                pblnShowMsgBoxFlag = True
            End If
        ElseIf (e.Node.Name = "nVizualizarStatus") Then
            ' For the status, Modbus, chart and communication windows, if the form is closed and
            ' bit 0 of gintOnLineStatus is set, only a global flag is raised and nothing is shown
            ' here.
            If (MGE_CheckIsFormOpened("frmWTC211_MonitoraStatus") = False) Then
                If (gintOnLineStatus And 1) Then
                    gblnShowfrmMonitoraAlarmeWTC211 = True
                Else
                    frmWTC211_MonitoraStatus.Show()
                End If

            Else
                frmWTC211_MonitoraStatus.Focus()
            End If

        ElseIf (e.Node.Name = "nMonitoringModbus") Then

            If MGE_CheckIsFormOpened("frmmonitoracao") = False Then
                If gintOnLineStatus And 1 Then
                    gblnShowFormMonitoracao = True
                Else
                    frmmonitoracao.Show()
                End If

            Else
                frmmonitoracao.Focus()
            End If

        ElseIf (e.Node.Name = "nGrafico") Then

            If MGE_CheckIsFormOpened("frmWTC211_Chart") = False Then
                If (gintOnLineStatus And 1) Then
                    gblnShowFormGrafico = True
                Else
                    frmWTC211_Chart.Show()
                End If

            Else
                frmWTC211_Chart.Focus()
            End If

        ElseIf (e.Node.Name = "nCommunication") Then

            ' The communication dialog is modal. The MnuGoOnline menu and toolbar are adjusted
            ' only after it closes.
            If MGE_CheckIsFormOpened("frmWTC211_Dwl_Up") = False Then
                If (gintOnLineStatus And 1) Then
                    gblnShowfrmWTC211_Dwl_Up = True
                Else
                    frmOnline.ShowDialog()
                    ' Atualiza os menus de comunicacao 
                    frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                End If
            Else
                If (gintOnLineStatus And 1) Then
                    frmWTC211_Dwl_Up.Focus()
                Else
                    ' With bit 0 clear, an already open transfer form is closed before the online
                    ' dialog opens.
                    frmWTC211_Dwl_Up.Close()
                    frmOnline.ShowDialog()
                    ' Atualiza os menus de comunicacao 
                    frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                End If
            End If
        End If

        ' Rollback runs only when an upload is in progress and the configuration reload failed.
        If gblnUploading And pblnShowMsgBoxFlag Then
            'An upload has been under way while the user was changing the configuration
            MsgBox("Os dados de upload serão descartados. O Garravel irá usar a configuração anterior como referência.", vbInformation)

            ' Get the equipment name and modelcode from the actually opened equipment to perform the restore
            ' process.
            Dim pintIDEqui As Integer
            Dim pstrNameEqui As String
            pintIDEqui = 0
            pstrNameEqui = String.Empty

            Call Sub_GetIDandNomeEqui(pintIDEqui, pstrNameEqui)

            ' Order matters: <name>_Config is dropped, rebuilt by copying <name>_Config_Atual, and
            ' only then is the backup deleted. Deleting the backup first would leave nothing to
            ' copy.
            ModSub_DeletaTabela(gdbTrab, pstrNameEqui & "_Config")
            Call ModSub_CopiaTabela(pstrNameEqui & "_Config_Atual", gdbTrab, gdbTrab, gstrAppPathDB, "Trab.mdb", pstrNameEqui & "_Config")
            Call ModSub_DeletaTabela(gdbTrab, pstrNameEqui & "_Config_Atual")

            ' After the restore, the online status is zeroed, the online menu entries are adjusted
            ' and the program goes offline.
            gintOnLineStatus = 0
            ' Atualiza os menus de comunicacao 
            frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, False, frmMain._tbToolBar_Online, Nothing, Nothing, False)

            frmMain.sub_GoOffline()
            gblnStopLooking = False
        End If

    End Sub
    ''' <summary>
    ''' Clears the array and regrows it record by record with ReDim Preserve. Its length ends at the
    ''' last Indice plus one, for example three rows with Indice 0, 1, 2 give length 3. An empty
    ''' table leaves it Nothing.
    ''' </summary>
    Private Sub Sub_AtualizaArray()
        gstrucPropTela = Nothing

        Dim strSQL As String = "SELECT * FROM TelasDef Order by Indice ASC ;"
        Dim gdbTela As Recordset
        gdbTela = gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

        If gdbTela.EOF = False Then
            Dim pstrNomeTela As String
            Dim pintIndiceTela As Integer
            Dim pTmpDesc As String
            Dim pblnRun As Boolean

            Do Until gdbTela.EOF
                pstrNomeTela = gdbTela.Fields("Nome").Value
                pintIndiceTela = gdbTela.Fields("Indice").Value
                pTmpDesc = gdbTela.Fields("Comentario").Value
                pblnRun = gdbTela.Fields("Run").Value

                ReDim Preserve gstrucPropTela(pintIndiceTela)
                ' Every slot starts out referring to the frmScreen default instance. Screens
                ' created or edited later get their own New frmScreen.
                gstrucPropTela(pintIndiceTela).frmTela = frmScreen
                gstrucPropTela(pintIndiceTela).sstrNomeTela = pstrNomeTela
                gstrucPropTela(pintIndiceTela).sstrDescTela = pTmpDesc
                gstrucPropTela(pintIndiceTela).run = pblnRun

                gdbTela.MoveNext()
            Loop
        End If
        gdbTela.Close()
    End Sub

    Private Sub trwWTC211Config_BeforeSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwWTC211Config.BeforeSelect
        ' Checar se os dados da configuracao foram alterados.
        If Not (IsNothing(trwWTC211Config.SelectedNode)) Then
            If MGE_CheckIsFormOpened("frmWTC211_Config") = True Then
                If Not (frmWTC211_Config.FunBlnSalvarConfigDB_WTC211) Then
                    MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The left button repeats the AfterSelect dispatch, but only when the clicked node has the
    ''' same name as the selected node and has a parent. The right button prepares the popup menu
    ''' for the kind of node clicked.
    ''' </summary>
    Private Sub trwWTC211Config_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwWTC211Config.NodeMouseClick

        ' Clicando com o mouse faz a apresentacao na tela.
        Dim pTreeNodePai As TreeNode = trwWTC211Config.SelectedNode
        Dim pTreeNodePaiTmp As TreeNode = pTreeNodePai.Parent


        Dim pTreeNodeCLickNode As TreeNode = e.Node

        Dim pTreeNodeCLickNodeDadoTmp As TreeNode = pTreeNodeCLickNode.Parent

        Dim pInt16Indice As Int16
        pInt16Indice = pTreeNodeCLickNode.Index

        If e.Button = Windows.Forms.MouseButtons.Left Then ' Acao do botao esquerdo.

            If pTreeNodePai.Name = pTreeNodeCLickNode.Name Then
                ' o no selecionado eh o nó expandido acessa todos os dados do no expandido
                With frmWTC211_Config

                    If Not (IsNothing(pTreeNodeCLickNodeDadoTmp)) Then

                        ' Parent checks come first here as in AfterSelect, and the nCommunication
                        ' branch below does nothing on a click.
                        If (pTreeNodeCLickNodeDadoTmp.Name = "nCConfig") Then
                            If (MGE_CheckIsFormOpened("frmWTC211_Config") = False) Then
                                frmWTC211_Config.Show()
                            Else
                                frmWTC211_Config.Focus()
                            End If

                            If (Not (frmWTC211_Config.FunBlnUpdateControlsWTC211)) Then
                                MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                            End If
                        ElseIf (pTreeNodeCLickNode.Name = "nCConfig") Then
                            If (MGE_CheckIsFormOpened("frmWTC211_Config") = False) Then
                                frmWTC211_Config.Show()
                            Else
                                frmWTC211_Config.Focus()
                            End If

                            If (Not (frmWTC211_Config.FunBlnUpdateControlsWTC211)) Then
                                MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                            End If
                        ElseIf (e.Node.Name = "nVizualizarStatus") Then
                            If (MGE_CheckIsFormOpened("frmWTC211_MonitoraStatus") = False) Then
                                If (gintOnLineStatus And 1) Then
                                    gblnShowfrmMonitoraAlarmeWTC211 = True
                                Else
                                    frmWTC211_MonitoraStatus.Show()
                                End If

                            Else
                                frmWTC211_MonitoraStatus.Focus()
                            End If

                        ElseIf (pTreeNodeCLickNode.Name = "nMonitoringModbus") Then

                            If MGE_CheckIsFormOpened("frmmonitoracao") = False Then
                                If gintOnLineStatus And 1 Then
                                    gblnShowFormMonitoracao = True
                                Else
                                    frmmonitoracao.Show()
                                End If

                            Else
                                frmmonitoracao.Focus()
                            End If

                        ElseIf (pTreeNodeCLickNode.Name = "nGrafico") Then

                            If MGE_CheckIsFormOpened("frmWTC211_Chart") = False Then
                                If (gintOnLineStatus And 1) Then
                                    gblnShowFormGrafico = True
                                Else
                                    frmWTC211_Chart.Show()
                                End If

                            Else
                                frmWTC211_Chart.Focus()
                            End If

                        ElseIf (pTreeNodeCLickNode.Name = "nCommunication") Then

                        End If

                    End If
                End With
            End If

        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then ' Acao do botao direito.
            Dim pInt16Indice_Prox As Int16
            pInt16Indice_Prox = pInt16Indice + 1
            ' limpando os estados de cada item do menu de popup
            ' Fazendo com que nada esteja selecionado
            MnuDeletar.Checked = False
            MnuEditar.Checked = False
            MnuNovo.Checked = False
            MnuRun.Checked = False
            mnuParar.Checked = False

            ' Fazendo com que nada esteja habilitados
            MnuDeletar.Enabled = False
            MnuEditar.Enabled = False
            MnuNovo.Enabled = False
            MnuRun.Enabled = False
            mnuParar.Enabled = False

            If pTreeNodeCLickNode.Name.StartsWith("nAnima") Then ' Clicou com o botao direito do mouse no no de animacao
                Call Sub_HabilitaDesabilitaMenuPopUp(True)
                ' Atualizando os estados de cada item do menu de popup
                MnuDeletar.Enabled = False
                MnuEditar.Enabled = False
                MnuRun.Enabled = False

                MnuNovo.Enabled = True ' Apresentando a tela.

                mnuParar.Enabled = False

            ElseIf pTreeNodeCLickNode.Name.StartsWith("Tela") Then ' Clicou com o botao direito do mouse na tela
                ' Selecting the right-clicked screen matters because the New, Edit, Delete, Run
                ' and Stop handlers all act on SelectedNode.
                trwWTC211Config.SelectedNode = pTreeNodeCLickNode
                Call Sub_HabilitaDesabilitaMenuPopUp(True)
                MnuDeletar.Enabled = True
                MnuEditar.Enabled = True
                MnuNovo.Enabled = False

                ' Run and Stop are offered only while gintOnLineStatus is nonzero. Exactly one of
                ' them is enabled, opposite to the screen's current run flag, which is read by
                ' node index.
                If gintOnLineStatus <> 0 Then
                    If gstrucPropTela(pTreeNodeCLickNode.Index).run Then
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
            ' Attached on every right click after the items are set, whatever kind of node was
            ' clicked.
            Me.ContextMenuStrip = MnuWMB101_Animation
        End If
    End Sub
    ''' <summary>
    ''' Mostra ou esconde todos os itens do menu de popup
    ''' </summary>
    ''' <param name="pblnControl">True=(mostra), False=(esconde)</param>
    ''' <remarks></remarks>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pblnControl As Boolean)
        ' Analisando item por item.
        Dim pint32ITem As Int32 = 0
        ' Only Visible changes here. Enabled states are left to the caller, which sets them after
        ' this call.
        For pint32ITem = 0 To MnuWMB101_Animation.Items.Count - 1
            MnuWMB101_Animation.Items(pint32ITem).Visible = pblnControl
        Next
    End Sub

    ''' <summary>
    ''' Acts only with the animation node selected. The new screen takes the next position, so with
    ''' three screens it gets index 3, the first free name from "Tela 3" on, and the node name
    ''' "Tela_3".
    ''' </summary>
    Private Sub MnuNovo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuNovo.Click
        If trwWTC211Config.SelectedNode.Name.StartsWith("nAnima") Then
            Dim pTreeNodeExp As TreeNode = trwWTC211Config.SelectedNode
            Dim pTreeNodeTmp As TreeNode = pTreeNodeExp.Parent


            Dim pIndiceNovoNo As Integer = pTreeNodeExp.Nodes.Count

            Dim pstrNomeTela As String

            pstrNomeTela = GiveNameTela(pIndiceNovoNo)

            ' Primeiro adiciona o nó.
            pTreeNodeExp.Nodes.Add(pstrNomeTela)
            ' Depois seta o nome do nó.
            pTreeNodeExp.Nodes(pIndiceNovoNo).Name = "Tela_" & pIndiceNovoNo
            pTreeNodeExp.ExpandAll()
            ' Replicando a redim para o array gstrtuctPropTela.
            ReDim Preserve gstrucPropTela(pIndiceNovoNo)
            gstrucPropTela(pIndiceNovoNo).sstrNomeTela = pstrNomeTela

            'Abrir o form de definicao das props da tela
            ginSelectScreeen = pIndiceNovoNo
            frmScreenPropriedade.txtName.Text = pstrNomeTela ' nome
            frmScreenPropriedade.fintIndex = pIndiceNovoNo ' sera utilizado para comparacao de indices.
            frmScreenPropriedade.ShowDialog()

            ' atualiza os dados no objeto.
            gstrucPropTela(pIndiceNovoNo).frmTela = New frmScreen
            gstrucPropTela(pIndiceNovoNo).frmTela.Name = "Tela_" & pIndiceNovoNo
            gstrucPropTela(pIndiceNovoNo).frmTela.Text = gstrucPropTela(pIndiceNovoNo).sstrNomeTela


            gstrucPropTela(pIndiceNovoNo).frmTela.Show()
            'Atualizando Tabela
            gdbTrab.Execute("INSERT INTO TelasDef (Indice, Nome, Comentario) VALUES ('" & pIndiceNovoNo & "','" & Replace(gstrucPropTela(pIndiceNovoNo).sstrNomeTela, "'", "''") & "','" & Replace(gstrucPropTela(pIndiceNovoNo).sstrDescTela, "'", "''") & "' );")

            ' The change mark is raised only when a project file is open or has been saved.
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then frmMain.Sub_IndicarMudanca(True)
        End If
    End Sub
    ''' <summary>
    ''' Tries "Tela i" from the given number up to 200 and returns the first name not found in
    ''' TelasDef. Starting at 2 with "Tela 2" taken and "Tela 3" free gives "Tela 3". If every name
    ''' through 200 is taken, or the start is above 200, no value is assigned and Nothing is
    ''' returned.
    ''' </summary>
    Private Function GiveNameTela(ByVal pintTelaProp As Integer) As String
        Dim i As Integer
        For i = pintTelaProp To 200
            Dim pstrNome As String = "Tela " & i

            Dim strSQL As String = "SELECT * FROM TelasDef WHERE Nome = '" & pstrNome & "' ; "
            Dim gdbTela As Recordset
            gdbTela = gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

            If gdbTela.EOF Then
                GiveNameTela = pstrNome
                gdbTela.Close()
                Exit For
            End If
            gdbTela.Close()
        Next

    End Function
    ''' <summary>
    ''' Acts only on a screen node. The property dialog runs first, then the screen form is shown or
    ''' focused, and finally the row is rewritten from the array entry.
    ''' </summary>
    Private Sub MnuEditar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuEditar.Click
        If trwWTC211Config.SelectedNode.Name.StartsWith("Tela") Then
            Dim pTreeNodeExp As TreeNode = trwWTC211Config.SelectedNode
            Dim pTreeNodeTmp As TreeNode = pTreeNodeExp.Parent
            Dim pintIndice As Integer = pTreeNodeExp.Index
            'Exibir um form com as propriedades da tela
            frmScreenPropriedade.txtName.Text = gstrucPropTela(pintIndice).sstrNomeTela ' nome

            frmScreenPropriedade.fintIndex = pintIndice ' sera utilizado para comparacao de indices.

            frmScreenPropriedade.ShowDialog()

            ginSelectScreeen = pintIndice

            ' The form is looked up by its Name. If it is not found open, a new frmScreen replaces
            ' the stored reference.
            If MGE_CheckIsFormOpened(gstrucPropTela(pintIndice).frmTela.Name) = False Then
                gstrucPropTela(pintIndice).frmTela = New frmScreen
                gstrucPropTela(pintIndice).frmTela.Show()
            Else
                gstrucPropTela(pintIndice).frmTela.Focus()
            End If
            gstrucPropTela(pintIndice).frmTela.Text = gstrucPropTela(pintIndice).sstrNomeTela
            gstrucPropTela(pintIndice).frmTela.Name = "Tela_" & pintIndice

            ' Indice is rewritten with its own value, so the row keeps its position and only the
            ' name and comment change.
            gdbTrab.Execute("UPDATE TelasDef SET Indice = '" & pintIndice & "', Nome = '" & Replace(gstrucPropTela(pintIndice).sstrNomeTela, "'", "''") & "' , Comentario = '" & Replace(gstrucPropTela(pintIndice).sstrDescTela, "'", "''") & "'  WHERE Indice = " & pintIndice & "; ")

            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then frmMain.Sub_IndicarMudanca(True)

        End If
    End Sub

    ''' <summary>
    ''' The node is removed and its screen form closed before the array is compacted, while
    ''' pintIndice still points at the deleted entry.
    ''' </summary>
    Private Sub MnuDeletar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click
        If trwWTC211Config.SelectedNode.Name.StartsWith("Tela") Then
            Dim pTreeNodeExp As TreeNode = trwWTC211Config.SelectedNode

            Dim pintIndice As Integer = pTreeNodeExp.Index

            pTreeNodeExp.Remove()

            gstrucPropTela(pintIndice).frmTela.Close()
            Dim i As Int16


            ' Entries after the deleted one move down one slot. For example, deleting 1 from 0..3
            ' copies 2 into 1 and 3 into 2, leaving a duplicate in the last slot.
            For i = 0 To gstrucPropTela.Length() - 1
                If i >= pintIndice Then
                    If i <> gstrucPropTela.Length - 1 Then
                        gstrucPropTela(i) = gstrucPropTela(i + 1)
                    End If
                End If
            Next
            ' The upper bound becomes Length minus 2, which drops that duplicate and shrinks the
            ' array by one.
            ReDim Preserve gstrucPropTela(gstrucPropTela.Length() - 2)

            ' Every screen form, closed ones included, gets its Name renumbered to its new array
            ' position, so "Tela_" & i matches the index again.
            For i = 0 To gstrucPropTela.Length() - 1
                If Not gstrucPropTela(i).frmTela Is Nothing Then
                    gstrucPropTela(i).frmTela.Name = "Tela_" & i
                End If
            Next
            ' BD_WTC211
            gdbTrab.Execute(" DELETE * FROM TelasDef WHERE Indice = " & pintIndice & "; ")

            gdbTrab.Execute(" DELETE * FROM  TelaControleDef WHERE IndiceTela = " & pintIndice & " ; ")

            ' Both tables decrement every higher index by one, matching the array shift, so rows 2
            ' and 3 become 1 and 2.
            gdbTrab.Execute("UPDATE TelasDef SET Indice = Indice - 1 WHERE Indice > " & pintIndice & "; ")
            gdbTrab.Execute("UPDATE TelaControleDef SET IndiceTela = IndiceTela - 1 WHERE IndiceTela > " & pintIndice & " ; ")
            ' BD_WTC211

            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then frmMain.Sub_IndicarMudanca(True)
        End If

    End Sub

    ''' <summary>
    ''' Run sets the screen's flag in memory and in TelasDef, where Jet stores True as -1, and then
    ''' starts the animation.
    ''' </summary>
    Private Sub MnuRun_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuRun.Click
        Dim pIndice As Integer = trwWTC211Config.SelectedNode.Index
        gstrucPropTela(pIndice).run = True
        gdbTrab.Execute("UPDATE TelasDef SET Run = -1 WHERE Indice = " & pIndice & "; ")
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then frmMain.Sub_IndicarMudanca(True)
        ' BD_WTC211
        Sub_RunAnimation(True)
    End Sub

    ''' <summary>
    ''' Stop mirrors Run, storing 0 as False before stopping the animation.
    ''' </summary>
    Private Sub mnuParar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuParar.Click
        Dim pIndice As Integer
        pIndice = trwWTC211Config.SelectedNode.Index
        gstrucPropTela(pIndice).run = False
        gdbTrab.Execute("UPDATE TelasDef SET Run = 0 WHERE Indice = " & pIndice & "; ")
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then frmMain.Sub_IndicarMudanca(True)
        ' BD_WTC211
        Sub_RunAnimation(False)
    End Sub


End Class
