' Builds an explorer tree for one device and opens, focuses or defers the related forms as nodes
' are selected or clicked. While bit 1 of gintOnLineStatus is set, some views are not opened
' directly; a global request flag is set instead. The "nAnimation" node lists screens read from
' the TelasDef table, and its context menu adds, edits, deletes, runs and stops them. Three things
' share the same zero-based screen index and must stay aligned: the child position under that
' node, the gstrucPropTela entry, and the Indice column. Load fills the tree and the array; each
' menu handler updates all three. Option Compare Text makes the = and <> node-name comparisons
' below case-insensitive.
Option Compare Text

Public Class frmWMT305_Explorer

#Region "VariableD"

    ''' <summary>
    ''' Animation node that MnuNovo_Click last added a screen under; that handler is the only place
    ''' it is assigned.
    ''' </summary>
    Dim noAtual As TreeNode

#End Region

#Region "Form Procedures"

    ''' <summary>
    ''' Restores the configuration menu and toolbar by passing the opposite flags to the ones Load
    ''' passed.
    ''' </summary>
    Private Sub frmWMT305_Explorer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, _
                                      Nothing, _
                                      True, False, _
                                      frmMain._tbToolBar_Configuracao, Nothing, _
                                      True, _
                                      False)
    End Sub


    ''' <summary>
    ''' Steps in order: set the caption, expand the tree, select the first node, open the config
    ''' form, update the online flag, disable the configuration menu, list the saved screens, then
    ''' rebuild gstrucPropTela. Any exception closes the recordset if it is still held and shows the
    ''' error text.
    ''' </summary>
    Private Sub frmWMT305_Explorer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim Id As Integer = 0
        Dim rs4 As DAO.Recordset = Nothing
        Dim Nome As String = ""

        Try

            Call Sub_GetIDandNomeEqui(Id, Nome)
            Me.Text = Nome + "-SPECTRA Explorer"

            Me.trwWMT305Config.ExpandAll()

            Dim Iwmt305 As Integer = 0
            ' Index 0 is used for both the root node and its first child. Assigning SelectedNode
            ' raises AfterSelect for that child, so its handler runs before the explicit
            ' Show/Focus below.
            Dim WMT305Node As TreeNode = Me.trwWMT305Config.Nodes.Item(Iwmt305)
            Dim count As Integer = WMT305Node.GetNodeCount(True)

            ' Abre o form de configuração do WMT305
            Me.trwWMT305Config.SelectedNode = WMT305Node.Nodes.Item(Iwmt305)


            ' Show/Focus pattern used throughout: if no open form has that name, show the default
            ' instance; otherwise bring the open one forward.
            If Not (MGE_CheckIsFormOpened("frmWMT305_Config")) Then
                frmWMT305_Config.Show()
            Else
                Call frmWMT305_Config.Focus()
            End If

            ' Keeps the 65536 bit in step with the rest of the status: any positive value gains it
            ' (1 becomes 65537), while zero or a negative value has it cleared (0 stays 0).
            If gintOnLineStatus > 0 Then
                gintOnLineStatus = gintOnLineStatus Or 65536
            Else
                gintOnLineStatus = gintOnLineStatus And Not 65536

            End If

            ' Disables the configuration entry while the explorer is open; FormClosed passes the
            ' reverse flags.
            Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, _
                                             Nothing, _
                                             False, True, _
                                             frmMain._tbToolBar_Configuracao, Nothing, _
                                             False, _
                                             True)

            ' Acrescenta as telas gravadas ao node de animação

            Dim tNodes4 As Object = Me.trwWMT305Config.Nodes.Find("nAnimation", True)
            ' Find with searchAllChildren True returns every match at any depth, and only the
            ' first one is used.
            Dim tAnimation As TreeNode = tNodes4(0)


            If Not IsNothing(tAnimation) Then
                Dim sSQL4 As String = "SELECT * FROM TelasDef Order by Indice ASC ;"
                rs4 = gdbTrab.OpenRecordset(sSQL4, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If Not rs4.EOF Then
                    Dim strNomeSCR As String
                    Dim Indice As Integer


                    Do While Not rs4.EOF
                        strNomeSCR = rs4.Fields.Item("Nome").Value
                        Indice = rs4.Fields.Item("Indice").Value

                        tAnimation.Nodes.Add(strNomeSCR)
                        ' The "Tela_" prefix is what NodeMouseClick and the menu handlers test
                        ' with StartsWith to recognise a screen node.
                        tAnimation.Nodes(Indice).Name = "Tela_" & Indice

                        rs4.MoveNext()
                    Loop
                End If

                rs4.Close()
                ' Clearing the variable means the Catch block will not try to close this recordset
                ' a second time.
                rs4 = Nothing
                tAnimation.ExpandAll()

            End If

            ' Rebuilds the in-memory screen array from the same table, so array positions match
            ' the tree children just added.
            Call Sub_AtualizaArray()

        Catch ex As Exception
            Dim e2 As String
            e2 = Err.Description
            If Not IsNothing(rs4) Then rs4.Close()
            MsgBox(e2, MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' Clears gstrucPropTela, then grows it one row at a time with ReDim Preserve up to each row's
    ''' Indice, so its upper bound ends at the largest Indice. An empty table leaves the array
    ''' Nothing. Every entry's frmTela starts as the shared frmScreen default instance.
    ''' </summary>
    Private Sub Sub_AtualizaArray()

        gstrucPropTela = Nothing
        Dim sSQL As String = "SELECT * FROM TelasDef Order by Indice ASC ;"
        Dim rs As DAO.Recordset = gdbTrab.OpenRecordset(sSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)


        If Not rs.EOF Then

            Dim STitle As String
            Dim Indice As Integer
            Dim sDesc As String
            Dim bRun As Boolean

            Do While Not rs.EOF
                STitle = rs.Fields.Item("Nome").Value
                Indice = rs.Fields.Item("Indice").Value
                sDesc = rs.Fields.Item("Comentario").Value
                ' Run is read as a Boolean; MnuRun_Click and mnuParar_Click store -1 and 0 for the
                ' two states.
                bRun = rs.Fields.Item("Run").Value

                ' Because rows ascend, contiguous indexes grow the array by exactly one slot per
                ' row while keeping earlier entries.
                ReDim Preserve gstrucPropTela(Indice)

                ' All entries point at the same default form here. MnuEditar_Click replaces an
                ' entry with its own New frmScreen when no open form carries that entry's name.
                gstrucPropTela(Indice).frmTela = frmScreen
                gstrucPropTela(Indice).sstrNomeTela = STitle
                gstrucPropTela(Indice).sstrDescTela = sDesc
                gstrucPropTela(Indice).run = bRun

                rs.MoveNext()
            Loop
        End If

        rs.Close()

    End Sub

#End Region

#Region "Constructor"

    ''' <summary>
    ''' Makes the explorer an MDI child of frmMain, showing frmMain first, then applies the language
    ''' texts to the tree and menu.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain

        frmMain.Show()

        Call sub_UpdateLanguage_frmWMT305_Explorer()

    End Sub

    ''' <summary>
    ''' Sets each node's text by key under the root "WMT305", and each context-menu caption, from
    ''' GetStrings with gintLanguage added as an offset. A missing key returns Nothing from the node
    ''' collection, which raises an exception; the exception is caught silently, so the remaining
    ''' texts keep their old values.
    ''' </summary>
    Public Sub sub_UpdateLanguage_frmWMT305_Explorer()
        Try
            Dim Id As Integer = 0
            Dim Nome As String = ""

            Call Sub_GetIDandNomeEqui(Id, Nome)
            Dim Head As String = ""

            trwWMT305Config.Nodes.Item("WMT305").Text = Nome + " - SPECTRA"
            trwWMT305Config.Nodes.Item("WMT305").Nodes.Item("nCConfig").Text = GetStrings(538 + gintLanguage)
            trwWMT305Config.Nodes.Item("WMT305").Nodes.Item("nVizualizarStatus").Text = GetStrings(539 + gintLanguage)
            trwWMT305Config.Nodes.Item("WMT305").Nodes.Item("nMonitoringModbus").Text = GetStrings(540 + gintLanguage)
            trwWMT305Config.Nodes.Item("WMT305").Nodes.Item("nGrafico").Text = GetStrings(541 + gintLanguage)
            trwWMT305Config.Nodes.Item("WMT305").Nodes.Item("nCommunication").Text = GetStrings(542 + gintLanguage)
            trwWMT305Config.Nodes.Item("WMT305").Nodes.Item("nAnimation").Text = GetStrings(543 + gintLanguage)
            trwWMT305Config.Nodes.Item("WMT305").Nodes.Item("nLogDados").Text = GetStrings(629 + gintLanguage)

            MnuNovo.Text = GetStrings(614 + gintLanguage)
            MnuEditar.Text = GetStrings(615 + gintLanguage)
            MnuDeletar.Text = GetStrings(616 + gintLanguage)
            MnuRun.Text = GetStrings(617 + gintLanguage)
            mnuParar.Text = GetStrings(618 + gintLanguage)


        Catch ex As Exception
            Dim e As String
            e = Err.Description
        End Try

    End Sub

#End Region

#Region "trwWMT305"

    ''' <summary>
    ''' Dispatches on the selected node's name; root-level nodes have no parent and are ignored. For
    ''' the view nodes, a closed form is shown only when bit 1 of gintOnLineStatus is clear. When
    ''' that bit is set, the matching gbl flag is raised instead and the handler returns; an open
    ''' form is just focused.
    ''' </summary>
    Private Sub trwWMT305Config_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trwWMT305Config.AfterSelect
        Dim snumnde As Short
        Dim mparent As TreeNode

        snumnde = e.Node.Index

        mparent = e.Node.Parent
        If Not IsNothing(mparent) Then

            ' Any child of the config node reopens the config form and refreshes its controls; if
            ' FunBlnUpdateControlsWMT305 returns False an error message is shown.
            If mparent.Name = "nCConfig" Then


                If Not (MGE_CheckIsFormOpened("frmWMT305_Config")) Then
                    frmWMT305_Config.Show()
                Else
                    frmWMT305_Config.Focus()
                End If

                If frmWMT305_Config.FunBlnUpdateControlsWMT305 = False Then
                    MsgBox(GetStrings(544 + gintLanguage), MsgBoxStyle.Critical)
                    Exit Sub
                End If

            ElseIf e.Node.Name = "nCConfig" Then


                If Not (MGE_CheckIsFormOpened("frmWMT305_Config")) Then
                    frmWMT305_Config.Show()
                Else
                    frmWMT305_Config.Focus()
                End If

                Dim blnAtualizado As Boolean = True
                If blnAtualizado = False Then
                    MsgBox(GetStrings(544 + gintLanguage), MsgBoxStyle.Critical)
                    Exit Sub
                End If

            ElseIf e.Node.Name = "nMultimetro" Then

                If frmWMT305_Config.FunBlnUpdateControlsWMT305 = False Then
                    MsgBox(GetStrings(544 + gintLanguage), MsgBoxStyle.Critical)
                    Exit Sub
                End If

            ElseIf e.Node.Name = "nVizualizarStatus" Then
                If Not (MGE_CheckIsFormOpened("frmWMT305_MonitoraStatus")) Then
                    If (gintOnLineStatus And 1) Then

                        gblnShowfrmMonitoraAlarmeWMT305 = True
                        Exit Sub
                    Else
                        frmWMT305_MonitoraStatus.Show()
                    End If
                Else
                    frmWMT305_MonitoraStatus.Focus()
                End If

            ElseIf e.Node.Name = "nLogDados" Then
                If Not (MGE_CheckIsFormOpened("frmWMT305_DataLog")) Then
                    If (gintOnLineStatus And 1) Then

                        gblnShowfrmWMT305_DataLog = True
                        Exit Sub
                    Else
                        frmWMT305_DataLog.Show()
                    End If
                Else
                    frmWMT305_DataLog.Focus()
                End If


            ElseIf e.Node.Name = "nMonitoringModbus" Then
                If Not (MGE_CheckIsFormOpened("frmmonitoracao")) Then
                    If (gintOnLineStatus And 1) Then

                        gblnShowFormMonitoracao = True
                        Exit Sub
                    Else
                        frmmonitoracao.Show()
                    End If
                Else
                    frmmonitoracao.Focus()
                End If

            ElseIf e.Node.Name = "nGrafico" Then
                If Not (MGE_CheckIsFormOpened("frmWMT305_Chart")) Then
                    If (gintOnLineStatus And 1) Then

                        gblnShowFormGrafico = True
                        Exit Sub
                    Else
                        frmWMT305_Chart.Show()
                    End If

                Else
                    frmWMT305_Chart.Focus()
                End If

            ElseIf e.Node.Name = "nCommunication" Then

                ' Communication: when bit 1 is clear, the online dialog is shown modally and the
                ' online menu and toolbar are adjusted afterwards. If the transfer form was
                ' already open it is closed before that dialog. When bit 1 is set it is only
                ' requested or focused.
                If Not (MGE_CheckIsFormOpened("frmWMT305_Dwl_Up")) Then
                    If (gintOnLineStatus And 1) Then

                        gblnShowfrmWMT305_Dwl_Up = True
                        Exit Sub

                    Else
                        frmOnline.ShowDialog()
                        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, _
                                         Nothing, _
                                         Nothing, True, _
                                         frmMain._tbToolBar_Online, _
                                         Nothing, _
                                         Nothing, _
                                         True)

                        Exit Sub
                    End If

                Else
                    If (gintOnLineStatus And 1) Then

                        frmWMT305_Dwl_Up.Focus()
                        Exit Sub

                    Else
                        ' Closing the transfer form first means the modal online dialog does not
                        ' show alongside it.
                        frmWMT305_Dwl_Up.Close()
                        frmOnline.ShowDialog()

                        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, _
                           Nothing, _
                           Nothing, True, _
                           frmMain._tbToolBar_Online, _
                           Nothing, _
                           Nothing, _
                           True)

                        Exit Sub
                    End If
                End If
            End If

        End If

    End Sub

    Private Sub trwWMT305Config_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwWMT305Config.BeforeSelect
        Dim tNode As TreeNode

        tNode = trwWMT305Config.SelectedNode

        If IsNothing(tNode) Then
            Exit Sub
        End If

        If MGE_CheckIsFormOpened("frmWMT305_Config") Then

        End If

    End Sub

    ''' <summary>
    ''' Left button: acts only when the clicked node's Name equals SelectedNode's Name, then repeats
    ''' the AfterSelect dispatch so that clicking the selected node reopens its form. Right button:
    ''' prepares the screen context menu for the clicked node.
    ''' </summary>
    Private Sub trwWMT305Config_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwWMT305Config.NodeMouseClick

        Dim tNodeSelect As TreeNode = trwWMT305Config.SelectedNode
        Dim tNPi As TreeNode = tNodeSelect.Parent
        Dim tNodeAtual As TreeNode = e.Node
        Dim tNP As TreeNode = tNodeAtual.Parent
        Dim snumnde As Short = tNodeAtual.Index
        Dim fGraf As frmWMT305_Chart
        Dim i As Integer = 0

        If e.Button = Windows.Forms.MouseButtons.Left Then

            ' Mais clique no node que está selecionado !
            If tNodeSelect.Name <> tNodeAtual.Name Then
                Exit Sub
            End If

            Dim frmPropRecord As frmWMT305_Config = frmWMT305_Config

            If Not IsNothing(tNP) Then


                If tNP.Name = "nCConfig" Then

                    If Not (MGE_CheckIsFormOpened("frmWMT305_Config")) Then
                        frmWMT305_Config.Show()
                    Else
                        frmWMT305_Config.Focus()
                    End If

                    If frmWMT305_Config.FunBlnUpdateControlsWMT305 = False Then
                        MsgBox(GetStrings(544 + gintLanguage), MsgBoxStyle.Critical)
                        Exit Sub
                    End If

                ElseIf tNodeAtual.Name = "nCConfig" Then


                    If Not (MGE_CheckIsFormOpened("frmWMT305_Config")) Then
                        frmWMT305_Config.Show()
                    Else
                        frmWMT305_Config.Focus()
                    End If

                    If frmWMT305_Config.FunBlnUpdateControlsWMT305 = False Then
                        MsgBox(GetStrings(544 + gintLanguage), MsgBoxStyle.Critical)
                        Exit Sub
                    End If

                ElseIf e.Node.Name = "nMultimetro" Then
                    If frmWMT305_Config.FunBlnUpdateControlsWMT305 = False Then
                        MsgBox(GetStrings(544 + gintLanguage), MsgBoxStyle.Critical)
                        Exit Sub
                    End If

                ElseIf e.Node.Name = "nVizualizarStatus" Then
                    If Not (MGE_CheckIsFormOpened("frmWMT305_MonitoraStatus")) Then
                        If (gintOnLineStatus And 1) Then

                            gblnShowfrmMonitoraAlarmeWMT305 = True
                            Exit Sub
                        Else
                            frmWMT305_MonitoraStatus.Show()
                        End If

                    Else
                        frmWMT305_MonitoraStatus.Focus()
                    End If

                ElseIf e.Node.Name = "nLogDados" Then
                    If Not (MGE_CheckIsFormOpened("frmWMT305_DataLog")) Then
                        If (gintOnLineStatus And 1) Then

                            gblnShowfrmWMT305_DataLog = True
                            Exit Sub
                        Else
                            frmWMT305_DataLog.Show()
                        End If

                    Else
                        frmWMT305_DataLog.Focus()
                    End If


                ElseIf tNodeAtual.Name = "nMonitoringModbus" Then
                    If Not (MGE_CheckIsFormOpened("frmmonitoracao")) Then
                        If (gintOnLineStatus And 1) Then

                            gblnShowFormMonitoracao = True
                            Exit Sub
                        Else
                            frmmonitoracao.Show()
                        End If

                    Else
                        frmmonitoracao.Focus()
                    End If

                ElseIf tNodeAtual.Name = "nGrafico" Then
                    If Not (MGE_CheckIsFormOpened("frmWMT305_Chart")) Then
                        ' This branch masks with gcstOnlineState, where the other branches use 1.
                        If (gintOnLineStatus And gcstOnlineState) Then

                            gblnShowFormGrafico = True
                            Exit Sub
                        Else
                            frmWMT305_Chart.Show()
                        End If

                    Else
                        frmWMT305_Chart.Focus()
                    End If

                ElseIf tNodeAtual.Name = "nCommunication" Then
                    If Not (MGE_CheckIsFormOpened("frmWMT305_Dwl_Up")) Then
                        If (gintOnLineStatus And 1) Then

                            gblnShowfrmWMT305_Dwl_Up = True
                            Exit Sub


                        Else
                            frmOnline.ShowDialog()

                            Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, _
                                           Nothing, _
                                           Nothing, True, _
                                           frmMain._tbToolBar_Online, _
                                           Nothing, Nothing, _
                                           True)

                            Exit Sub

                        End If

                    Else

                        If (gintOnLineStatus And 1) Then

                            frmWMT305_Dwl_Up.Focus()
                            Exit Sub


                        Else
                            frmWMT305_Dwl_Up.Close()
                            frmOnline.ShowDialog()

                            Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, _
                                               Nothing, _
                                               Nothing, True, _
                                               frmMain._tbToolBar_Online, Nothing, _
                                               Nothing, _
                                               True)

                            Exit Sub

                        End If

                    End If

                End If


            End If

            frmPropRecord = Nothing

        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then

            snumnde = (snumnde + 1)

            ' Resets all five items to unchecked and disabled before enabling only what fits the
            ' clicked node kind.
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

            ' The animation node itself only allows adding a new screen.
            If tNodeAtual.Name.StartsWith("nAnima") Then
                Call Sub_HabilitaDesabilitaMenuPopUp(True)

                MnuDeletar.Enabled = False
                MnuEditar.Enabled = False
                MnuRun.Enabled = False
                MnuNovo.Enabled = True
                mnuParar.Enabled = False

            ElseIf tNodeAtual.Name.StartsWith("Tela") Then
                ' The menu handlers act on SelectedNode, so the right-clicked screen must become
                ' selected first.
                trwWMT305Config.SelectedNode = tNodeAtual
                Call Sub_HabilitaDesabilitaMenuPopUp(True)

                MnuDeletar.Enabled = True
                MnuEditar.Enabled = True
                MnuNovo.Enabled = False

                ' Run and Stop are offered only while gintOnLineStatus is nonzero, and only one of
                ' them at a time. The node's Index is used directly as the gstrucPropTela slot.
                If (gintOnLineStatus <> 0) Then

                    If gstrucPropTela(tNodeAtual.Index).run Then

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
                ' Any other node hides every menu item instead of disabling them.
                Call Sub_HabilitaDesabilitaMenuPopUp(False)

            End If


            Me.ContextMenuStrip = MnuWMT305_Animation
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides every item of the animation context menu at once.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pblnControl As Boolean)
        Dim i As Integer = 0

        For i = 0 To MnuWMT305_Animation.Items.Count - 1

            MnuWMT305_Animation.Items.Item(i).Visible = pblnControl
        Next i

    End Sub

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a quoted SQL literal; for example, O'Neil
    ''' becomes O''Neil.
    ''' </summary>
    Private Function SqlTexto(ByVal pstrValor As String) As String
        Return Replace(pstrValor, "'", "''")
    End Function

    ''' <summary>
    ''' Appends a screen at index = current child count. It gets a free name, grows the array, opens
    ''' the properties dialog modally with that index, then creates and shows the screen form and
    ''' inserts the TelasDef row. It marks the document changed only when a file is open or saved.
    ''' </summary>
    Private Sub MnuNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNovo.Click

        Dim sNomeTela As String

        If trwWMT305Config.SelectedNode.Name.StartsWith("nAnima") Then

            noAtual = trwWMT305Config.SelectedNode
            Dim TreePai As TreeNode = noAtual.Parent
            ' With three existing screens, idx is 3, so naming starts at "Screen 3" and the node
            ' becomes Tela_3.
            Dim idx As Integer = noAtual.Nodes.Count

            sNomeTela = GiveNameTela(idx)

            noAtual.Nodes.Add(sNomeTela)
            noAtual.Nodes(idx).Name = "Tela_" & idx

            noAtual.ExpandAll()

            ' Grows the array to idx while keeping existing entries; this relies on the array
            ' length equalling the child count before the add.
            ReDim Preserve gstrucPropTela(idx)
            gstrucPropTela(idx).sstrNomeTela = sNomeTela
            ginSelectScreeen = idx
            frmScreenPropriedade.txtName.Text = sNomeTela
            frmScreenPropriedade.fintIndex = idx
            frmScreenPropriedade.ShowDialog()

            ' The form is created after the dialog closes, so its caption uses whatever name the
            ' entry holds at that point.
            gstrucPropTela(idx).frmTela = New frmScreen
            gstrucPropTela(idx).frmTela.Name = "Tela_" & idx

            gstrucPropTela(idx).frmTela.Text = gstrucPropTela(idx).sstrNomeTela

            gstrucPropTela(idx).frmTela.Show()

            gdbTrab.Execute("INSERT INTO TelasDef (Indice, Nome, Comentario) VALUES ('" & (idx) & "','" & SqlTexto(gstrucPropTela(idx).sstrNomeTela) & "','" & SqlTexto(gstrucPropTela(idx).sstrDescTela) & "' );")

            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                Call frmMain.Sub_IndicarMudanca(True)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Tries "Screen i" for i from pintTelaProp up to 200 and returns the first name with no
    ''' TelasDef row. For example, starting at 2 with "Screen 2" taken and "Screen 3" free returns
    ''' "Screen 3". If every candidate is taken, the function returns Nothing.
    ''' </summary>
    Private Function GiveNameTela(ByVal pintTelaProp As Integer) As String

        Dim i As Integer

        For i = pintTelaProp To 200
            Dim sNome As String = "Screen " & i

            'Checks that no other screen has this name
            Dim sSQL As String = "SELECT * FROM TelasDef WHERE Nome = '" & sNome & "' ; "

            Dim rs As DAO.Recordset = gdbTrab.OpenRecordset(sSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' Name already used: nothing is returned here; the recordset is closed below and the
            ' next number is tried.
            If Not rs.EOF Then

            Else
                GiveNameTela = sNome
                rs.Close()
                Exit For
            End If

            rs.Close()

        Next i

    End Function

    ''' <summary>
    ''' Edits the selected screen. It opens the properties dialog with the current name, then
    ''' focuses the screen form or creates a fresh one when no open form carries its "Tela_" name.
    ''' Finally it renames the form and writes the name and comment back to the row with the same
    ''' Indice.
    ''' </summary>
    Private Sub MnuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditar.Click
        Dim idx As Integer
        Dim tNode As TreeNode
        Dim tPai As TreeNode

        If trwWMT305Config.SelectedNode.Name.StartsWith("Tela") Then

            tNode = trwWMT305Config.SelectedNode
            tPai = tNode.Parent

            idx = tNode.Index
            frmScreenPropriedade.txtName.Text = gstrucPropTela(idx).sstrNomeTela
            frmScreenPropriedade.fintIndex = idx

            frmScreenPropriedade.ShowDialog()

            ginSelectScreeen = idx

            ' The lookup uses the form's Name, which Load, add, edit and delete all keep as
            ' "Tela_" plus the current index.
            If Not MGE_CheckIsFormOpened(gstrucPropTela(idx).frmTela.Name) Then
                'Form is not open
                gstrucPropTela(idx).frmTela = New frmScreen
                gstrucPropTela(idx).frmTela.Show()
            Else
                'Form is open
                gstrucPropTela(idx).frmTela.Focus()
            End If

            gstrucPropTela(idx).frmTela.Text = gstrucPropTela(idx).sstrNomeTela
            gstrucPropTela(idx).frmTela.Name = "Tela_" & idx

            ' Indice is rewritten with its own value, so only Nome and Comentario actually change.
            gdbTrab.Execute("UPDATE TelasDef SET Indice = '" & (idx) & "', Nome = '" & SqlTexto(gstrucPropTela(idx).sstrNomeTela) & "' , Comentario = '" & SqlTexto(gstrucPropTela(idx).sstrDescTela) & "'  WHERE Indice = " & (idx) & "; ")

            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                Call frmMain.Sub_IndicarMudanca(True)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Removes the selected screen from the tree, the array and the database, then shifts every
    ''' later screen down one index in all three places. Example: deleting screen 1 of 0..3 leaves
    ''' array entries for old screens 0, 2 and 3, named Tela_0..Tela_2, and database rows 2 and 3
    ''' become 1 and 2.
    ''' </summary>
    Private Sub MnuDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click

        Dim snumnde As Integer
        Dim tNode As TreeNode
        Dim i As Short
        Dim telas As Short

        If trwWMT305Config.SelectedNode.Name.StartsWith("Tela") Then

            tNode = trwWMT305Config.SelectedNode
            snumnde = tNode.Index

            tNode.Remove()
            'Delete form
            gstrucPropTela(snumnde).frmTela.Close()

            ' tmpTelas refers to the same array, so the loop copies each later entry down one slot
            ' in place. The last slot keeps a duplicate, which the shrink below drops.
            Dim tmpTelas As Object = gstrucPropTela
            For i = 0 To gstrucPropTela.Length - 1
                If i >= snumnde Then
                    If i <> gstrucPropTela.Length - 1 Then
                        gstrucPropTela(i) = tmpTelas(i + 1)
                    End If
                End If
            Next
            tmpTelas = gstrucPropTela
            ' New upper bound is one less than the old one: length 4 gives 2, keeping 3 entries.
            ' Deleting the only screen gives -1, an empty array.
            telas = (tmpTelas.Length - 2)

            gstrucPropTela = Nothing

            ' A plain ReDim creates a new empty array, so the entries are copied back from
            ' tmpTelas, which still holds the shifted old array.
            ReDim gstrucPropTela(0 To telas)

            Dim b As Short
            For b = 0 To gstrucPropTela.Length - 1

                gstrucPropTela(b) = tmpTelas(b)

                ' Every screen form, closed ones included, is renamed to its new position, keeping
                ' the "Tela_" & index naming that MnuEditar_Click looks up.
                If Not gstrucPropTela(b).frmTela Is Nothing Then
                    gstrucPropTela(b).frmTela.Name = "Tela_" & b
                End If

            Next b
            tmpTelas = Nothing

            ' Both deletes must run before the renumbering; otherwise rows shifted into this index
            ' would be deleted too.
            gdbTrab.Execute(" DELETE * FROM TelasDef WHERE Indice = " & snumnde & "; ")
            gdbTrab.Execute(" DELETE * FROM  TelaControleDef WHERE IndiceTela = " & snumnde & " ; ")


            ' Closes the gap in both tables so Indice and IndiceTela again match the tree
            ' positions and array slots.
            gdbTrab.Execute("UPDATE TelasDef SET Indice = Indice - 1 WHERE Indice > " & snumnde & "; ")
            gdbTrab.Execute("UPDATE TelaControleDef SET IndiceTela = IndiceTela - 1 WHERE IndiceTela > " & snumnde & " ; ")


            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                Call frmMain.Sub_IndicarMudanca(True)

            End If
        End If

    End Sub

    ''' <summary>
    ''' Marks the selected screen as running in both the array and TelasDef, flags the document as
    ''' changed when a file is open or saved, then starts the animation.
    ''' </summary>
    Private Sub MnuRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRun.Click
        Dim snumnde As Integer
        Dim tNode As TreeNode
        tNode = trwWMT305Config.SelectedNode
        snumnde = tNode.Index

        gstrucPropTela(snumnde).run = True

        gdbTrab.Execute("UPDATE TelasDef SET Run = -1 WHERE Indice = " & snumnde & "; ")

        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            Call frmMain.Sub_IndicarMudanca(True)

        End If

        Call Sub_RunAnimation(True)


    End Sub

    ''' <summary>
    ''' Mirror of MnuRun_Click: clears the run flag in the array and the table, then stops the
    ''' animation.
    ''' </summary>
    Private Sub mnuParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParar.Click
        Dim snumnde As Integer
        Dim tNode As TreeNode
        tNode = trwWMT305Config.SelectedNode
        snumnde = tNode.Index

        gstrucPropTela(snumnde).run = False

        gdbTrab.Execute("UPDATE TelasDef SET Run = 0 WHERE Indice = " & snumnde & "; ")

        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            Call frmMain.Sub_IndicarMudanca(True)
        End If
        Call Sub_RunAnimation(False)

    End Sub

#End Region

End Class
