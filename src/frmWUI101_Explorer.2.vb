' Shows a tree of configuration pages and animation screens that opens the matching editor or
' monitor window for whichever node the user picks, and keeps the screen list in step with the
' TelasDef table. Load fills the screen node and the global gstrucPropTela array from the same
' query ordered by Indice, so a child's position under the screen node is also its slot in the
' array. The select, click and menu handlers then find a screen by node Index alone. The new,
' delete and rename handlers change the tree, the array and the TelasDef/TelaControleDef rows
' together, so those three stay aligned.
Option Compare Text

Public Class frmWUI101_Explorer

    Private Sub frmWUI101_Explorer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Passes the reverse of the flags Load passes for the same configuration menu entry and
        ' toolbar button, undoing the state Load set.
        frmMain.sub_AjustaMenuToolBar( _
                                      frmMain.mnuConfiguracao, Nothing, _
                                      True, False, _
                                      frmMain._tbToolBar_Configuracao, Nothing, True, False)


    End Sub

    Private Sub frmWUI101_Explorer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.trwWUI101Config.ExpandAll()
        Me.trwWUI101Config.Nodes(0).GetNodeCount(True)
        ' Selecting the first child of the first root fires BeforeSelect and AfterSelect right
        ' away, so the window that node maps to opens during Load; the tree must have a root with
        ' at least one child.
        Me.trwWUI101Config.SelectedNode = Me.trwWUI101Config.Nodes(0).Nodes(0)

        If Not MGE_CheckIsFormOpened("frmWUI101_Config") Then
            frmWUI101_Config.Show()
        Else
            frmWUI101_Config.Focus()
        End If

        frmMain.sub_AjustaMenuToolBar( _
                                      frmMain.mnuConfiguracao, Nothing, _
                                      False, True, _
                                      frmMain._tbToolBar_Configuracao, Nothing, False, True)

        ' Sets the 2048 bit whenever the status is above zero and clears it otherwise; for example
        ' a status of 1 becomes 2049, while a status of 0 stays 0.
        If gintOnLineStatus > 0 Then
            gintOnLineStatus = gintOnLineStatus Or 2048
        Else
            gintOnLineStatus = gintOnLineStatus And (Not 2048)
        End If

        Dim tnNodeComm As TreeNode

        tnNodeComm = CType(trwWUI101Config.Nodes.Find("nAnimation", True)(0), TreeNode)

        If Not IsNothing(tnNodeComm) Then

            Dim sstrSel_TelasDef As String
            Dim rsTelasDef As DAO.Recordset
            Dim sstrnomeTela As String
            Dim intIndice As Integer

            sstrSel_TelasDef = "SELECT * FROM TelasDef Order by Indice ASC ;"

            rsTelasDef = gdbTrab.OpenRecordset(sstrSel_TelasDef, DAO.RecordsetTypeEnum.dbOpenDynaset)


            ' Each TelasDef row becomes one child under the animation node, in ascending Indice
            ' order.
            If Not rsTelasDef.EOF Then
                Do While Not rsTelasDef.EOF

                    sstrnomeTela = rsTelasDef.Fields("Nome").Value
                    intIndice = rsTelasDef.Fields("Indice").Value
                    tnNodeComm.Nodes.Add(sstrnomeTela)
                    ' Nodes(intIndice) names the child just added only while Indice values run 0,
                    ' 1, 2… with no gaps. If a value is skipped, the name lands on another child,
                    ' or on an index past the end.
                    tnNodeComm.Nodes(intIndice).Name = "Tela_" & intIndice

                    rsTelasDef.MoveNext()
                Loop
            End If
            rsTelasDef.Close()
            tnNodeComm.ExpandAll()
        End If


        ' Builds the array from the same ordered query just used for the tree, which keeps node
        ' positions and array slots aligned.
        Sub_AtualizaArray()

    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Creating this window makes the main window its MDI parent and shows the main window as
        ' well.
        Me.MdiParent = frmMain
        frmMain.Show()

    End Sub

    Private Sub trwWUI101Config_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trwWUI101Config.AfterSelect

        Dim intTelaPrincipal As Short = e.Node.Index

        Dim tnParenteTelaProp As TreeNode
        Dim blnRollBack As Boolean = False

        tnParenteTelaProp = e.Node.Parent

        ' Only nodes that have a parent are routed, so selecting a top-level node opens nothing.
        If Not IsNothing(tnParenteTelaProp) Then
            ' The configuration editor is opened, or brought to the front, for the nCConfig node
            ' itself or for any of its children. Its controls are then refreshed, and a failed
            ' refresh marks the upload for rollback below.
            If tnParenteTelaProp.Name = "nCConfig" Then
                If Not MGE_CheckIsFormOpened("frmWUI101_Config") Then
                    frmWUI101_Config.Show()
                Else
                    frmWUI101_Config.Focus()
                End If
                If Not frmWUI101_Config.FunBlnUpdateControlsWUI101 Then
                    MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                    blnRollBack = True
                End If
            ElseIf e.Node.Name = "nCConfig" Then
                If Not MGE_CheckIsFormOpened("frmWUI101_Config") Then
                    frmWUI101_Config.Show()
                Else
                    frmWUI101_Config.Focus()
                End If
                If Not frmWUI101_Config.FunBlnUpdateControlsWUI101 Then
                    MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                    blnRollBack = True
                End If
            ElseIf e.Node.Name = "nVizualizarStatus" Then
                If Not MGE_CheckIsFormOpened("frmWUI101_MonitoraStatus") Then
                    ' When bit 1 of the status is set, the handler opens no window. It only raises
                    ' the matching global request flag. The same rule applies to the status,
                    ' Modbus and chart windows.
                    If (gintOnLineStatus And 1) Then
                        gblnShowfrmMonitoraAlarmeWUI101 = True
                    Else
                        frmWUI101_MonitoraStatus.Show()
                    End If
                Else
                    frmWUI101_MonitoraStatus.Focus()
                End If
            ElseIf e.Node.Name = "nMonitoringModbus" Then
                If Not MGE_CheckIsFormOpened("frmmonitoracao") Then
                    If (gintOnLineStatus And 1) Then
                        gblnShowFormMonitoracao = True
                    Else
                        frmmonitoracao.Show()
                    End If
                Else
                    frmmonitoracao.Focus()
                End If
            ElseIf e.Node.Name = "nGrafico" Then
                If Not MGE_CheckIsFormOpened("frmWUI101_Chart") Then
                    If (gintOnLineStatus And 1) Then
                        gblnShowFormGrafico = True
                    Else
                        frmWUI101_Chart.Show()
                    End If
                Else
                    frmWUI101_Chart.Focus()
                End If
            ElseIf e.Node.Name = "nCommunication" Then
                If Not MGE_CheckIsFormOpened("frmWUI101_Dwl_Up") Then
                    If (gintOnLineStatus And 1) Then
                        gblnShowfrmWUI101_Dwl_Up = True
                    Else
                        frmOnline.ShowDialog()
                        frmMain.sub_AjustaMenuToolBar( _
                                                    frmMain.MnuGoOnline, Nothing, Nothing, True, _
                                                    frmMain._tbToolBar_Online, Nothing, Nothing, True)
                    End If
                Else
                    If (gintOnLineStatus And 1) Then
                        frmWUI101_Dwl_Up.Focus()
                    Else
                        frmWUI101_Dwl_Up.Close()
                        frmOnline.ShowDialog()
                        frmMain.sub_AjustaMenuToolBar( _
                                                      frmMain.MnuGoOnline, Nothing, Nothing, _
                                                      True, frmMain._tbToolBar_Online, _
                                                      Nothing, Nothing, True)
                    End If
                End If
            End If

        End If

        ' Rollback runs only when an upload is in progress and the configuration refresh above
        ' failed. It throws away the uploaded <equipment>_Config table and rebuilds it from the
        ' <equipment>_Config_Atual copy. The copy is deleted last, so it has to exist before this
        ' runs.
        If (gblnUploading) And (blnRollBack) Then
            MsgBox("Os dados de upload serão descartados. O Garravel irá usar a configuração anterior como referência.", MsgBoxStyle.Information)

            Dim intLinID As Integer = 0
            Dim strnomeEquip As String = String.Empty

            Sub_GetIDandNomeEqui(intLinID, strnomeEquip)

            ModSub_DeletaTabela(gdbTrab, strnomeEquip & "_Config")
            ModSub_CopiaTabela(strnomeEquip & "_Config_Atual", gdbTrab, gdbTrab, gstrAppPathDB, "Trab.mdb", strnomeEquip & "_Config")
            ModSub_DeletaTabela(gdbTrab, strnomeEquip & "_Config_Atual")

            ' Clearing the whole status word drops every bit, 2048 included, before the menu and
            ' toolbar are reset and the program goes offline.
            gintOnLineStatus = 0

            frmMain.sub_AjustaMenuToolBar( _
                                frmMain.MnuGoOnline, Nothing, Nothing, _
                                False, frmMain._tbToolBar_Online, Nothing, Nothing, False)

            frmMain.sub_GoOffline()
            gblnStopLooking = False

        End If
    End Sub

    ''' <summary>
    ''' Rebuilds gstrucPropTela from scratch, with one slot per TelasDef row placed at that row's
    ''' Indice.
    ''' </summary>
    Private Sub Sub_AtualizaArray()
        'Atualiza o vetor GstrucPropTela e Inicializa
        gstrucPropTela = Nothing
        Dim sstrSel_TelasDef As String
        Dim rsTelasDef As DAO.Recordset
        Dim sstrnomeTela As String
        Dim changeRun As Boolean
        Dim intIndice As Integer
        Dim sstrComentario As String


        sstrSel_TelasDef = "SELECT * FROM TelasDef Order by Indice ASC ;"

        rsTelasDef = gdbTrab.OpenRecordset(sstrSel_TelasDef, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rsTelasDef.EOF Then
            Do While Not rsTelasDef.EOF

                sstrnomeTela = rsTelasDef.Fields("Nome").Value
                intIndice = rsTelasDef.Fields("Indice").Value
                sstrComentario = rsTelasDef.Fields("Comentario").Value
                changeRun = rsTelasDef.Fields("Run").Value
                ' ReDim Preserve grows the array to the current Indice. Rows come in ascending
                ' order, so the final length is the largest Indice plus one; for Indice 0, 1 and 3
                ' that gives length 4, and slot 2 is left empty.
                ReDim Preserve gstrucPropTela(intIndice)
                ' Each slot gets the default frmScreen instance, so every screen loaded here
                ' shares one window object until the edit or new handlers give it its own.
                gstrucPropTela(intIndice).frmTela = frmScreen
                gstrucPropTela(intIndice).sstrNomeTela = sstrnomeTela
                gstrucPropTela(intIndice).sstrDescTela = sstrComentario
                gstrucPropTela(intIndice).run = changeRun

                rsTelasDef.MoveNext()

            Loop
        End If
        rsTelasDef.Close()


    End Sub

    ''' <summary>
    ''' Before the selection moves, an open configuration editor writes its data back to the
    ''' database. A failed save only shows a message; the selection change goes ahead because
    ''' e.Cancel is never set.
    ''' </summary>
    Private Sub trwWUI101Config_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwWUI101Config.BeforeSelect

        If Not IsNothing(trwWUI101Config.SelectedNode) Then
            If MGE_CheckIsFormOpened("frmWUI101_Config") Then
                If Not frmWUI101_Config.FunBlnSalvarConfigDB_WUI101 Then
                    MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)
                End If
            End If
        End If

    End Sub

    Private Sub trwWUI101Config_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwWUI101Config.NodeMouseClick


        Dim TreeNodeSelected As TreeNode
        Dim TreeNodeTelas As TreeNode
        Dim tnParente As TreeNode


        TreeNodeSelected = trwWUI101Config.SelectedNode
        ' The parent from the selected node is replaced at once, so the branches below use the
        ' parent of the clicked node.
        tnParente = TreeNodeSelected.Parent

        TreeNodeTelas = e.Node
        tnParente = TreeNodeTelas.Parent


        Dim intNodeIndex As Short = TreeNodeTelas.Index


        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left

                ' A left click acts only when the clicked node has the same Name as the currently
                ' selected node. It then repeats the window routing that AfterSelect does, but
                ' without the upload rollback.
                If TreeNodeSelected.Name = TreeNodeTelas.Name Then

                    With frmWUI101_Config

                        If Not IsNothing(tnParente) Then
                            If tnParente.Name = "nCConfig" Then
                                If Not MGE_CheckIsFormOpened("frmWUI101_Config") Then
                                    frmWUI101_Config.Show()
                                Else
                                    frmWUI101_Config.Focus()
                                End If
                                If Not frmWUI101_Config.FunBlnUpdateControlsWUI101 Then
                                    MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                                End If
                            ElseIf TreeNodeTelas.Name = "nCConfig" Then
                                If Not MGE_CheckIsFormOpened("frmWUI101_Config") Then
                                    frmWUI101_Config.Show()
                                Else
                                    frmWUI101_Config.Focus()
                                End If
                                If Not frmWUI101_Config.FunBlnUpdateControlsWUI101 Then
                                    MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                                End If
                            ElseIf e.Node.Name = "nVizualizarStatus" Then
                                If Not MGE_CheckIsFormOpened("frmWUI101_MonitoraStatus") Then
                                    If (gintOnLineStatus And 1) Then
                                        gblnShowfrmMonitoraAlarmeWUI101 = True
                                    Else
                                        frmWUI101_MonitoraStatus.Show()
                                    End If
                                Else
                                    frmWUI101_MonitoraStatus.Focus()
                                End If
                            ElseIf TreeNodeTelas.Name = "nMonitoringModbus" Then
                                If Not MGE_CheckIsFormOpened("frmmonitoracao") Then
                                    If (gintOnLineStatus And 1) Then
                                        gblnShowFormMonitoracao = True
                                    Else
                                        frmmonitoracao.Show()
                                    End If
                                Else
                                    frmmonitoracao.Focus()
                                End If
                            ElseIf TreeNodeTelas.Name = "nGrafico" Then
                                If Not MGE_CheckIsFormOpened("frmWUI101_Chart") Then
                                    If (gintOnLineStatus And 1) Then
                                        gblnShowFormGrafico = True
                                    Else
                                        frmWUI101_Chart.Show()
                                    End If
                                Else
                                    frmWUI101_Chart.Focus()
                                End If
                            ElseIf TreeNodeTelas.Name = "nCommunication" Then
                            End If
                        End If
                    End With
                End If

            Case Windows.Forms.MouseButtons.Right

                ' A right click first unchecks and disables all five menu items, then turns on
                ' only the ones that fit the kind of node clicked.
                Dim intNode As Short = TreeNodeTelas.Index + 1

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

                If TreeNodeTelas.Name.StartsWith("nAnima") Then
                    ' The clicked node becomes the selected one, which fires the select handlers,
                    ' because the New, Edit, Delete, Run and Stop handlers all act on
                    ' SelectedNode.
                    trwWUI101Config.SelectedNode = TreeNodeTelas
                    Sub_HabilitaDesabilitaMenuPopUp(True)
                    Me.MnuDeletar.Enabled = False
                    Me.MnuEditar.Enabled = False
                    Me.MnuRun.Enabled = False
                    Me.MnuNovo.Enabled = True
                    Me.mnuParar.Enabled = False

                ElseIf TreeNodeTelas.Name.StartsWith("Tela") Then
                    trwWUI101Config.SelectedNode = TreeNodeTelas
                    Sub_HabilitaDesabilitaMenuPopUp(True)
                    Me.MnuDeletar.Enabled = True
                    Me.MnuEditar.Enabled = True
                    Me.MnuNovo.Enabled = False
                    ' Run and Stop are offered only while the status word is non-zero, and the
                    ' screen's run flag decides which one. The flag is looked up by node Index,
                    ' which depends on the tree and the array staying aligned.
                    If gintOnLineStatus Then
                        If gstrucPropTela(TreeNodeTelas.Index).run Then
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
                    ' Any other node hides every menu item instead of only disabling them.
                    Sub_HabilitaDesabilitaMenuPopUp(False)
                End If
                ' The menu is attached to the whole form, not just the tree.
                Me.ContextMenuStrip = MnuWMB101_Animation

        End Select
    End Sub

    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pblnControl As Boolean)

        Dim i As Integer

        ' Shows or hides every item of the animation menu together.
        For i = 0 To MnuWMB101_Animation.Items.Count - 1
            MnuWMB101_Animation.Items(i).Visible = pblnControl
        Next i


    End Sub

    Private Sub MnuNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNovo.Click

        If trwWUI101Config.SelectedNode.Name.StartsWith("nAnima") Then

            Dim intIndex As Integer
            Dim tnNodeTela As TreeNode
            Dim tnNodeParente As TreeNode
            Dim strNomeTela As String

            tnNodeTela = trwWUI101Config.SelectedNode
            tnNodeParente = tnNodeTela.Parent

            ' The new screen takes the next position after the existing children, so its node,
            ' array slot and Indice are all equal to the current child count.
            intIndex = tnNodeTela.Nodes.Count

            ' Suggests a name that starts from that count, for example "Tela 3" when three screens
            ' exist, and moves on to a higher number if that name is already used in TelasDef.
            strNomeTela = GiveNameTela(intIndex)

            tnNodeTela.Nodes.Add(strNomeTela)
            tnNodeTela.Nodes(intIndex).Name = "Tela_" & intIndex
            tnNodeTela.ExpandAll()

            ReDim Preserve gstrucPropTela(intIndex)
            gstrucPropTela(intIndex).sstrNomeTela = strNomeTela
            ginSelectScreeen = intIndex

            ' The dialog receives the starting name and the slot index. After it closes, the
            ' window title and the inserted row read sstrNomeTela from the array, not from the
            ' text box.
            frmScreenPropriedade.txtName.Text = strNomeTela 'Nome inicial Tela 0 ou Tela 1..
            frmScreenPropriedade.fintIndex = intIndex
            frmScreenPropriedade.ShowDialog()

            ' Each new screen gets its own frmScreen window, named after its slot.
            gstrucPropTela(intIndex).frmTela = New frmScreen

            gstrucPropTela(intIndex).frmTela.Name = "Tela_" & CStr(intIndex)
            gstrucPropTela(intIndex).frmTela.Text = gstrucPropTela(intIndex).sstrNomeTela

            gstrucPropTela(intIndex).frmTela.Show()


            ' The inserted row sets only Indice, Nome and Comentario. Single quotes in the name
            ' and description are doubled so they survive inside the SQL literals.
            gdbTrab.Execute("INSERT INTO TelasDef (Indice, Nome, Comentario) " &
                        "VALUES ('" & intIndex & "','" & Replace(gstrucPropTela(intIndex).sstrNomeTela, "'", "''") & "','" & Replace(gstrucPropTela(intIndex).sstrDescTela, "'", "''") & "' );")

            ' The main window is told about a change only when a file is already open or has been
            ' saved.
            If (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
                frmMain.Sub_IndicarMudanca(True)
            End If

        End If

    End Sub

    Private Function GiveNameTela(ByVal pintTelaProp As Integer) As String

        Dim strTest As String

        Dim sstrSelTelasDef As String
        Dim rsTelasDef As DAO.Recordset

        ' Tries "Tela n" for each n from the given start up to 200 and returns the first name with
        ' no TelasDef row. If every name is taken, or the start is above 200, the function returns
        ' Nothing.
        For i As Integer = pintTelaProp To 200

            strTest = "Tela " & i

            sstrSelTelasDef = "SELECT * FROM TelasDef WHERE Nome = '" & strTest & "' ; "
            rsTelasDef = gdbTrab.OpenRecordset(sstrSelTelasDef, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If rsTelasDef.EOF Then
                GiveNameTela = strTest
                rsTelasDef.Close()
                Exit For
            End If
            rsTelasDef.Close()
        Next i

    End Function

    Private Sub MnuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditar.Click


        If trwWUI101Config.SelectedNode.Name.StartsWith("Tela") Then

            Dim TreeNodeSelected As TreeNode

            TreeNodeSelected = trwWUI101Config.SelectedNode

            Dim intNodeIndex As Integer
            Dim tnParente As TreeNode
            tnParente = TreeNodeSelected.Parent
            intNodeIndex = TreeNodeSelected.Index


            ' The property dialog is loaded with the screen's current name, using the node's Index
            ' as its slot.
            frmScreenPropriedade.txtName.Text = gstrucPropTela(intNodeIndex).sstrNomeTela 'Nome inicial Tela 0 ou Tela 1.. 
            frmScreenPropriedade.fintIndex = intNodeIndex
            frmScreenPropriedade.ShowDialog()

            ginSelectScreeen = intNodeIndex

            ' The window is looked up by its Name. If it is not open, a fresh frmScreen replaces
            ' the slot's window and is shown; its name and title are set right after.
            If Not MGE_CheckIsFormOpened(gstrucPropTela(intNodeIndex).frmTela.Name) Then
                gstrucPropTela(intNodeIndex).frmTela = New frmScreen
                gstrucPropTela(intNodeIndex).frmTela.Show()
            Else
                gstrucPropTela(intNodeIndex).frmTela.Focus()
            End If

            gstrucPropTela(intNodeIndex).frmTela.Text = gstrucPropTela(intNodeIndex).sstrNomeTela
            gstrucPropTela(intNodeIndex).frmTela.Name = "Tela_" & CStr(intNodeIndex)

            ' The row is matched by Indice and keeps the same Indice; only its name and
            ' description change.
            gdbTrab.Execute("UPDATE TelasDef " & _
               "SET Indice = '" & intNodeIndex & "', " & _
               "Nome = '" & Replace(gstrucPropTela(intNodeIndex).sstrNomeTela, "'", "''") & "' , " & _
               "Comentario = '" & Replace(gstrucPropTela(intNodeIndex).sstrDescTela, "'", "''") & "'  " & _
               "WHERE Indice = " & CStr(intNodeIndex) & "; ")
            If (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
                frmMain.Sub_IndicarMudanca(True)
            End If

        End If

    End Sub

    Private Sub MnuDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click

        If trwWUI101Config.SelectedNode.Name.StartsWith("Tela") Then

            Dim TreeNodeSelected As TreeNode

            TreeNodeSelected = trwWUI101Config.SelectedNode

            Dim intNodeIndex As Integer = TreeNodeSelected.Index

            ' The node is removed and the slot's window closed before the array is compacted, so
            ' the index still points at the screen being deleted.
            TreeNodeSelected.Remove()

            gstrucPropTela(intNodeIndex).frmTela.Close()
            With gstrucPropTela
                Dim i, n As Short
                'Apaga o VetorTela e diminui 1
                For n = 0 To (.Length - 1)
                    If n >= intNodeIndex AndAlso n <> (gstrucPropTela.Length - 1) Then
                        gstrucPropTela(n) = gstrucPropTela(n + 1)
                    End If
                Next n
                ReDim Preserve gstrucPropTela(gstrucPropTela.Length - 2)

                'Atualizar Nome
                For i = 0 To (gstrucPropTela.Length - 1)
                    gstrucPropTela(i) = gstrucPropTela(i)

                    If Not gstrucPropTela(i).frmTela Is Nothing Then
                        ' Every window, closed ones included, is renamed to its new slot number.
                        ' Tree node names keep their old numbers, but the handlers here go by
                        ' Index, not Name.
                        gstrucPropTela(i).frmTela.Name = "Tela_" & CStr(i)
                    End If
                Next i

            End With

            ' The screen's row and its controls are deleted before the higher indexes are shifted
            ' down. In the other order, the row moving into this index would be deleted in its
            ' place.
            gdbTrab.Execute(" DELETE * FROM TelasDef WHERE Indice = " & CStr(intNodeIndex) & "; ")
            gdbTrab.Execute(" DELETE * FROM  TelaControleDef WHERE IndiceTela = " & CStr(intNodeIndex) & " ; ")

            ' Shifting every higher Indice and IndiceTela down by one keeps the database numbering
            ' the same as the compacted array.
            gdbTrab.Execute("UPDATE TelasDef " &
                "SET Indice = Indice - 1 " &
                "WHERE Indice > " & intNodeIndex & "; ")

            gdbTrab.Execute("UPDATE TelaControleDef " &
                "SET IndiceTela = IndiceTela - 1 " &
                "WHERE IndiceTela > " & intNodeIndex & " ; ")

            If (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
                frmMain.Sub_IndicarMudanca(True)
            End If

        End If

    End Sub

    Private Sub MnuRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRun.Click

        Dim intIndexTela As Integer

        ' The screen is chosen by the selected node's Index, which is also its array slot and its
        ' Indice.
        intIndexTela = trwWUI101Config.SelectedNode.Index

        gstrucPropTela(intIndexTela).run = True

        ' -1 is the value Access stores for True in a Yes/No field, so the saved Run column
        ' matches the in-memory flag.
        gdbTrab.Execute("UPDATE TelasDef " &
            "SET Run = -1 " &
            "WHERE Indice = " & intIndexTela & "; ")

        If (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
            frmMain.Sub_IndicarMudanca(True)
        End If

        ' The in-memory flag and the database row are updated before the animation is started.
        Sub_RunAnimation(True)

    End Sub

    Private Sub mnuParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParar.Click

        Dim intIndexTela As Integer

        intIndexTela = trwWUI101Config.SelectedNode.Index

        ' Mirrors the Run handler: the flag is cleared and 0 is stored before the animation is
        ' stopped.
        gstrucPropTela(intIndexTela).run = False

        gdbTrab.Execute("UPDATE TelasDef " &
            "SET Run = 0 " &
            "WHERE Indice = " & intIndexTela & "; ")

        If (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then
            frmMain.Sub_IndicarMudanca(True)
        End If

        Sub_RunAnimation(False)

    End Sub

End Class
