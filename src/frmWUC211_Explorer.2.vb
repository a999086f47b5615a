' Drives a tree-view explorer for one equipment configuration, shown as an MDI child of frmMain.
' Load names the window and root node after the configuration and opens the configuration form. It
' then fills the animation branch with one child per TelasDef row and rebuilds the global
' gstrucPropTela array from the same table. Selecting or re-clicking a node first saves the
' configuration form (BeforeSelect), then refreshes it or opens the status, monitoring, chart or
' communication window, setting global flags instead while bit 1 of gintOnLineStatus is set. The
' right-click menu creates, edits, deletes, runs or stops screens, keeping the tree children,
' gstrucPropTela and the TelasDef Indice column aligned by position.
Option Compare Text

Public Class frmWUC211_Explorer

#Region "Eventos do Formulario"

    ''' <summary>
    ''' On close, passes mnuConfiguracao and the configuration toolbar button to
    ''' frmMain.sub_AjustaMenuToolBar with the boolean arguments swapped relative to the call made
    ''' in Load.
    ''' </summary>
    Private Sub frmWUC211_Explorer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        With frmMain
            .sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False)
        End With
    End Sub

    ''' <summary>
    ''' The order matters here: Sub_AtualizaArray runs last and rebuilds gstrucPropTela from the
    ''' same ordered TelasDef query that has just produced the screen nodes, so node positions and
    ''' array positions agree.
    ''' </summary>
    Private Sub frmWUC211_Explorer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        'Ajustando variáveis para edição de Configuração
        '===============================================
        Dim intNumConfig As Integer = 0
        Dim strNomeConfig As String = String.Empty
        ' Sub_GetIDandNomeEqui fills both variables by reference; the name then titles the window
        ' and the root node keyed "WUC211".
        Call Sub_GetIDandNomeEqui(intNumConfig, strNomeConfig)
        'Ajustando o nome da janela
        Me.Text = strNomeConfig & " Explorer"


        'Ajustando nome da configuração no treeView
        trwWUC211Config.Nodes("WUC211").Text = strNomeConfig

        trwWUC211Config.ExpandAll()
        trwWUC211Config.Nodes(0).GetNodeCount(True)


        ' Starts with the first child of the first root selected, which needs the designer tree to
        ' hold at least one root with one child.
        trwWUC211Config.SelectedNode = trwWUC211Config.Nodes(0).Nodes(0)

        'Exibindo a tela de configuração
        If Not MGE_CheckIsFormOpened("frmWUC211_Config") Then
            frmWUC211_Config.Show()
        Else
            frmWUC211_Config.Focus()
        End If

        'Ajusta o menu de Configuração
        With frmMain
            .sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)
        End With

        'Ajustando o estado das propriedades para permitir Poll automático
        '=================================================
        If Mod_Comm.gintOnLineStatus > 0 Then
            ' Bit value 4096 is set only while some other status bit is on and is cleared
            ' otherwise; for example a status of 1 becomes 4097, while a status of 0 stays 0.
            Mod_Comm.gintOnLineStatus = Mod_Comm.gintOnLineStatus Or 4096
        Else
            Mod_Comm.gintOnLineStatus = Mod_Comm.gintOnLineStatus And Not (4096)
        End If


        'Carregando No Treeview as Telas existentes na configuração
        '==========================================================
        Dim strSQL As String
        Dim adoRegistro As DAO.Recordset
        Dim strNomeTela As String
        Dim intIndice As Integer
        Dim nNode As TreeNode
        ' Find searches the whole tree, children included, for the node named "nAnimation"; its
        ' children are the screen nodes that the right-click menu works on, and that menu
        ' recognises the container by the "nAnima" prefix.
        nNode = trwWUC211Config.Nodes.Find("nAnimation", True)(0)


        If Not IsNothing(nNode) Then
            ' Rows come in ascending Indice, so each new child lands at position Indice and can be
            ' reached as Nodes(intIndice); this relies on Indice values running 0, 1, 2 without
            ' gaps. For rows 0, 1 and 2 the third row is added third and named "Tela_2".
            strSQL = "SELECT * FROM TelasDef Order by Indice ASC ;"
            adoRegistro = gdbTrab.OpenRecordset(strSQL)
            If Not adoRegistro.EOF Then
                Do While Not adoRegistro.EOF
                    strNomeTela = adoRegistro.Fields("Nome").Value
                    intIndice = adoRegistro.Fields("Indice").Value
                    nNode.Nodes.Add(strNomeTela)
                    nNode.Nodes(intIndice).Name = "Tela_" & intIndice
                    adoRegistro.MoveNext()
                Loop
            End If
            adoRegistro.Close()

            nNode.ExpandAll()
        End If
        ' Rebuilds gstrucPropTela only after the nodes exist, so both are filled from the same
        ' ordered rows.
        Call Sub_AtualizaArray()
    End Sub
    ''' <summary>
    ''' Makes this window an MDI child of frmMain and shows frmMain, so creating this form also
    ''' brings up the main window.
    ''' </summary>
    Public Sub New()
        Call InitializeComponent()
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub

