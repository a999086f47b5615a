' Builds and drives the equipment explorer tree, a TreeView whose named nodes open the
' configuration, status, data log, Modbus monitoring, chart and communication forms, plus an
' animation branch that lists user-defined screens. Screen data is kept in three places at once:
' child nodes under "nAnimation", the global array gstrucPropTela, and the TelasDef table in
' gdbTrab. In all three, a screen's position is its Indice. Load fills the tree and the array from
' the table. The context menu handlers then add, edit, delete, run or stop screens and update all
' three together. Option Compare Text makes every string "=" test in this class case-insensitive,
' including the node name checks.
Option Compare Text

Imports DAO

Public Class frmWBT306_Explorer
    ''' <summary>
    ''' The animation node captured by the most recent New action; only MnuNovo_Click sets and reads
    ''' it.
    ''' </summary>
    Private noAtual As TreeNode
    Private Sub frmWBT306_Explorer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Passes the enable flags in the opposite state to the call in Load, which turns the
        ' configuration menu and toolbar button back on once the explorer closes.
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False)
    End Sub

    ''' <summary>
    ''' Startup order matters. The tree is expanded and a first node selected, which raises
    ''' AfterSelect. Screen nodes are added only afterwards. The array is filled last, so
    ''' right-click handlers can index gstrucPropTela by node position.
    ''' </summary>
    Private Sub frmWBT306_Explorer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim id As Integer = 0
        Dim nomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(id, nomeEqui)

        Me.trwWBT306Config.ExpandAll()
        Dim rt As TreeNode = Me.trwWBT306Config.Nodes(0)
        Dim gc As Integer = rt.GetNodeCount(True)
        ' Selecting the root's first child goes through AfterSelect, so any form tied to that node
        ' opens now.
        Me.trwWBT306Config.SelectedNode = rt.Nodes(0)

        If Not MGE_CheckIsFormOpened("frmWBT306_Config") Then
            frmWBT306_Config.Show()
        Else
            frmWBT306_Config.Focus()
        End If

        ' Bit 1024 of gintOnLineStatus is set whenever any other status bit is on, and cleared
        ' when the value is zero or negative.
        If gintOnLineStatus > 0 Then
            gintOnLineStatus = gintOnLineStatus Or 1024
        Else
            gintOnLineStatus = gintOnLineStatus And Not 1024
        End If

        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)

        ' Find searches the whole tree, and the first match becomes the parent for the screen
        ' nodes.
        Dim ttarr = Me.trwWBT306Config.Nodes.Find("nAnimation", True)
        Dim ttNode As TreeNode = ttarr(0)

        If Not IsNothing(ttNode) Then
            Dim strSQL As String = "SELECT * FROM TelasDef Order by Indice ASC ;"

            Dim rcrdSet As Recordset = gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

            If Not rcrdSet.EOF Then
                While Not rcrdSet.EOF()
                    Dim nome As String = rcrdSet.Fields("Nome").Value
                    Dim indice As Integer = rcrdSet.Fields("Indice").Value

                    ' Add appends at position Count, so Nodes(indice) only finds the new node when
                    ' Indice values run 0, 1, 2 with no gaps. The ORDER BY keeps rows in that
                    ' order. For example, rows 0,1,2 land at positions 0,1,2. A gap such as 0,2
                    ' would look up position 2 while only two children exist.
                    ttNode.Nodes.Add(nome)
                    ttNode.Nodes(indice).Name = "Tela_" & indice
                    rcrdSet.MoveNext()
                End While
            End If
            rcrdSet.Close()
            ttNode.ExpandAll()
        End If
        Call Sub_AtualizaArray()
    End Sub
    ''' <summary>
    ''' Rebuilds gstrucPropTela from TelasDef, one entry per row, with the entry's position equal to
    ''' the row's Indice.
    ''' </summary>
    Private Sub Sub_AtualizaArray()
        ' Clearing first means no entries from an earlier file survive. ReDim Preserve then grows
        ' the array from nothing.
        gstrucPropTela = Nothing

        Dim strSQL As String = "SELECT * FROM TelasDef Order by Indice ASC ;"

        Dim rcrdSet As Recordset = gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

        If Not rcrdSet.EOF Then
            While Not rcrdSet.EOF()
                Dim nome As String = rcrdSet.Fields("Nome").Value
                Dim indice As Integer = rcrdSet.Fields("Indice").Value
                Dim comentario As String = rcrdSet.Fields("Comentario").Value
                Dim run As Boolean = rcrdSet.Fields("Run").Value

                ' Because rows arrive in ascending Indice, each ReDim Preserve extends the array
                ' by one and keeps the entries already filled. An Indice skipped in the table
                ' leaves a default entry at that position.
                ReDim Preserve gstrucPropTela(indice)

                ' Every entry starts with frmScreen, the default form instance. Edit later
                ' replaces it with a new frmScreen when no open form carries the name "Tela_n".
                gstrucPropTela(indice).frmTela = frmScreen
                gstrucPropTela(indice).sstrNomeTela = nome
                gstrucPropTela(indice).sstrDescTela = comentario
                gstrucPropTela(indice).run = run

                rcrdSet.MoveNext()

            End While
        End If

        rcrdSet.Close()
    End Sub

    ''' <summary>
    ''' The form makes itself a child of frmMain and shows it before setting its texts. This is why
    ''' creating the default instance is enough to place the explorer inside the main window.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()
        Call sub_UpdateLanguage_frmWBT306_Explorer()

    End Sub

    ''' <summary>
    ''' Each text is taken from GetStrings with a base id plus gintLanguage, so one offset selects
    ''' the language for all captions. For example, with an offset of 2 the status node reads string
    ''' 541.
    ''' </summary>
    Sub sub_UpdateLanguage_frmWBT306_Explorer()
        ' Node lookup by key returns Nothing when a key is absent, and the following .Text then
        ' throws. The Catch discards that error, so captions after the failing line keep their
        ' designer text.
        Try
            Me.trwWBT306Config.Nodes("WBT306").Nodes("nCConfig").Text = GetStrings(538 + gintLanguage)
            Me.trwWBT306Config.Nodes("WBT306").Nodes("nVizualizarStatus").Text = GetStrings(539 + gintLanguage)
            Me.trwWBT306Config.Nodes("WBT306").Nodes("nMonitoringModbus").Text = GetStrings(540 + gintLanguage)
            Me.trwWBT306Config.Nodes("WBT306").Nodes("nGrafico").Text = GetStrings(541 + gintLanguage)
            Me.trwWBT306Config.Nodes("WBT306").Nodes("nCommunication").Text = GetStrings(542 + gintLanguage)
            Me.trwWBT306Config.Nodes("WBT306").Nodes("nAnimation").Text = GetStrings(543 + gintLanguage)
            Me.trwWBT306Config.Nodes("WBT306").Nodes("nLogDados").Text = GetStrings(629 + gintLanguage)

            Me.MnuNovo.Text = GetStrings(614 + gintLanguage)
            Me.MnuEditar.Text = GetStrings(615 + gintLanguage)
            Me.MnuDeletar.Text = GetStrings(616 + gintLanguage)
            Me.MnuRun.Text = GetStrings(617 + gintLanguage)
            Me.mnuParar.Text = GetStrings(618 + gintLanguage)

        Catch ex As Exception
            Dim strError As String = Err.Description
        End Try
    End Sub

    ''' <summary>
    ''' Responds to a new selection by opening or focusing the form that matches the node. Only
    ''' nodes that have a parent are handled, so selecting the root itself does nothing.
    ''' </summary>
    Private Sub trwWBT306Config_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trwWBT306Config.AfterSelect
        Dim indiceSelect As Int16 = e.Node.Index
        Dim ptNode As TreeNode = e.Node.Parent

        If Not IsNothing(ptNode) Then
            ' Any child of the configuration node refreshes the configuration form's controls. A
            ' False result from the refresh shows the error string 544.
            If ptNode.Name = "nCConfig" Then
                If Not MGE_CheckIsFormOpened("frmWBT306_Config") Then
                    frmWBT306_Config.Show()
                Else
                    frmWBT306_Config.Focus()
                End If
                Dim sta As Boolean = frmWBT306_Config.FunBlnUpdateControlsWBT306()
                If Not sta Then
                    MsgBox(GetStrings(544 + gintLanguage), MsgBoxStyle.Critical)
                End If

            ElseIf e.Node.Name = "nCConfig" Then
                If Not MGE_CheckIsFormOpened("frmWBT306_Config") Then
                    frmWBT306_Config.Show()
                Else
                    frmWBT306_Config.Focus()
                End If

                Dim sta As Boolean = True
                If Not sta Then
                    MsgBox(GetStrings(544 + gintLanguage), MsgBoxStyle.Critical)
                End If
            ElseIf e.Node.Name = "nMultimetro" Then

                Dim sta As Boolean = frmWBT306_Config.FunBlnUpdateControlsWBT306()

                If Not sta Then
                    MsgBox(GetStrings(544 + gintLanguage), MsgBoxStyle.Critical)
                End If
            ElseIf e.Node.Name = "nVizualizarStatus" Then
                If Not MGE_CheckIsFormOpened("frmWBT306_MonitoraStatus") Then
                    ' While bit 1 of the online status is set, the form is not shown here. A
                    ' global request flag is set instead, and the form stays closed for now.
                    If gintOnLineStatus And 1 Then
                        gblnShowfrmMonitoraAlarmeWBT306 = True
                    Else
                        frmWBT306_MonitoraStatus.Show()
                    End If
                Else
                    frmWBT306_MonitoraStatus.Focus()
                End If
            ElseIf e.Node.Name = "nLogDados" Then
                If Not MGE_CheckIsFormOpened("frmWBT306_DataLog") Then
                    If gintOnLineStatus And 1 Then
                        gblnShowfrmWBT306_DataLog = True
                    Else
                        frmWBT306_DataLog.Show()
                    End If
                Else
                    frmWBT306_DataLog.Focus()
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
                If Not MGE_CheckIsFormOpened("frmWBT306_Chart") Then
                    If gintOnLineStatus And 1 Then
                        gblnShowFormGrafico = True
                    Else
                        frmWBT306_Chart.Show()
                    End If
                Else
                    frmWBT306_Chart.Focus()
                End If
            ElseIf e.Node.Name = "nCommunication" Then
                If Not MGE_CheckIsFormOpened("frmWBT306_Dwl_Up") Then
                    If gintOnLineStatus And 1 Then
                        gblnShowfrmWBT306_Dwl_Up = True
                    Else
                        frmOnline.ShowDialog()
                        frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                    End If
                Else
                    ' If the upload/download form is open but the link is offline, it is closed
                    ' and the user is sent back through the online dialog.
                    If gintOnLineStatus And 1 Then
                        frmWBT306_Dwl_Up.Focus()
                    Else
                        frmWBT306_Dwl_Up.Close()
                        frmOnline.ShowDialog()
                        frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                    End If
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Reads the current selection before it changes and returns early when nothing is selected
    ''' yet, as on first load.
    ''' </summary>
    Private Sub trwWBT306Config_BeforeSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwWBT306Config.BeforeSelect
        Dim nodeatual As TreeNode = Me.trwWBT306Config.SelectedNode
        If IsNothing(nodeatual) Then
            Exit Sub
        End If
        If MGE_CheckIsFormOpened("frmWBT306_Config") Then
        End If


    End Sub

    ''' <summary>
    ''' Handles clicks on tree nodes. A left click repeats the AfterSelect dispatch. A right click
    ''' prepares the animation context menu for the clicked node.
    ''' </summary>
    Private Sub trwWBT306Config_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwWBT306Config.NodeMouseClick
        Dim ntSelected As TreeNode = Me.trwWBT306Config.SelectedNode
        ' ntSelected.Parent is read before any check, so SelectedNode must already be set. Load
        ' guarantees this by selecting a node at startup.
        Dim ptSelected As TreeNode = ntSelected.Parent
        Dim ntAtual As TreeNode = e.Node
        Dim ptNode As TreeNode = ntAtual.Parent
        Dim indiceSelect As Int16 = ntAtual.Index
        Dim Canal As Integer = 0

        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' A left click acts only when the clicked node has the same name as the current
            ' selection. Clicking a node that is already selected opens its form again, which a
            ' selection change alone would not do.
            If ntSelected.Name <> ntAtual.Name Then
                Exit Sub
            End If

            With frmWBT306_Config
                If Not IsNothing(ptNode) Then
                    If ptNode.Name = "nCConfig" Then
                        If Not MGE_CheckIsFormOpened("frmWBT306_Config") Then
                            frmWBT306_Config.Show()
                        Else
                            frmWBT306_Config.Focus()
                        End If
                        Dim sta As Boolean = frmWBT306_Config.FunBlnUpdateControlsWBT306()
                        If Not sta Then
                            MsgBox(GetStrings(544 + gintLanguage), MsgBoxStyle.Critical)
                        End If
                    ElseIf ntAtual.Name = "nCConfig" Then
                        If Not MGE_CheckIsFormOpened("frmWBT306_Config") Then
                            frmWBT306_Config.Show()
                        Else
                            frmWBT306_Config.Focus()
                        End If
                        Dim sta As Boolean = frmWBT306_Config.FunBlnUpdateControlsWBT306()
                        If Not sta Then
                            MsgBox(GetStrings(544 + gintLanguage), MsgBoxStyle.Critical)
                        End If
                    ElseIf e.Node.Name = "nMultimetro" Then

                        Dim sta As Boolean = frmWBT306_Config.FunBlnUpdateControlsWBT306()

                        If Not sta Then
                            MsgBox(GetStrings(544 + gintLanguage), MsgBoxStyle.Critical)
                        End If
                    ElseIf e.Node.Name = "nVizualizarStatus" Then
                        If Not MGE_CheckIsFormOpened("frmWBT306_MonitoraStatus") Then
                            If gintOnLineStatus And 1 Then
                                gblnShowfrmMonitoraAlarmeWBT306 = True
                            Else
                                frmWBT306_MonitoraStatus.Show()
                            End If
                        Else
                            frmWBT306_MonitoraStatus.Focus()
                        End If

                    ElseIf e.Node.Name = "nLogDados" Then
                        If Not MGE_CheckIsFormOpened("frmWBT306_DataLog") Then
                            If gintOnLineStatus And 1 Then
                                gblnShowfrmWBT306_DataLog = True
                            Else
                                frmWBT306_DataLog.Show()
                            End If
                        Else
                            frmWBT306_DataLog.Focus()
                        End If

                    ElseIf ntAtual.Name = "nMonitoringModbus" Then
                        If Not MGE_CheckIsFormOpened("frmmonitoracao") Then
                            If gintOnLineStatus And 1 Then
                                gblnShowFormMonitoracao = True
                            Else
                                frmmonitoracao.Show()
                            End If
                        Else
                            frmmonitoracao.Focus()
                        End If
                    ElseIf ntAtual.Name = "nGrafico" Then
                        If Not MGE_CheckIsFormOpened("frmWBT306_Chart") Then
                            ' The chart branch tests the status against gcstOnlineState. The other
                            ' branches use the literal 1.
                            If gintOnLineStatus And gcstOnlineState Then
                                gblnShowFormGrafico = True
                            Else
                                frmWBT306_Chart.Show()
                            End If
                        Else
                            frmWBT306_Chart.Focus()
                        End If
                    ElseIf ntAtual.Name = "nCommunication" Then
                        If Not MGE_CheckIsFormOpened("frmWBT306_Dwl_Up") Then
                            If gintOnLineStatus And 1 Then
                                gblnShowfrmWBT306_Dwl_Up = True
                            Else
                                frmOnline.ShowDialog()
                                frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                            End If
                        Else
                            If gintOnLineStatus And 1 Then
                                frmWBT306_Dwl_Up.Focus()
                            Else
                                frmWBT306_Dwl_Up.Close()
                                frmOnline.ShowDialog()
                                frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                            End If
                        End If
                    End If
                End If
            End With
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            Dim indicenew As Int16 = ntAtual.Index
            indicenew = indicenew + 1

            ' Every item is first unchecked and disabled. Only the items that suit the clicked
            ' node are then enabled again.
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

            ' StartsWith is a .NET call and ignores Option Compare Text, so this test is
            ' case-sensitive. The "nAnimation" node matches here and can only create a screen.
            If ntAtual.Name.StartsWith("nAnima") Then
                Call Sub_HabilitaDesabilitaMenuPopUp(True)
                MnuDeletar.Enabled = False
                MnuEditar.Enabled = False
                MnuRun.Enabled = False
                MnuNovo.Enabled = True
                mnuParar.Enabled = False
            ElseIf ntAtual.Name.StartsWith("Tela") Then
                ' The right-clicked screen becomes the selected node, because Edit, Delete, Run
                ' and Stop all act on SelectedNode.
                trwWBT306Config.SelectedNode = ntAtual
                Call Sub_HabilitaDesabilitaMenuPopUp(True)
                MnuDeletar.Enabled = True
                MnuEditar.Enabled = True
                MnuNovo.Enabled = False
                If gintOnLineStatus <> 0 Then
                    ' The node's Index is used directly as the array position. Run and Stop
                    ' exclude each other, and both stay disabled while the online status is zero.
                    If gstrucPropTela(ntAtual.Index).run = True Then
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

            ' The menu is attached to the form itself, so it pops up on the right-click that
            ' follows. For nodes outside the animation branch it is attached with every item
            ' hidden.
            Me.ContextMenuStrip = MnuWBT306_Animation

        End If
    End Sub

    ''' <summary>
    ''' Shows or hides every item of the animation context menu. Enabled states are set separately
    ''' by the caller.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pblnControl As Boolean)
        Dim i As Integer = 0
        For i = 0 To MnuWBT306_Animation.Items.Count - 1 Step 1
            MnuWBT306_Animation.Items(i).Visible = pblnControl
        Next
    End Sub

    ''' <summary>
    ''' Adds a screen at the end of the animation branch. The new index is the current child count,
    ''' so node position, array position and Indice stay equal.
    ''' </summary>
    Private Sub MnuNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNovo.Click
        If Me.trwWBT306Config.SelectedNode.Name.StartsWith("nAnima") Then
            noAtual = trwWBT306Config.SelectedNode
            Dim pnoAtual As TreeNode = noAtual.Parent
            Dim indice As Integer = noAtual.Nodes.Count
            ' Three existing screens give indice 3. The name search starts at "Screen 3" and moves
            ' to "Screen 4" if that name is already in TelasDef.
            Dim nome As String = GiveNameTela(indice)

            noAtual.Nodes.Add(nome)
            noAtual.Nodes(indice).Name = "Tela_" & indice
            noAtual.ExpandAll()

            ' The array is sized to the new index before the properties dialog opens.
            ' frmScreenPropriedade receives the index, and the code below reads sstrNomeTela back
            ' from that entry.
            ReDim Preserve gstrucPropTela(indice)

            gstrucPropTela(indice).sstrNomeTela = nome

            ginSelectScreeen = indice

            frmScreenPropriedade.txtName.Text = nome
            frmScreenPropriedade.fintIndex = indice
            frmScreenPropriedade.ShowDialog()

            ' A fresh frmScreen instance is created per screen. Its Name "Tela_n" is what Edit
            ' uses to tell whether the window is still open.
            gstrucPropTela(indice).frmTela = New frmScreen
            gstrucPropTela(indice).frmTela.Name = "Tela_" & indice
            gstrucPropTela(indice).frmTela.Text = gstrucPropTela(indice).sstrNomeTela
            gstrucPropTela(indice).frmTela.Show()

            ' Single quotes in name and comment are doubled so they stay inside the SQL string
            ' literals.
            gdbTrab.Execute("INSERT INTO TelasDef (Indice, Nome, Comentario) VALUES ('" & indice & "','" & Replace(gstrucPropTela(indice).sstrNomeTela, "'", "''") & "','" & Replace(gstrucPropTela(indice).sstrDescTela, "'", "''") & "' );")
            ' The main form is marked as changed only when a project file is open or has been
            ' saved.
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the first name "Screen n", with n running from the given number up to 200, that no
    ''' TelasDef row uses. If every name in that range is taken, the loop ends without assigning,
    ''' and the function returns Nothing.
    ''' </summary>
    Private Function GiveNameTela(ByVal pintTelaProp As Integer) As String
        Dim intTelaInicial As Integer = pintTelaProp
        For i As Integer = intTelaInicial To 200
            Dim nome As String = "Screen " & i
            Dim strSQL As String = "SELECT * FROM TelasDef WHERE Nome = '" & nome & "' ; "
            Dim rcrdSet As Recordset = gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)
            ' An empty recordset means the name is free.
            If Not rcrdSet.EOF Then
            Else
                GiveNameTela = nome
                rcrdSet.Close()
                Exit For
            End If
            rcrdSet.Close()
        Next
    End Function

    ''' <summary>
    ''' Reopens the properties dialog for the selected screen. Afterwards it renames or recreates
    ''' the screen window and writes the values back to TelasDef under the same Indice.
    ''' </summary>
    Private Sub MnuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditar.Click
        If Me.trwWBT306Config.SelectedNode.Name.StartsWith("Tela") Then
            Dim ntAtual As TreeNode = trwWBT306Config.SelectedNode
            Dim nodePai As TreeNode = ntAtual.Parent
            Dim indice As Integer = ntAtual.Index

            frmScreenPropriedade.txtName.Text = gstrucPropTela(indice).sstrNomeTela
            frmScreenPropriedade.fintIndex = indice
            frmScreenPropriedade.ShowDialog()

            ginSelectScreeen = indice

            ' A window counts as open only when a form named "Tela_n" exists. Otherwise a new
            ' frmScreen replaces the closed one.
            If Not MGE_CheckIsFormOpened(gstrucPropTela(indice).frmTela.Name) Then
                gstrucPropTela(indice).frmTela = New frmScreen
                gstrucPropTela(indice).frmTela.Show()

            Else
                gstrucPropTela(indice).frmTela.Focus()
            End If

            gstrucPropTela(indice).frmTela.Text = gstrucPropTela(indice).sstrNomeTela
            gstrucPropTela(indice).frmTela.Name = "Tela_" & indice

            gdbTrab.Execute("UPDATE TelasDef SET Indice = '" & indice & "', Nome = '" & Replace(gstrucPropTela(indice).sstrNomeTela, "'", "''") & "' , Comentario = '" & Replace(gstrucPropTela(indice).sstrDescTela, "'", "''") & "'  WHERE Indice = " & indice & "; ")

            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Deletes the selected screen. The later screens then move down one position in the tree, the
    ''' array and both tables, keeping positions contiguous.
    ''' </summary>
    Private Sub MnuDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click
        If Me.trwWBT306Config.SelectedNode.Name.StartsWith("Tela") Then
            Dim ntAtual As TreeNode = trwWBT306Config.SelectedNode
            Dim indice As Integer = ntAtual.Index
            ' After Remove, later sibling nodes shift down by one Index, which matches the array
            ' and table shifts below.
            ntAtual.Remove()
            gstrucPropTela(indice).frmTela.Close()

            With gstrucPropTela
                ' From the deleted position onward, each entry takes the next one's value, and the
                ' last entry stays duplicated. With four entries and position 1 deleted, 1←2 and
                ' 2←3 leave 0,2,3,3.
                For i As Int16 = 0 To gstrucPropTela.Length - 1 Step 1
                    If Not i < indice Then
                        If Not i = gstrucPropTela.Length - 1 Then
                            gstrucPropTela(i) = .GetValue(i + 1)
                        End If
                    End If
                Next
            End With

            ' With keeps a reference to the old array, so .GetValue(i) still reads the shifted entries
            ' after the variable is cleared and redimensioned below.
            With gstrucPropTela
                ' The new upper bound is Length - 2, one entry shorter. Deleting the only screen
                ' gives -1, and ReDim to -1 produces an empty array.
                Dim indiceArray As Int16 = .Length - 2

                gstrucPropTela = Nothing
                ReDim gstrucPropTela(indiceArray)

                For i As Int16 = 0 To gstrucPropTela.Length - 1 Step 1
                    gstrucPropTela(i) = .GetValue(i)
                    ' Every window is renamed, closed ones included, so that Name keeps matching
                    ' the new index. Edit looks screens up by this name.
                    If Not gstrucPropTela(i).frmTela Is Nothing Then
                        gstrucPropTela(i).frmTela.Name = "Tela_" & i

                    End If


                Next
            End With

            ' The deleted screen's rows, including its controls in TelaControleDef, are removed
            ' before renumbering. Otherwise the row shifted down into that Indice would be deleted
            ' along with them.
            gdbTrab.Execute(" DELETE * FROM TelasDef WHERE Indice = " & indice & "; ")
            gdbTrab.Execute(" DELETE * FROM  TelaControleDef WHERE IndiceTela = " & indice & " ; ")

            ' Renumbering later rows down by one keeps Indice equal to node position. With rows
            ' 0..3 and 1 deleted, 2 becomes 1 and 3 becomes 2.
            gdbTrab.Execute("UPDATE TelasDef SET Indice = Indice - 1 WHERE Indice > " & indice & "; ")
            gdbTrab.Execute("UPDATE TelaControleDef SET IndiceTela = IndiceTela - 1 WHERE IndiceTela > " & indice & " ; ")

            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Marks the selected screen as running in the array and in TelasDef, then calls
    ''' Sub_RunAnimation with True.
    ''' </summary>
    Private Sub MnuRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRun.Click
        Dim ntAtual As TreeNode = trwWBT306Config.SelectedNode
        Dim indice As Integer = ntAtual.Index

        gstrucPropTela(indice).run = True

        ' -1 is the true value of a Jet/Access Yes/No field, which is why Load reads Run back as
        ' True.
        gdbTrab.Execute("UPDATE TelasDef SET Run = -1 WHERE Indice = " & indice & "; ")

        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If

        Call Sub_RunAnimation(True)


    End Sub

    ''' <summary>
    ''' Mirrors Run: clears the flag in the array and in TelasDef, marks the file as changed, then
    ''' calls Sub_RunAnimation with False.
    ''' </summary>
    Private Sub mnuParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParar.Click
        Dim ntAtual As TreeNode = trwWBT306Config.SelectedNode
        Dim indice As Integer = ntAtual.Index

        gstrucPropTela(indice).run = False

        gdbTrab.Execute("UPDATE TelasDef SET Run = 0 WHERE Indice = " & indice & "; ")

        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If

        Call Sub_RunAnimation(False)


    End Sub

End Class
