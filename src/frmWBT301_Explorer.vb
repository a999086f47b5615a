' Explorer window for the WBT301 device, hosting a tree view whose nodes open the configuration,
' status, data log, Modbus monitoring, chart and communication forms. Load reads table TelasDef in
' Indice order twice: once to add one child under the nAnimation node per screen, and once through
' Sub_AtualizaArray to fill the global array gstrucPropTela. Right-clicking a node sets up the
' context menu, whose New, Edit, Delete, Run and Stop handlers change the tree, the array and the
' TelasDef rows together. Each handler finds a screen by the node's Index, so that Index, the
' array slot and the Indice column must stay equal. Most form-opening branches check bit 1 of
' gintOnLineStatus and set a global flag instead of calling Show when the bit is set. Option
' Compare Text makes = and <> string comparisons case-insensitive, but the StartsWith calls below
' still compare case-sensitively.
Option Compare Text

Public Class frmWBT301_Explorer
    ''' <summary>
    ''' The nAnimation node that MnuNovo_Click last added a screen under; only that handler assigns
    ''' it.
    ''' </summary>
    Private noAtual As TreeNode

    Private Sub frmWBT301_Explorer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Mirrors the sub_AjustaMenuToolBar call at the end of Load, with the two pairs of
        ' booleans swapped.
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False)

    End Sub
    ''' <summary>
    ''' Prepares the tree and opens the configuration form. It then sets or clears bit 1024 of the
    ''' online status, lists the stored screens under nAnimation and rebuilds gstrucPropTela from
    ''' the same table.
    ''' </summary>
    Private Sub frmWBT301_Explorer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim strQuery As String
        Dim rds As DAO.Recordset
        Dim intIndice As Integer
        Dim strNome As String
        Dim nodeAnimation As TreeNode
        Dim nodeAnimationList As Object
        Dim NumberOnceActivated As TreeNode
        Dim NumberOfSubsystemsCreated As Integer
        Dim NumberSubsystemList As Object
        Dim intID As Integer = 0
        Dim strNome_Equi As String = ""

        Call Mod_Comm.Sub_GetIDandNomeEqui(intID, strNome_Equi)

        ' Node 0 is taken as the root, and selecting its first child raises AfterSelect before the
        ' explicit Show/Focus of the configuration form below.
        Me.trwWBT301Config.ExpandAll()
        NumberOnceActivated = trwWBT301Config.Nodes.Item(0)
        NumberOfSubsystemsCreated = NumberOnceActivated.GetNodeCount(True)
        trwWBT301Config.SelectedNode = NumberOnceActivated.Nodes(0)
        If MGE_CheckIsFormOpened("frmWBT301_Config") = False Then frmWBT301_Config.Show() Else frmWBT301_Config.Focus()

        ' Any positive status gains bit 1024; zero or a negative value has it cleared. For
        ' example, 1 becomes 1025 and 0 stays 0.
        If gintOnLineStatus > 0 Then
            gintOnLineStatus = gintOnLineStatus Or 1024
        Else
            gintOnLineStatus = gintOnLineStatus And Not 1024
        End If

        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)

        'animations
        nodeAnimationList = trwWBT301Config.Nodes.Find("nAnimation", True)
        ' Nodes.Find returns an array, so at least one node keyed nAnimation must exist or element
        ' 0 cannot be read.
        nodeAnimation = nodeAnimationList(0)
        If IsNothing(nodeAnimation) = False Then
            strQuery = "SELECT * FROM TelasDef Order by Indice ASC ;"
            rds = gdbTrab.OpenRecordset(strQuery, dao.RecordsetTypeEnum.dbOpenDynaset)
            If rds.EOF = False Then
                Do While Not rds.EOF
                    strNome = rds.Fields("Nome").Value
                    intIndice = rds.Fields("Indice").Value
                    nodeAnimation.Nodes.Add(strNome)
                    ' Nodes(intIndice) only reaches the node just added while Indice runs 0, 1, 2
                    ' without gaps; a gap such as 0, 2 asks for index 2 when only two children
                    ' exist.
                    nodeAnimation.Nodes(intIndice).Name = "Tela_" & CStr(intIndice)
                    rds.MoveNext()
                Loop
            End If
            rds.Close()
            nodeAnimation.ExpandAll()
        End If

        ' Builds the in-memory list from the same ordered query, so array slots line up with the
        ' child nodes added above.
        Sub_AtualizaArray()

    End Sub
    ''' <summary>
    ''' Discards gstrucPropTela and rebuilds it from TelasDef. Each row lands in the slot equal to
    ''' its Indice, so after rows 0, 1, 2 the array holds three entries.
    ''' </summary>
    Private Sub Sub_AtualizaArray()
        Dim rds As DAO.Recordset
        Dim strQuery As String
        Dim strNomeTela As String
        Dim intIndice As Integer
        Dim strComentario As String
        Dim bolRun As Boolean
        gstrucPropTela = Nothing
        strQuery = "SELECT * FROM TelasDef Order by Indice ASC ;"
        rds = gdbTrab.OpenRecordset(strQuery, dao.RecordsetTypeEnum.dbOpenDynaset)
        If rds.EOF = False Then
            Do While Not rds.EOF
                strNomeTela = rds.Fields("Nome").Value
                intIndice = rds.Fields("Indice").Value
                strComentario = rds.Fields("Comentario").Value
                bolRun = rds.Fields("Run").Value
                ' ReDim Preserve grows the array to the current Indice while keeping earlier
                ' slots, so its final length is the last Indice plus one.
                ReDim Preserve gstrucPropTela(intIndice)
                ' Every slot starts out referring to the frmScreen default instance; New and Edit
                ' later replace it with a dedicated instance.
                gstrucPropTela(intIndice).frmTela = frmScreen
                gstrucPropTela(intIndice).sstrNomeTela = strNomeTela
                gstrucPropTela(intIndice).sstrDescTela = strComentario
                gstrucPropTela(intIndice).run = bolRun
                rds.MoveNext()
            Loop
        End If
        rds.Close()

    End Sub

    ''' <summary>
    ''' Makes the explorer an MDI child of frmMain, shows the main form, then applies translated
    ''' captions before the form loads.
    ''' </summary>
    Public Sub New()

        ' Esta chamada é requerida pelo Windows Form Designer.
        InitializeComponent()

        ' Adicione qualquer inicialização após a chamada a InitializeComponent().
        Me.MdiParent = frmMain
        frmMain.Show()
        sub_UpdateLanguage_frmWBT301_Explorer()
    End Sub
    ''' <summary>
    ''' Sets node and menu captions from GetStrings at the language base gintLanguage plus a fixed
    ''' offset per item.
    ''' </summary>
    Public Sub sub_UpdateLanguage_frmWBT301_Explorer()
        Try

            ' Each child is located by key under the WBT301 root. A missing key returns Nothing,
            ' and the resulting exception jumps to the Catch, leaving every later caption
            ' unchanged.
            Me.trwWBT301Config.Nodes.Item("WBT301").Nodes.Item("nCConfig").Text = GetStrings(gintLanguage + 538)
            Me.trwWBT301Config.Nodes.Item("WBT301").Nodes.Item("nVizualizarStatus").Text = GetStrings(gintLanguage + 539)
            Me.trwWBT301Config.Nodes.Item("WBT301").Nodes.Item("nMonitoringModbus").Text = GetStrings(gintLanguage + 540)
            Me.trwWBT301Config.Nodes.Item("WBT301").Nodes.Item("nGrafico").Text = GetStrings(gintLanguage + 541)
            Me.trwWBT301Config.Nodes.Item("WBT301").Nodes.Item("nCommunication").Text = GetStrings(gintLanguage + 542)
            Me.trwWBT301Config.Nodes.Item("WBT301").Nodes.Item("nAnimation").Text = GetStrings(gintLanguage + 543)
            Me.trwWBT301Config.Nodes.Item("WBT301").Nodes.Item("nLogDados").Text = GetStrings(gintLanguage + 629)

            Me.MnuNovo.Text = GetStrings(gintLanguage + 614)
            Me.MnuEditar.Text = GetStrings(gintLanguage + 615)
            Me.MnuDeletar.Text = GetStrings(gintLanguage + 616)
            Me.MnuRun.Text = GetStrings(gintLanguage + 617)
            Me.mnuParar.Text = GetStrings(gintLanguage + 618)

        Catch ex As Exception
            ' The error text is read into a local and discarded, so a failure here is silent.
            Dim str As String = Err.Description
        End Try

    End Sub

    ''' <summary>
    ''' Handles keyboard and programmatic selection. Root nodes are ignored because they have no
    ''' parent, and the chosen node's name decides which form is shown or focused.
    ''' </summary>
    Private Sub trwWBT301Config_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trwWBT301Config.AfterSelect
        Dim shtIndex As Short
        Dim noParente As TreeNode
        Dim bolCheck As Boolean

        shtIndex = e.Node.Index
        noParente = e.Node.Parent
        If IsNothing(noParente) = True Then Exit Sub

        ' Any child of nCConfig shows or focuses the configuration form and then asks it to
        ' refresh its controls; a False result raises the critical message.
        If noParente.Name = "nCConfig" Then
            If MGE_CheckIsFormOpened("frmWBT301_Config") = False Then frmWBT301_Config.Show() Else frmWBT301_Config.Focus()
            bolCheck = frmWBT301_Config.FunBlnUpdateControlsWBT301
            If bolCheck = False Then MsgBox(GetStrings(gintLanguage + 544), MsgBoxStyle.Critical)

        ElseIf e.Node.Name = "nCConfig" Then
            If MGE_CheckIsFormOpened("frmWBT301_Config") = False Then frmWBT301_Config.Show() Else frmWBT301_Config.Focus()
            ' Selecting nCConfig itself only shows or focuses the form, with no refresh call, so
            ' bolCheck is fixed at True and no message appears.
            bolCheck = True
            If bolCheck = False Then MsgBox(GetStrings(gintLanguage + 544), MsgBoxStyle.Critical)

        ElseIf e.Node.Name = "nMultimetro" Then
            bolCheck = frmWBT301_Config.FunBlnUpdateControlsWBT301
            If bolCheck = False Then MsgBox(GetStrings(gintLanguage + 544), MsgBoxStyle.Critical)

        ElseIf e.Node.Name = "nVizualizarStatus" Then
            If MGE_CheckIsFormOpened("frmWBT301_MonitoraStatus") = False Then
                ' When the form is closed and bit 1 of the online status is set, only the global
                ' flag is raised; the form is shown directly only while that bit is clear.
                If gintOnLineStatus And 1 Then
                    gblnShowfrmMonitoraAlarmeWBT301 = True
                Else
                    frmWBT301_MonitoraStatus.Show()
                End If
            Else
                frmWBT301_MonitoraStatus.Focus()
            End If
        ElseIf e.Node.Name = "nLogDados" Then
            If MGE_CheckIsFormOpened("frmWBT301_DataLog") = False Then
                If gintOnLineStatus And 1 Then
                    gblnShowfrmWBT301_DataLog = True
                Else
                    frmWBT301_DataLog.Show()
                End If
            Else
                frmWBT301_DataLog.Focus()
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
            If MGE_CheckIsFormOpened("frmWBT301_Chart") = False Then
                If gintOnLineStatus And 1 Then
                    gblnShowFormGrafico = True
                Else
                    frmWBT301_Chart.Show()
                End If
            Else
                frmWBT301_Chart.Focus()
            End If

        ElseIf e.Node.Name = "nCommunication" Then
            ' Communication works differently: while offline, frmOnline is shown modally and the
            ' online menu and toolbar entries are then adjusted. If the transfer form is already
            ' open while offline, it is closed first.
            If MGE_CheckIsFormOpened("frmWBT301_Dwl_Up") = False Then
                If gintOnLineStatus And 1 Then
                    gblnShowfrmWBT301_Dwl_Up = True
                Else
                    frmOnline.ShowDialog()
                    frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                End If
            Else
                If gintOnLineStatus And 1 Then
                    frmWBT301_Dwl_Up.Focus()
                Else
                    frmWBT301_Dwl_Up.Close()
                    frmOnline.ShowDialog()
                    frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Reads the current selection and the configuration form state but never sets e.Cancel, so
    ''' every selection change goes ahead.
    ''' </summary>
    Private Sub trwWBT301Config_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwWBT301Config.BeforeSelect
        Dim objSelectedNode As TreeNode
        objSelectedNode = trwWBT301Config.SelectedNode
        If IsNothing(objSelectedNode) = True Then Exit Sub
        If Mod_General.MGE_CheckIsFormOpened("frmWBT301_Config") = False Then Exit Sub

    End Sub


    'Função responsável em selecionar o nó corrente e verificar qual foi a corrente, dependedo do botão do mouse, podemos abrir o Formulário do System escolhido ou abrir uma menu Pop up do lado direito 
    Private Sub trwWBT301Config_NodeMouseClick(sender As Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwWBT301Config.NodeMouseClick
        ' Node is the tree's current selection, while objNode is the node actually clicked; they
        ' can differ at the moment of the click.
        Dim Node As TreeNode = trwWBT301Config.SelectedNode
        Dim ParentNode As TreeNode = Node.Parent
        Dim intChildren As Integer
        Dim bolFormOpen As Boolean
        Dim bolFormLoad As Boolean
        Dim bolCheck As Boolean
        Dim objNode As TreeNode = e.Node
        Dim ParentNodeCurrent As TreeNode = objNode.Parent
        Dim shtIndex As Short = objNode.Index
        Dim shtIndexGetChildren As Short
        Dim mnu As ContextMenuStrip

        intChildren = 0
        'Verifica se o botão do mouse clicado foi o esquerdo
        If e.Button = Windows.Forms.MouseButtons.Left Then

            ' A left click acts only when the clicked node has the same name as the selected one.
            ' Because of Option Compare Text, that name match ignores case.
            If Node.Name <> objNode.Name Then
                Exit Sub
            End If
            With frmWBT301_Config
                ' Root nodes have no parent and fall through with no action, as in AfterSelect.
                If Not IsNothing(ParentNodeCurrent) = True Then
                    If ParentNodeCurrent.Name = "nCConfig" Then
                        If MGE_CheckIsFormOpened("frmWBT301_Config") = False Then frmWBT301_Config.Show() Else frmWBT301_Config.Focus()
                        bolCheck = frmWBT301_Config.FunBlnUpdateControlsWBT301
                        If bolCheck = False Then MsgBox(GetStrings(gintLanguage + 544), MsgBoxStyle.Critical)

                    ElseIf objNode.Name = "nCConfig" Then
                        If MGE_CheckIsFormOpened("frmWBT301_Config") = False Then frmWBT301_Config.Show() Else frmWBT301_Config.Focus()
                        ' Unlike AfterSelect, clicking nCConfig itself also calls the refresh
                        ' function and can raise the error message.
                        bolCheck = frmWBT301_Config.FunBlnUpdateControlsWBT301
                        If bolCheck = False Then MsgBox(GetStrings(gintLanguage + 544), MsgBoxStyle.Critical)

                    ElseIf e.Node.Name = "nMultimetro" Then
                        bolCheck = frmWBT301_Config.FunBlnUpdateControlsWBT301
                        If bolCheck = False Then MsgBox(GetStrings(gintLanguage + 544), MsgBoxStyle.Critical)

                    ElseIf e.Node.Name = "nVizualizarStatus" Then
                        If MGE_CheckIsFormOpened("frmWBT301_MonitoraStatus") = False Then
                            If gintOnLineStatus And 1 Then
                                gblnShowfrmMonitoraAlarmeWBT301 = True
                            Else
                                frmWBT301_MonitoraStatus.Show()
                            End If
                        Else
                            frmWBT301_MonitoraStatus.Focus()
                        End If

                    ElseIf e.Node.Name = "nLogDados" Then
                        If MGE_CheckIsFormOpened("frmWBT301_DataLog") = False Then
                            If gintOnLineStatus And 1 Then
                                gblnShowfrmWBT301_DataLog = True
                            Else
                                frmWBT301_DataLog.Show()
                            End If
                        Else
                            frmWBT301_DataLog.Focus()
                        End If

                    ElseIf objNode.Name = "nMonitoringModbus" Then
                        If MGE_CheckIsFormOpened("frmmonitoracao") = False Then
                            If gintOnLineStatus And 1 Then
                                gblnShowFormMonitoracao = True
                            Else
                                frmmonitoracao.Show()
                            End If
                        Else
                            frmmonitoracao.Focus()
                        End If

                    ElseIf objNode.Name = "nGrafico" Then
                        If MGE_CheckIsFormOpened("frmWBT301_Chart") = False Then
                            ' This branch masks the online status with gcstOnlineState where the
                            ' sibling branches mask with 1.
                            If gintOnLineStatus And gcstOnlineState Then
                                gblnShowFormGrafico = True
                            Else
                                frmWBT301_Chart.Show()
                            End If
                        Else
                            frmWBT301_Chart.Focus()
                        End If

                    ElseIf objNode.Name = "nCommunication" Then

                        If MGE_CheckIsFormOpened("frmWBT301_Dwl_Up") = False Then
                            If gintOnLineStatus And 1 Then
                                gblnShowfrmWBT301_Dwl_Up = True
                            Else
                                frmOnline.ShowDialog()
                                frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                            End If
                        Else
                            If gintOnLineStatus And 1 Then
                                frmWBT301_Dwl_Up.Focus()
                            Else
                                frmWBT301_Dwl_Up.Close()
                                frmOnline.ShowDialog()
                                frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                            End If
                        End If

                    End If

                End If
            End With

            'Verifica se o botão do mouse clicado foi o direito
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            ' Right click rebuilds the context menu: every item is first unchecked and disabled,
            ' then re-enabled according to the clicked node's name prefix.
            shtIndexGetChildren = objNode.Index
            shtIndexGetChildren += 1
            'funçao que desabilita menu Pop up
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
            ' The nAnimation node matches the nAnima prefix, so all items become visible but only
            ' New is usable.
            If objNode.Name.StartsWith("nAnima") = True Then
                Sub_HabilitaDesabilitaMenuPopUp(True)
                MnuDeletar.Enabled = False
                MnuEditar.Enabled = False
                MnuRun.Enabled = False
                MnuNovo.Enabled = True
                mnuParar.Enabled = False
            ElseIf objNode.Name.StartsWith("Tela") = True Then
                ' Screen nodes are named Tela_n, so they match the Tela prefix. Such a node is
                ' made the selection so that Edit, Delete, Run and Stop act on the node that was
                ' right-clicked.
                trwWBT301Config.SelectedNode = objNode
                Sub_HabilitaDesabilitaMenuPopUp(True)
                MnuDeletar.Enabled = True
                MnuEditar.Enabled = True
                MnuNovo.Enabled = False
                If gintOnLineStatus <> 0 Then
                    ' Run and Stop are offered only while the online status is nonzero. They are
                    ' exclusive and follow the run flag in the array slot equal to the node's
                    ' Index.
                    If gstrucPropTela(objNode.Index).run = True Then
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
                ' Any other node hides every menu item, leaving the menu empty.
                Sub_HabilitaDesabilitaMenuPopUp(False)

            End If
            'Default ContextMenu as context menu
            Me.ContextMenuStrip = MnuWBT301_Animation
        End If


    End Sub

    'Função responsável em exibir ou ocultar os itens do menu Pop up
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pblnControl As Boolean)
        ' Shows or hides every item of MnuWBT301_Animation together; callers then adjust Enabled
        ' item by item.
        Dim intMenu As Integer = 0
        For intMenu = 0 To MnuWBT301_Animation.Items.Count - 1
            MnuWBT301_Animation.Items(intMenu).Visible = pblnControl
        Next
    End Sub


    ''' <summary>
    ''' Appends a screen under the selected nAnimation node. The new index is the current child
    ''' count, so with screens 0 to 2 the new one gets index 3, node name Tela_3 and array length 4.
    ''' </summary>
    Private Sub MnuNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNovo.Click
        Dim strNome As String
        Dim intIndex As Integer
        Dim objParent As TreeNode
        Dim intCount As Integer
        If trwWBT301Config.SelectedNode.Name.StartsWith("nAnima") = True Then
            noAtual = trwWBT301Config.SelectedNode
            objParent = noAtual.Parent
            intCount = noAtual.Nodes.Count
            ' GiveNameTela(3) yields Screen 3 unless a TelasDef row already uses that name, in
            ' which case it tries Screen 4 and onward.
            strNome = GiveNameTela(intCount)
            noAtual.Nodes.Add(strNome)
            noAtual.Nodes(intCount).Name = "Tela_" & CStr(intCount)
            noAtual.ExpandAll()
            'redimensiona memória 
            ReDim Preserve gstrucPropTela(intCount)
            gstrucPropTela(intCount).sstrNomeTela = strNome
            'informa o index 
            ginSelectScreeen = intCount
            ' The property dialog receives the name and index before it opens modally, and the
            ' screen form below is created only after it returns.
            frmScreenPropriedade.txtName.Text = strNome
            'atribui para o densurbarmes o intCount
            frmScreenPropriedade.fintIndex = intCount
            'exibiçao do formulário 
            frmScreenPropriedade.ShowDialog()
            'Respomnsável pela criação da Tela 
            gstrucPropTela(intCount).frmTela = New frmScreen
            ' The form takes the Tela_n name used by the node, so MGE_CheckIsFormOpened can find
            ' it later by name. Its caption is read from the array after the dialog has returned.
            gstrucPropTela(intCount).frmTela.Name = "Tela_" & CStr(intCount)
            gstrucPropTela(intCount).frmTela.Text = gstrucPropTela(intCount).sstrNomeTela
            gstrucPropTela(intCount).frmTela.Show()
            ' Single quotes in the name and comment are doubled before being embedded in the SQL.
            ' The Run column is not set by this insert.
            gdbTrab.Execute("INSERT INTO TelasDef (Indice, Nome, Comentario) VALUES ('" & CStr(intCount) & "','" & Replace(gstrucPropTela(intCount).sstrNomeTela, "'", "''") & "','" & Replace(gstrucPropTela(intCount).sstrDescTela, "'", "''") & "' );")
            ' The main form is told of the change only when a project file is open or has been
            ' saved.
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the first name of the form Screen n, for n from pintTelaProp up to 200, with no
    ''' matching TelasDef row. If every name in that range is taken, the loop ends without assigning
    ''' the result and Nothing is returned.
    ''' </summary>
    Private Function GiveNameTela(ByVal pintTelaProp As Integer) As String
        Dim strNomePrj As String
        Dim intIndex As Integer
        Dim strNomeCaf As String
        Dim strSelect As String
        Dim rds As DAO.Recordset
        Dim intControl As Integer = 0
        For intIndex = pintTelaProp To 200
            strNomePrj = "Screen " & CStr(intIndex)
            strSelect = "SELECT * FROM TelasDef WHERE Nome = '" & strNomePrj & "' ; "
            rds = gdbTrab.OpenRecordset(strSelect, dao.RecordsetTypeEnum.dbOpenDynaset)
            ' An existing row means the name is in use, so the loop moves on to the next n.
            If rds.EOF = False Then
            Else
                GiveNameTela = strNomePrj
                rds.Close()
                Exit For
            End If
            rds.Close()
        Next
    End Function

    ''' <summary>
    ''' Edits the selected screen through the modal property dialog. It reopens or focuses the
    ''' screen's form, then rewrites the row whose Indice equals the node's Index.
    ''' </summary>
    Private Sub MnuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditar.Click
        Dim objParent As TreeNode
        Dim objNode As TreeNode
        Dim intIndex As Integer
        Dim strSql As String

        If trwWBT301Config.SelectedNode.Name.StartsWith("Tela") = True Then
            'busca o indece
            objNode = trwWBT301Config.SelectedNode
            objParent = objNode.Parent
            intIndex = objNode.Index
            frmScreenPropriedade.txtName.Text = gstrucPropTela(intIndex).sstrNomeTela
            frmScreenPropriedade.fintIndex = intIndex
            'exibiçao do formulário 
            frmScreenPropriedade.ShowDialog()
            ginSelectScreeen = intIndex
            ' The lookup uses the form's current Name; if no open form has that name, a fresh
            ' frmScreen replaces the stored one.
            If MGE_CheckIsFormOpened(gstrucPropTela(intIndex).frmTela.Name) = False Then
                gstrucPropTela(intIndex).frmTela = New frmScreen
                gstrucPropTela(intIndex).frmTela.Show()
            Else
                gstrucPropTela(intIndex).frmTela.Focus()
            End If

            ' Caption and name are reapplied after the dialog so the form reflects the array entry
            ' and stays findable as Tela_n.
            gstrucPropTela(intIndex).frmTela.Text = gstrucPropTela(intIndex).sstrNomeTela
            gstrucPropTela(intIndex).frmTela.Name = "Tela_" & CStr(intIndex)
            strSql = "UPDATE TelasDef SET Indice = '" & CStr(intIndex) & "', Nome = '" & Replace(gstrucPropTela(intIndex).sstrNomeTela, "'", "''") & "' , Comentario = '" & Replace(gstrucPropTela(intIndex).sstrDescTela, "'", "''") & "'  WHERE Indice = " & CStr(intIndex) & "; "
            gdbTrab.Execute(strSql)
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)

            End If
        End If

    End Sub

    ''' <summary>
    ''' Deletes the selected screen, keeping tree index, array slot and table Indice aligned by
    ''' moving every later screen down one place.
    ''' </summary>
    Private Sub MnuDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click
        Dim objNode As TreeNode
        Dim intIndex As Integer
        Dim intCount2 As Short
        Dim intCount As Short
        Dim objstruc As New typPropTela
        Dim objItemStruc As Object
        If trwWBT301Config.SelectedNode.Name.StartsWith("Tela") = True Then
            objNode = trwWBT301Config.SelectedNode
            intIndex = objNode.Index
            ' TreeNode.Remove shifts the later siblings down by one, which the array and table
            ' updates below mirror.
            objNode.Remove()
            gstrucPropTela(intIndex).frmTela.Close()
            ' objItemStruc refers to the same array object, so each slot is shifted from the not
            ' yet overwritten slot after it, working upward from the deleted index.
            objItemStruc = gstrucPropTela
            For intCount = 0 To gstrucPropTela.Length - 1
                If intCount >= intIndex Then
                    If intCount <> gstrucPropTela.Length - 1 Then
                        gstrucPropTela(intCount) = objItemStruc(intCount + 1)
                    End If
                End If
            Next
            objItemStruc = gstrucPropTela
            ' With four screens and index 1 deleted, slots 2 and 3 move to 1 and 2, and the array
            ' is then rebuilt with slots 0 to 2. Deleting the only screen gives ReDim to -1, which
            ' yields an empty array.
            intCount2 = objItemStruc.Length - 2
            gstrucPropTela = Nothing
            ReDim gstrucPropTela(intCount2)
            For intCount = 0 To gstrucPropTela.Length - 1
                gstrucPropTela(intCount) = objItemStruc(intCount)
                ' Every screen form, closed ones included, is renamed to its new Tela_n index.
                If Not gstrucPropTela(intCount).frmTela Is Nothing Then
                    gstrucPropTela(intCount).frmTela.Name = "Tela_" & CStr(intCount)
                End If
            Next
            objItemStruc = Nothing

            ' The row and its TelaControleDef controls are deleted before later indices are
            ' decremented; in the other order, the row moved into intIndex would be deleted
            ' instead.
            gdbTrab.Execute(" DELETE * FROM TelasDef WHERE Indice = " & CStr(intIndex) & "; ")
            gdbTrab.Execute(" DELETE * FROM  TelaControleDef WHERE IndiceTela = " & CStr(intIndex) & " ; ")
            gdbTrab.Execute("UPDATE TelasDef SET Indice = Indice - 1 WHERE Indice > " & CStr(intIndex) & "; ")
            gdbTrab.Execute("UPDATE TelaControleDef SET IndiceTela = IndiceTela - 1 WHERE IndiceTela > " & CStr(intIndex) & " ; ")
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Marks the selected screen as running, both in its array slot and as -1 (Jet True) in the Run
    ''' column, then calls Sub_RunAnimation(True).
    ''' </summary>
    Private Sub MnuRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRun.Click
        Dim objNode As TreeNode
        Dim intIndex As Integer
        objNode = trwWBT301Config.SelectedNode
        intIndex = objNode.Index
        gstrucPropTela(intIndex).run = True
        gdbTrab.Execute("UPDATE TelasDef SET Run = -1 WHERE Indice = " & CStr(intIndex) & "; ")
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If
        Sub_RunAnimation(True)

    End Sub

    ''' <summary>
    ''' Clears the run flag of the selected screen, both in its array slot and as 0 in the Run
    ''' column, then calls Sub_RunAnimation(False).
    ''' </summary>
    Private Sub mnuParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParar.Click
        Dim objNode As TreeNode
        Dim intIndex As Integer
        objNode = trwWBT301Config.SelectedNode
        intIndex = objNode.Index
        gstrucPropTela(intIndex).run = False
        gdbTrab.Execute("UPDATE TelasDef SET Run = 0 WHERE Indice = " & CStr(intIndex) & "; ")
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If
        Sub_RunAnimation(False)

    End Sub

End Class