#End Region

#Region "Eventos do Treeview"



   ''' <summary>
   ''' Only nodes with a parent are handled, so selecting a root does nothing. Children of
   ''' "nCConfig" and "nCConfig" itself refresh the configuration form, while the other named nodes
   ''' open their own window. A failed FunBlnUpdateControlsWUC211 is recorded in blnErroSalvando for
   ''' the upload rollback at the end.
   ''' </summary>
   Private Sub trwWUC211Config_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trwWUC211Config.AfterSelect



        Dim intDestinationIndex As Short = e.Node.Index
        Dim nSourceNode As TreeNode
        Dim blnErroSalvando As Boolean


        nSourceNode = e.Node.Parent
        blnErroSalvando = False

        'Save the New Position (Nó que está sendo clicado
        '================================================
        If Not IsNothing(nSourceNode) Then

            'Se o destino é um nodo de configuração existente e esta aberto em EXP, SALVA NO DB
            '==================================================================================
            If nSourceNode.Name = "nCConfig" Then
                If Not MGE_CheckIsFormOpened("frmWUC211_Config") Then
                    frmWUC211_Config.Show()
                Else
                    frmWUC211_Config.Focus()
                End If

                'Caso não consiga atualizar todos os dados e aviso ao usuário
                If Not frmWUC211_Config.FunBlnUpdateControlsWUC211 Then
                    MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                    blnErroSalvando = True
                End If

            ElseIf e.Node.Name = "nCConfig" Then
                If Not MGE_CheckIsFormOpened("frmWUC211_Config") Then
                    frmWUC211_Config.Show()
                Else
                    frmWUC211_Config.Focus()
                End If

                'Caso não consiga atualizar todos os dados e aviso ao usuário
                If Not frmWUC211_Config.FunBlnUpdateControlsWUC211 Then
                    MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                    blnErroSalvando = True
                End If

            ElseIf e.Node.Name = "nVizualizarStatus" Then
                If Not MGE_CheckIsFormOpened("frmWUC211_MonitoraStatus") Then
                    ' With bit 1 of gintOnLineStatus set, the window is not shown here but
                    ' requested through a global flag; with it clear the window is shown directly.
                    ' The monitoring and chart branches follow the same rule.
                    If (gintOnLineStatus And 1) <> 0 Then
                        gblnShowfrmMonitoraAlarmeWUC211 = True
                    Else
                        frmWUC211_MonitoraStatus.Show()
                    End If
                Else
                    frmWUC211_MonitoraStatus.Focus()
                End If

            ElseIf e.Node.Name = "nMonitoringModbus" Then
                If Not MGE_CheckIsFormOpened("frmmonitoracao") Then
                    If (gintOnLineStatus And 1) <> 0 Then
                        gblnShowFormMonitoracao = True
                    Else
                        frmmonitoracao.Show()
                    End If
                Else
                    frmmonitoracao.Focus()
                End If

            ElseIf e.Node.Name = "nGrafico" Then
                If Not MGE_CheckIsFormOpened("frmWUC211_Chart") Then
                    If (gintOnLineStatus And 1) <> 0 Then
                        gblnShowFormGrafico = True
                    Else
                        frmWUC211_Chart.Show()
                    End If
                Else
                    frmWUC211_Chart.Focus()
                End If

            ElseIf e.Node.Name = "nCommunication" Then
                ' Communication goes through frmOnline: with bit 1 clear it shows frmOnline
                ' modally and then updates the go-online menu and toolbar. An already open
                ' transfer window is focused while bit 1 is set, or closed first otherwise.
                If Not MGE_CheckIsFormOpened("frmWUC211_Dwl_Up") Then
                    If (gintOnLineStatus And 1) <> 0 Then
                        gblnShowfrmWUC211_Dwl_Up = True
                    Else
                        frmOnline.ShowDialog()
                        frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                    End If
                Else
                    If (gintOnLineStatus And 1) <> 0 Then
                        frmWUC211_Dwl_Up.Focus()
                    Else
                        frmWUC211_Dwl_Up.Close()
                        frmOnline.ShowDialog()
                        frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)

                    End If
                  End If
            End If
        End If

        'Caso seja uma configuração aberta durante um Upload, mudou sobrepor, reler
        '==========================================================================
        If gblnUploading And blnErroSalvando Then
            ' Runs only when an upload is in progress and refreshing the configuration form
            ' failed. The configuration table is then replaced by the copy held in the
            ' "_Config_Atual" table, that copy is deleted, and the program goes offline.
            MsgBox("Os dados de upload serão descartados. O Garravel irá usar a configuração anterior como referência.", MsgBoxStyle.Information)


            'Numero e Nome da configuração
            '=============================
            Dim intNumConfig As Integer = 0
            Dim strNomeConfig As String = String.Empty
            ' The name is fetched again because the table names are built from it; a configuration
            ' named X uses X_Config and X_Config_Atual. The old table is deleted before the copy
            ' is written under its name.
            Call Sub_GetIDandNomeEqui(intNumConfig, strNomeConfig)

            'Apaga a tabela de configuração
            '==============================
            Call ModSub_DeletaTabela(gdbTrab, strNomeConfig & "_Config")

            'Copia a tabela temporária para a tabela da configuração
            '=======================================================
            Call ModSub_CopiaTabela(strNomeConfig & "_Config_Atual", gdbTrab, gdbTrab, gstrAppPathDB, "Trab.mdb", strNomeConfig & "_Config")

            'Apaga a tabela temporária
            '=========================
            Call ModSub_DeletaTabela(gdbTrab, strNomeConfig & "_Config_Atual")

            'Muda o status para Off Line
            '===========================
            gintOnLineStatus = 0
            ' gintOnLineStatus is zeroed before the menu update and sub_GoOffline, clearing every
            ' status bit including 4096.
            frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, False, frmMain._tbToolBar_Online, Nothing, Nothing, False)
            frmMain.sub_GoOffline()

            gblnStopLooking = False
        End If
    End Sub

    ''' <summary>
    ''' Erase empties the array, then each TelasDef row extends it with ReDim Preserve up to that
    ''' row's Indice, so the final length is the highest Indice plus one. Rows 0, 1, 2 leave three
    ''' entries; a missing Indice would leave an entry with default fields in between.
    ''' </summary>
    Private Sub Sub_AtualizaArray()
        'REDEFININDO O ARRAY DEFINIÇÃO DA TELA


        Erase gstrucPropTela
        Dim strSQL As String
        Dim adoRegistro As DAO.Recordset
        Dim strNomeTela As String
        Dim intIndice As Integer
        Dim strComentario As String
        Dim Run As Boolean


        strSQL = "SELECT * FROM TelasDef Order by Indice ASC ;"
        adoRegistro = gdbTrab.OpenRecordset(strSQL)
        If Not adoRegistro.EOF Then
            Do While Not adoRegistro.EOF
                strNomeTela = adoRegistro.Fields("Nome").Value
                intIndice = adoRegistro.Fields("Indice").Value
                strComentario = adoRegistro.Fields("Comentario").Value
                ' The stored run state is what the right-click menu uses to choose between
                ' enabling Run and Parar.
                Run = adoRegistro.Fields("Run").Value
                ReDim Preserve gstrucPropTela(intIndice)
                ' Every entry starts out pointing at the frmScreen default instance; MnuNovo_Click
                ' and MnuEditar_Click assign a separate New frmScreen to an entry.
                gstrucPropTela(intIndice).frmTela = frmScreen
                gstrucPropTela(intIndice).sstrNomeTela = strNomeTela
                gstrucPropTela(intIndice).sstrDescTela = strComentario
                gstrucPropTela(intIndice).run = Run
                adoRegistro.MoveNext()
            Loop
        End If
        adoRegistro.Close()

    End Sub
    
    ''' <summary>
    ''' Fires before the selection moves. If a node is already selected and the configuration form
    ''' is open, that form is saved to the database, so the outgoing node's edits are written before
    ''' AfterSelect refreshes the form. A failed save is only reported and the selection change is
    ''' not cancelled.
    ''' </summary>
    Private Sub trwWUC211Config_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwWUC211Config.BeforeSelect
        If Not IsNothing(trwWUC211Config.SelectedNode) Then
            If MGE_CheckIsFormOpened("frmWUC211_Config") Then
                If Not frmWUC211_Config.FunBlnSalvarConfigDB_WUC211 Then
                    MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A left click on a node with the same name as the selected one repeats the AfterSelect
    ''' dispatch, because clicking the current selection raises no AfterSelect; failures here are
    ''' reported but do not trigger the upload rollback. A right click prepares and attaches the
    ''' context menu.
    ''' </summary>
    Private Sub trwWUC211Config_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwWUC211Config.NodeMouseClick
        Dim nSourceNode As TreeNode
        Dim nDestinationNode As TreeNode
        Dim Cconfig As frmWUC211_Config
        Dim intSourceIndex As Short
        Dim intDestinationIndex As Short

        nSourceNode = trwWUC211Config.SelectedNode
        Dim s = nSourceNode.Parent

        nDestinationNode = e.Node
        Dim d = nDestinationNode.Parent
        intSourceIndex = nDestinationNode.Index

        If e.Button = Windows.Forms.MouseButtons.Left Then


            ' Option Compare Text makes this name comparison case-insensitive.
            If nSourceNode.Name = nDestinationNode.Name Then
                Cconfig = frmWUC211_Config
                'Save the New Position
                '=========================================
                If Not IsNothing(d) Then

                    If d.Name = "nCConfig" Then
                        'Exibindo a tela de configuração
                        If Not MGE_CheckIsFormOpened("frmWUC211_Config") Then
                            frmWUC211_Config.Show()
                        Else
                            frmWUC211_Config.Focus()
                        End If

                        'Caso não consiga atualizar todos os dados e aviso ao usuário
                        If Not frmWUC211_Config.FunBlnUpdateControlsWUC211 Then
                            MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                        End If

                    ElseIf nDestinationNode.Name = "nCConfig" Then
                        'Exibindo a tela de configuração
                        If Not MGE_CheckIsFormOpened("frmWUC211_Config") Then
                            frmWUC211_Config.Show()
                        Else
                            frmWUC211_Config.Focus()
                        End If

                        'Caso não consiga atualizar todos os dados e aviso ao usuário
                        If Not frmWUC211_Config.FunBlnUpdateControlsWUC211 Then
                            MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                        End If
                    ElseIf e.Node.Name = "nVizualizarStatus" Then
                        If Not MGE_CheckIsFormOpened("frmWUC211_MonitoraStatus") Then
                            If (gintOnLineStatus And 1) <> 0 Then
                                gblnShowfrmMonitoraAlarmeWUC211 = True

                            Else
                                frmWUC211_MonitoraStatus.Show()
                            End If
                        Else
                            frmWUC211_MonitoraStatus.Focus()
                        End If
                    ElseIf nDestinationNode.Name = "nMonitoringModbus" Then
                        If Not MGE_CheckIsFormOpened("frmmonitoracao") Then
                            If (gintOnLineStatus And 1) <> 0 Then
                                gblnShowFormMonitoracao = True

                            Else
                                frmmonitoracao.Show()
                            End If
                        Else
                            frmmonitoracao.Focus()
                        End If
                    ElseIf nDestinationNode.Name = "nGrafico" Then
                        If Not MGE_CheckIsFormOpened("frmWUC211_Chart") Then
                            If (gintOnLineStatus And 1) <> 0 Then
                                gblnShowFormGrafico = True

                            Else
                                frmWUC211_Chart.Show()
                            End If
                        Else
                            frmWUC211_Chart.Focus()
                        End If
                    ElseIf nDestinationNode.Name = "nCommunication" Then
                    End If
                End If
            End If

        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            intDestinationIndex = intSourceIndex + 1


            ' Every item starts unchecked and disabled, so only the items enabled in the matching
            ' branch stay usable.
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
            ' Nodes whose name begins with "nAnima" are the screen container, for which only Novo
            ' is enabled.
            If nDestinationNode.Name.StartsWith("nAnima") Then
                Call Sub_HabilitaDesabilitaMenuPopUp(True)
                MnuDeletar.Enabled = False
                MnuEditar.Enabled = False
                MnuRun.Enabled = False
                MnuNovo.Enabled = True
                mnuParar.Enabled = False
            ElseIf nDestinationNode.Name.StartsWith("Tela") Then
                ' Selecting the right-clicked screen makes Editar, Deletar, Run and Parar act on
                ' it, since those handlers read SelectedNode; this also raises BeforeSelect and
                ' AfterSelect.
                trwWUC211Config.SelectedNode = nDestinationNode
                Call Sub_HabilitaDesabilitaMenuPopUp(True)
                MnuDeletar.Enabled = True
                MnuEditar.Enabled = True
                MnuNovo.Enabled = False
                ' Any nonzero gintOnLineStatus counts as online here. The entry's run flag, looked
                ' up by node position, then enables exactly one of Run and Parar; a screen at
                ' position 2 with run True enables only Parar.
                If gintOnLineStatus Then
                    If gstrucPropTela(nDestinationNode.Index).run Then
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
                ' Any other node hides every popup item rather than disabling it.
                Call Sub_HabilitaDesabilitaMenuPopUp(False)
            End If
            ' The menu is attached to the form itself, so it stays set after this click.
            Me.ContextMenuStrip = MnuWMB101_Animation
        End If

    End Sub
    ''' <summary>
    ''' Sets Visible on every item of MnuWMB101_Animation to pblnControl; Enabled is left to the
    ''' caller.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pblnControl As Boolean)
        Dim intCount As Integer
        With Me
            For intCount = 0 To MnuWMB101_Animation.Items.Count - 1
                .MnuWMB101_Animation.Items(intCount).Visible = pblnControl
            Next intCount
        End With
    End Sub

    ''' <summary>
    ''' Acts only when the container is selected. The new index is the current child count, so with
    ''' three screens the new one gets index 3, node name "Tela_3", array upper bound 3 and a
    ''' TelasDef row with Indice 3.
    ''' </summary>
    Private Sub MnuNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNovo.Click


        Dim nSourceNode As TreeNode
        Dim nDestinationNode As TreeNode
        Dim stringNomeNovaTela As String 'Nome do proximio Nó
        Dim intIndexNovoNo As Integer


        nSourceNode = trwWUC211Config.SelectedNode
        nDestinationNode = nSourceNode.Parent

        If trwWUC211Config.SelectedNode.Name.StartsWith("nAnima") Then
            intIndexNovoNo = nSourceNode.Nodes.Count

            ' GiveNameTela picks the display name starting from the same number, skipping names
            ' already in TelasDef.
            stringNomeNovaTela = GiveNameTela(intIndexNovoNo)


            nSourceNode.Nodes.Add(stringNomeNovaTela)

            nSourceNode.Nodes(intIndexNovoNo).Name = "Tela_" & intIndexNovoNo

            nSourceNode.ExpandAll()
            'Após a criação do nó, incluir o nome da tela no vetor de nome de telas para
            'futura criação do menu
            ReDim Preserve gstrucPropTela(intIndexNovoNo)
            gstrucPropTela(intIndexNovoNo).sstrNomeTela = stringNomeNovaTela

            ' ginSelectScreeen and fintIndex tell the modal property dialog which screen it edits;
            ' ShowDialog blocks, so the window is then created with whatever name sstrNomeTela
            ' holds afterwards.
            ginSelectScreeen = intIndexNovoNo
            With frmScreenPropriedade
                'Agora tem que editar a tela
                .txtName.Text = stringNomeNovaTela
                .fintIndex = intIndexNovoNo
                .ShowDialog()
            End With


            gstrucPropTela(intIndexNovoNo).frmTela = New frmScreen
            gstrucPropTela(intIndexNovoNo).frmTela.Name = "Tela_" & intIndexNovoNo
            gstrucPropTela(intIndexNovoNo).frmTela.Text = gstrucPropTela(intIndexNovoNo).sstrNomeTela
            ' The window is shown before the row is written; the INSERT doubles single quotes in
            ' name and comment so they stay inside the SQL string literals.
            gstrucPropTela(intIndexNovoNo).frmTela.Show()


            'Também incluir no banco de dados
           
            gdbTrab.Execute("INSERT INTO TelasDef (Indice, Nome, Comentario) VALUES ('" & intIndexNovoNo & "','" & _
                                                                                   Replace(gstrucPropTela(intIndexNovoNo).sstrNomeTela, "'", "''") & "','" & _
                                                                                   Replace(gstrucPropTela(intIndexNovoNo).sstrDescTela, "'", "''") & "' );")
            ' The change flag is raised only when a file is open or has been saved; every database
            ' change in this form ends with the same test.
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then frmMain.Sub_IndicarMudanca(True)
        End If
    End Sub
    ''' <summary>
    ''' Returns the first "Tela k", for k from pintTelaProp to 200, that no TelasDef row uses, at
    ''' one query per candidate. With pintTelaProp 3 and "Tela 3" taken, the result is "Tela 4". If
    ''' all are taken the loop ends without assigning, so the function returns Nothing.
    ''' </summary>
    Private Function GiveNameTela(ByVal pintTelaProp As Integer) As String
        'Esta Funçao é responsável por dar o nome de tela + automatico. Ela varre  + abaixo, 
        Dim intTelaCount As Integer
        Dim strNomeTela As String
        Dim strSQL As String
        Dim adoRegistro As DAO.Recordset


        For intTelaCount = pintTelaProp To 200
            strNomeTela = "Tela " & intTelaCount

            'Acha Objeto
            strSQL = "SELECT * FROM TelasDef WHERE Nome = '" & strNomeTela & "' ; "
            adoRegistro = gdbTrab.OpenRecordset(strSQL)

            If adoRegistro.EOF Then
                GiveNameTela = strNomeTela
                adoRegistro.Close()
                Exit For
            End If
            
            adoRegistro.Close()
        Next intTelaCount
    End Function

    ''' <summary>
    ''' The screen's index is the node's position, which has to match both its array entry and its
    ''' TelasDef Indice.
    ''' </summary>
    Private Sub MnuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditar.Click

        Dim nSourceNode As TreeNode
        Dim nDestinationNode As TreeNode
        Dim intIndexNovoNo As Integer


        nSourceNode = trwWUC211Config.SelectedNode
        nDestinationNode = nSourceNode.Parent

        If trwWUC211Config.SelectedNode.Name.StartsWith("Tela") Then

            ' Captured before the dialog runs, so the dialog, the window and the UPDATE all use
            ' the same position.
            intIndexNovoNo = nSourceNode.Index

            With frmScreenPropriedade
                'Agora tem que editar a tela
                .txtName.Text = gstrucPropTela(intIndexNovoNo).sstrNomeTela
                .fintIndex = intIndexNovoNo

                .ShowDialog()
            End With
            ginSelectScreeen = intIndexNovoNo

            ' The window is looked up by its Name; if no open form has it, a fresh frmScreen
            ' replaces the entry, otherwise the open one is focused.
            If Not MGE_CheckIsFormOpened(gstrucPropTela(intIndexNovoNo).frmTela.Name) Then
                gstrucPropTela(intIndexNovoNo).frmTela = New frmScreen
                gstrucPropTela(intIndexNovoNo).frmTela.Show()
            Else
                gstrucPropTela(intIndexNovoNo).frmTela.Focus()
            End If
            gstrucPropTela(intIndexNovoNo).frmTela.Text = gstrucPropTela(intIndexNovoNo).sstrNomeTela
            ' Resetting Name to "Tela_<index>" lets later look-ups by name find this window. The
            ' UPDATE that follows matches the row by Indice and rewrites name and comment,
            ' doubling single quotes.
            gstrucPropTela(intIndexNovoNo).frmTela.Name = "Tela_" & intIndexNovoNo


            'Também incluir no banco de dados
          
            gdbTrab.Execute("UPDATE TelasDef SET Indice = '" & intIndexNovoNo & "', Nome = '" & _
                                                              Replace(gstrucPropTela(intIndexNovoNo).sstrNomeTela, "'", "''") & "' , Comentario = '" & _
                                                              Replace(gstrucPropTela(intIndexNovoNo).sstrDescTela, "'", "''") & "'  WHERE Indice = " & _
                                                              intIndexNovoNo & "; ")
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then frmMain.Sub_IndicarMudanca(True)

        End If
    End Sub

    ''' <summary>
    ''' Removes the selected screen's node, window, array entry and database rows, then moves every
    ''' higher screen down by one in the array and in both tables so indexes stay contiguous.
    ''' </summary>
    Private Sub MnuDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click

        Dim nSourceNode As TreeNode
        Dim intIndexNovoNo As Integer
        Dim intVarCount As Short

        nSourceNode = trwWUC211Config.SelectedNode

        If trwWUC211Config.SelectedNode.Name.StartsWith("Tela") Then
            ' The position is captured before the node is removed.
            intIndexNovoNo = nSourceNode.Index


            ''DESTRUINDO A TELA DESCONTINUADA
            nSourceNode.Remove()
            gstrucPropTela(intIndexNovoNo).frmTela.Close()

            With gstrucPropTela
                ' Entries after the deleted one shift down by one, then ReDim Preserve to Length -
                ' 2 drops the last slot. With four entries and index 1, entries 2 and 3 move to 1
                ' and 2 and three entries remain.
                For intVarCount = 0 To gstrucPropTela.Length - 1
                    If intVarCount >= intIndexNovoNo And intVarCount <> gstrucPropTela.Length - 1 Then
                        gstrucPropTela(intVarCount) = gstrucPropTela(intVarCount + 1)
                    End If
                Next intVarCount
                ReDim Preserve gstrucPropTela(.Length - 2)
                For intVarCount = 0 To gstrucPropTela.Length - 1
                    gstrucPropTela(intVarCount) = gstrucPropTela(intVarCount)
                    ' Every window, closed ones included, is renamed, so its "Tela_n" name follows
                    ' the new position.
                    If Not gstrucPropTela(intVarCount).frmTela Is Nothing Then gstrucPropTela(intVarCount).frmTela.Name = "Tela_" & intVarCount
                Next
            End With

           
            ' The screen's row and its controls in TelaControleDef are deleted before higher
            ' indexes are decremented; in the other order the screen moved into this index would
            ' be deleted instead. For index 1, rows 2 and 3 then become 1 and 2.
            gdbTrab.Execute(" DELETE * FROM TelasDef WHERE Indice = " & intIndexNovoNo & "; ")
            gdbTrab.Execute(" DELETE * FROM  TelaControleDef WHERE IndiceTela = " & intIndexNovoNo & " ; ")

            'Incluindo o descarte dos registros, porem atualizando os index de telas com um indice mais alto
            gdbTrab.Execute("UPDATE TelasDef SET Indice = Indice - 1" & _
                                                              " WHERE Indice > " & intIndexNovoNo & "; ")

            gdbTrab.Execute("UPDATE TelaControleDef SET IndiceTela = IndiceTela - 1" & _
                                                              " WHERE IndiceTela > " & intIndexNovoNo & " ; ")
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then frmMain.Sub_IndicarMudanca(True)
        End If
    End Sub

    Private Sub MnuRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRun.Click
        ' Marks the selected screen as running in the array and in TelasDef, where -1 is the
        ' Access value for True, then calls Sub_RunAnimation(True).
        Dim intIndexNovoNo As Integer = trwWUC211Config.SelectedNode.Index


        gstrucPropTela(intIndexNovoNo).run = True
        gdbTrab.Execute("UPDATE TelasDef SET Run = -1 WHERE Indice = " & intIndexNovoNo & "; ")
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then frmMain.Sub_IndicarMudanca(True)
        Sub_RunAnimation(True)

    End Sub

    Private Sub mnuParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParar.Click
        ' Mirrors MnuRun_Click: clears the run flag, storing 0 in TelasDef, and calls
        ' Sub_RunAnimation(False).
        Dim intIndexNovoNo As Integer = trwWUC211Config.SelectedNode.Index


        gstrucPropTela(intIndexNovoNo).run = False
        gdbTrab.Execute("UPDATE TelasDef SET Run = 0 WHERE Indice = " & intIndexNovoNo & "; ")
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then frmMain.Sub_IndicarMudanca(True)
        Sub_RunAnimation(False)
    End Sub


#End Region



End Class
