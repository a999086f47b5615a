' Runs an explorer window for one device configuration: selecting or clicking tree nodes opens,
' focuses or queues the matching child forms, and right-clicking manages a list of user screens.
' That screen list is kept in three places aligned by position: the Indice column of TelasDef, the
' children of the nAnimation node, and the global gstrucPropTela array, so one number picks the
' same screen in each. Load builds the nodes, and Sub_AtualizaArray builds the array from the same
' ordered query. The Novo, Editar, Deletar, Run and Parar menu handlers then change all three
' together and mark the open file as changed. Option Compare Text makes the = and <> node-name
' checks here case-insensitive.
Option Compare Text

Imports DAO

Public Class frmWUC401_Explorer
    Private Sub frmWUC401_Explorer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Undoes the menu and toolbar change made at the end of Load; the two boolean pairs are
        ' the same arguments with their values swapped.
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False)

    End Sub

    ''' <summary>
    ''' Builds the tree, selects its first leaf, opens the configuration form and loads the screen
    ''' list into both the tree and the array.
    ''' </summary>
    Private Sub frmWUC401_Explorer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intModelo As Integer = 0
        Dim strNomeTemp As String = ""
        ' Both arguments are filled by reference; only the model number is used here.
        Call Sub_GetIDandNomeEqui(intModelo, strNomeTemp)
        trwWUC401Config.ExpandAll()

        ' Models 14 and 15 get no multimeter entry, so that node is removed from the
        ' designer-built tree before anything is selected.
        If intModelo = 14 Or intModelo = 15 Then
            Dim node As TreeNode = trwWUC401Config.Nodes(0).Nodes("nMultimetro")
            node.Remove()
        End If

        Dim nodo As TreeNode = trwWUC401Config.Nodes(0)
        Dim num As Integer = nodo.GetNodeCount(True)

        ' Setting SelectedNode raises BeforeSelect and AfterSelect, so the selection handlers
        ' below already run during Load.
        trwWUC401Config.SelectedNode = trwWUC401Config.Nodes(0).Nodes(0)


        If MGE_CheckIsFormOpened("frmWUC401_Config") = False Then

            frmWUC401_Config.Show()
        Else
            frmWUC401_Config.Focus()

        End If
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)


        ' Find searches all levels, so the nAnimation node is found wherever it sits in the tree.
        Dim collection2 As Object = trwWUC401Config.Nodes.Find("nAnimation", True)
        Dim parentNode As TreeNode = collection2(0)
        If Not IsNothing(parentNode) Then
            Dim sstrSQL As String = "SELECT * FROM TelasDef Order by Indice ASC ;"
            Dim rsConfig As Recordset
            rsConfig = gdbTrab.OpenRecordset(sstrSQL, RecordsetTypeEnum.dbOpenDynaset)
            If Not rsConfig.EOF Then
                Dim lagrStrNomeTela As String
                Dim lagrIntIndex As Integer
                ' Each row adds a child in Indice order, then names the child at position Indice.
                ' The name lands on the node just added only when Indice runs 0, 1, 2… with no
                ' gaps. For example, rows with Indice 0, 1 and 2 give nodes Tela_0, Tela_1 and
                ' Tela_2. MnuDeletar keeps that numbering unbroken.
                Do While (Not rsConfig.EOF)
                    lagrStrNomeTela = rsConfig.Fields("Nome").Value
                    lagrIntIndex = rsConfig.Fields("Indice").Value
                    parentNode.Nodes.Add(lagrStrNomeTela)
                    parentNode.Nodes(lagrIntIndex).Name = "Tela_" & lagrIntIndex
                    rsConfig.MoveNext()
                Loop
            End If
            rsConfig.Close()
            parentNode.ExpandAll()
        End If
        Call Sub_AtualizaArray()
    End Sub
    ''' <summary>
    ''' Rebuilds gstrucPropTela from TelasDef with the same ordering Load used, so array slot n
    ''' matches tree child n. With no rows, the array stays Nothing.
    ''' </summary>
    Private Sub Sub_AtualizaArray()
        Dim lagrStrNomeTela As String
        Dim lagrStrDescTela As String
        Dim lagrRunTela As Boolean
        Dim lagrIntIndex As Integer

        gstrucPropTela = Nothing

        Dim sstrSQL As String = "SELECT * FROM TelasDef Order by Indice ASC ;"
        Dim rsConfig As Recordset
        rsConfig = gdbTrab.OpenRecordset(sstrSQL, RecordsetTypeEnum.dbOpenDynaset)
        If Not rsConfig.EOF Then
            Do While (Not rsConfig.EOF)
                lagrStrNomeTela = rsConfig.Fields("Nome").Value
                lagrIntIndex = rsConfig.Fields("Indice").Value
                lagrStrDescTela = rsConfig.Fields("Comentario").Value
                lagrRunTela = rsConfig.Fields("Run").Value

                ' The upper bound grows to each row's Indice, so after the loop it equals the
                ' largest Indice. Every slot starts with the default frmScreen instance as its
                ' window.
                ReDim Preserve gstrucPropTela(lagrIntIndex)
                gstrucPropTela(lagrIntIndex).frmTela = frmScreen
                gstrucPropTela(lagrIntIndex).sstrNomeTela = lagrStrNomeTela
                gstrucPropTela(lagrIntIndex).sstrDescTela = lagrStrDescTela
                gstrucPropTela(lagrIntIndex).run = lagrRunTela
                rsConfig.MoveNext()
            Loop
        End If
        rsConfig.Close()
    End Sub

    ''' <summary>
    ''' The form becomes an MDI child of frmMain, and frmMain is shown so that the child has a
    ''' visible parent.
    ''' </summary>
    Public Sub New()
        InitializeComponent()


        MdiParent = frmMain
        frmMain.Show()

    End Sub

    ''' <summary>
    ''' Acts only on nodes that have a parent, so selecting the root does nothing. Each branch ends
    ''' with Exit Sub, so at most one branch runs per selection.
    ''' </summary>
    Private Sub trwWUC401Config_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trwWUC401Config.AfterSelect
        Dim nodeindex As Short = e.Node.Index
        Dim parentNode As TreeNode = e.Node.Parent

        If Not IsNothing(parentNode) Then
            ' Any child of nCConfig shows or focuses the configuration form, then asks it to
            ' refresh its controls. A false result only produces the message.
            If parentNode.Name = "nCConfig" = True Then


                If MGE_CheckIsFormOpened("frmWUC401_Config") = False Then

                    frmWUC401_Config.Show()
                Else
                    frmWUC401_Config.Focus()

                End If
                ' This refresh runs after the form is shown or focused, so it works on a loaded
                ' form.
                Dim blnUpdate As Boolean = frmWUC401_Config.FunBlnUpdateControlsWUC401

                If Not blnUpdate = True Then
                    MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                    Exit Sub
                End If

                Exit Sub

            End If


            If e.Node.Name = "nCConfig" = True Then


                If MGE_CheckIsFormOpened("frmWUC401_Config") = False Then

                    frmWUC401_Config.Show()
                Else
                    frmWUC401_Config.Focus()

                End If
                Dim blnUpdate As Boolean = frmWUC401_Config.FunBlnUpdateControlsWUC401

                If Not blnUpdate = True Then
                    MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                    Exit Sub
                End If

                Exit Sub

            End If

            If e.Node.Name = "nMultimetro" = True Then


                If MGE_CheckIsFormOpened("frmWUC401_MonitPot") = False Then

                    frmWUC401_MonitPot.Show()
                Else
                    frmWUC401_MonitPot.Focus()

                End If

                ' Opens the multimeter form but refreshes the configuration form, as the other
                ' configuration branches do.
                Dim blnUpdate As Boolean = frmWUC401_Config.FunBlnUpdateControlsWUC401

                If Not blnUpdate = True Then
                    MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                    Exit Sub
                End If

                Exit Sub

            End If


            If e.Node.Name = "nVizualizarStatus" = True Then


                If MGE_CheckIsFormOpened("frmWUC401_MonitoraStatus") = False Then

                    ' And 1 tests bit 0 of the status word. A value of 3 gives 1, which is True,
                    ' and 2 gives 0, which is False. When bit 0 is set, the form is not shown
                    ' here; only the global flag is set.
                    If gintOnLineStatus And 1 Then

                        gblnShowfrmMonitoraAlarmeWUC401 = True

                    Else
                        frmWUC401_MonitoraStatus.Show()
                    End If


                Else
                    frmWUC401_MonitoraStatus.Focus()

                End If

                Exit Sub

            End If

            If e.Node.Name = "nMonitoringModbus" = True Then


                If MGE_CheckIsFormOpened("frmmonitoracao") = False Then


                    If gintOnLineStatus And 1 Then
                        gblnShowFormMonitoracao = True
                    Else
                        frmmonitoracao.Show()
                    End If


                Else
                    frmmonitoracao.Focus()

                End If

                Exit Sub

            End If

            If e.Node.Name = "nGrafico" = True Then

                If MGE_CheckIsFormOpened("frmWUC401_Chart") = False Then


                    If gintOnLineStatus And 1 Then
                        gblnShowFormGrafico = True
                    Else
                        frmWUC401_Chart.Show()
                    End If


                Else
                    frmWUC401_Chart.Focus()

                End If

                Exit Sub

            End If


            If e.Node.Name = "nCommunication" = True Then


                ' Offline, the modal online dialog is shown first and the online menu and toolbar
                ' items are updated after it closes. Online, the form is only queued by flag.
                If MGE_CheckIsFormOpened("frmWUC401_Dwl_Up") = False Then

                    If gintOnLineStatus And 1 Then

                        gblnShowfrmWUC401_Dwl_Up = True

                    Else

                        frmOnline.ShowDialog()

                        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)

                    End If

                Else

                    ' If this form is already open, it stays open only while online; offline, it
                    ' is closed and the online dialog takes its place.
                    If gintOnLineStatus And 1 Then

                        frmWUC401_Dwl_Up.Focus()

                    Else
                        frmWUC401_Dwl_Up.Close()
                        frmOnline.ShowDialog()

                        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)

                    End If
                End If

                Exit Sub

            End If
        End If

    End Sub

    ''' <summary>
    ''' Before the selection moves away, an open configuration form saves its data. A failed save
    ''' only shows the message: e.Cancel is left unset, so the selection still changes.
    ''' </summary>
    Private Sub trwWUC401Config_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwWUC401Config.BeforeSelect

        Dim selectedNodo As TreeNode = trwWUC401Config.SelectedNode

        ' On the very first selection there is no previous node, so there is nothing to save.
        If IsNothing(selectedNodo) Then
            Exit Sub
        End If


        If MGE_CheckIsFormOpened("frmWUC401_Config") = True Then

            Dim blnStored As Boolean = frmWUC401_Config.FunBlnSalvarConfigDB_WUC401

            If blnStored = False Then
                MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)
                Exit Sub
            End If

        End If

    End Sub

    ''' <summary>
    ''' Left clicks repeat the AfterSelect actions for the node that is already selected. Right
    ''' clicks set up the screen context menu.
    ''' </summary>
    Private Sub trwWUC401Config_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwWUC401Config.NodeMouseClick

        Dim selectedNodo As TreeNode = trwWUC401Config.SelectedNode
        Dim parentSelectedNode As TreeNode = selectedNodo.Parent
        Dim Nodo As TreeNode = e.Node
        Dim parentNode As TreeNode = Nodo.Parent
        Dim nodeindex As Short = Nodo.Index
        Dim lintQtdNodes As Integer = 0

        If e.Button = Windows.Forms.MouseButtons.Left Then

            ' Left clicks go on only when the clicked node's Name equals the current selection's
            ' Name. Unlike AfterSelect, these branches form an ElseIf chain and show messages
            ' without leaving early.
            If selectedNodo.Name <> Nodo.Name = True Then
                Exit Sub
            End If

            With frmWUC401_Config
                If Not IsNothing(parentNode) Then

                    If parentNode.Name = "nCConfig" = True Then

                        If MGE_CheckIsFormOpened("frmWUC401_Config") = False Then

                            frmWUC401_Config.Show()
                        Else
                            frmWUC401_Config.Focus()

                        End If
                        Dim blnUpdate As Boolean = frmWUC401_Config.FunBlnUpdateControlsWUC401

                        If Not blnUpdate = True Then
                            MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                        End If

                    ElseIf Nodo.Name = "nCConfig" = True Then


                        If MGE_CheckIsFormOpened("frmWUC401_Config") = False Then

                            frmWUC401_Config.Show()
                        Else
                            frmWUC401_Config.Focus()

                        End If
                        Dim blnUpdate As Boolean = frmWUC401_Config.FunBlnUpdateControlsWUC401

                        If Not blnUpdate = True Then
                            MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                        End If

                    ElseIf e.Node.Name = "nMultimetro" = True Then


                        If MGE_CheckIsFormOpened("frmWUC401_MonitPot") = False Then

                            frmWUC401_MonitPot.Show()
                        Else
                            frmWUC401_MonitPot.Focus()

                        End If
                        Dim blnUpdate As Boolean = frmWUC401_Config.FunBlnUpdateControlsWUC401

                        If Not blnUpdate = True Then
                            MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                        End If

                    ElseIf e.Node.Name = "nVizualizarStatus" = True Then


                        If MGE_CheckIsFormOpened("frmWUC401_MonitoraStatus") = False Then

                            If gintOnLineStatus And 1 Then

                                gblnShowfrmMonitoraAlarmeWUC401 = True

                            Else
                                frmWUC401_MonitoraStatus.Show()
                            End If


                        Else
                            frmWUC401_MonitoraStatus.Focus()

                        End If

                    ElseIf Nodo.Name = "nMonitoringModbus" = True Then

                        If MGE_CheckIsFormOpened("frmmonitoracao") = False Then

                            If gintOnLineStatus And 1 Then
                                gblnShowFormMonitoracao = True
                            Else
                                frmmonitoracao.Show()
                            End If


                        Else
                            frmmonitoracao.Focus()

                        End If


                    ElseIf Nodo.Name = "nGrafico" = True Then

                        If MGE_CheckIsFormOpened("frmWUC401_Chart") = False Then

                            If gintOnLineStatus And 1 Then
                                gblnShowFormGrafico = True
                            Else
                                frmWUC401_Chart.Show()
                            End If

                        Else
                            frmWUC401_Chart.Focus()
                        End If

                    ElseIf Nodo.Name = "nCommunication" = True Then

                        If MGE_CheckIsFormOpened("frmWUC401_Dwl_Up") = False Then

                            If gintOnLineStatus And 1 Then
                                gblnShowfrmWUC401_Dwl_Up = True
                            Else

                                frmOnline.ShowDialog()
                                Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                            End If

                        Else

                            If gintOnLineStatus And 1 Then
                                frmWUC401_Dwl_Up.Focus()
                            Else
                                frmWUC401_Dwl_Up.Close()
                                frmOnline.ShowDialog()
                                Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                            End If

                        End If
                    End If

                End If

            End With
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then

            Dim Numero As Short

            Numero = Nodo.Index
            Numero = Numero + 1

            ' Every item is first unchecked and disabled, so no state carries over from the last
            ' right click; each node type then enables only what applies to it.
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

            ' The nAnimation parent matches "nAnima" and only allows creating a screen; its
            ' children are named "Tela_n" and match "Tela".
            If Nodo.Name.StartsWith("nAnima") Then


                Call Sub_HabilitaDesabilitaMenuPopUp(True)

                MnuDeletar.Enabled = False
                MnuEditar.Enabled = False
                MnuRun.Enabled = False
                MnuNovo.Enabled = True
                mnuParar.Enabled = False


            ElseIf Nodo.Name.StartsWith("Tela") Then
                ' The right-clicked screen becomes the selection, because the Editar, Deletar, Run
                ' and Parar handlers all act on SelectedNode.
                trwWUC401Config.SelectedNode = Nodo
                Call Sub_HabilitaDesabilitaMenuPopUp(True)

                MnuDeletar.Enabled = True
                MnuEditar.Enabled = True
                MnuNovo.Enabled = False

                ' Run and Parar are offered only when the status is nonzero. They follow the
                ' slot's run flag, so a running screen offers only Parar and a stopped one only
                ' Run.
                If gintOnLineStatus <> 0 Then


                    ' The node index is used directly as the array slot, which holds because slots
                    ' and nodes share positions.
                    If gstrucPropTela(Nodo.Index).run = True Then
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
                ' Nodes outside the screen list hide every menu item instead of disabling them.
                Call Sub_HabilitaDesabilitaMenuPopUp(False)

            End If
            ' The menu is attached to the form rather than to the tree.
            Me.ContextMenuStrip = MnuWUC401_Animation
        End If



    End Sub

    ''' <summary>
    ''' Sets Visible on every item of the screen menu. The Enabled states are set separately by the
    ''' caller afterwards.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pblnControl As Boolean)
        Dim i As Integer = 0

        For i = 0 To MnuWUC401_Animation.Items.Count - 1
            MnuWUC401_Animation.Items(i).Visible = pblnControl
        Next

    End Sub

    ''' <summary>
    ''' Appends a new screen at the end, so its index equals the old child count. For example, with
    ''' two screens the new one gets index 2, node Tela_2 and Indice '2'.
    ''' </summary>
    Private Sub MnuNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNovo.Click
        Dim parentNode As TreeNode

        If trwWUC401Config.SelectedNode.Name.StartsWith("nAnima") Then
            Dim selectedNodo As TreeNode = trwWUC401Config.SelectedNode
            parentNode = selectedNodo.Parent
            Dim lintcountNodes As Integer = selectedNodo.Nodes.Count
            Dim lagrStrNameNodeNew As String
            ' Picks the first free "Tela n" name, starting from the new index.
            lagrStrNameNodeNew = GiveNameTela(lintcountNodes)
            selectedNodo.Nodes.Add(lagrStrNameNodeNew)
            selectedNodo.Nodes(lintcountNodes).Name = "Tela_" & lintcountNodes
            selectedNodo.ExpandAll()

            ' The array grows by one slot to hold the new screen. The selected-screen global and
            ' fintIndex tell the modal property dialog which slot it is editing.
            ReDim Preserve gstrucPropTela(lintcountNodes)
            gstrucPropTela(lintcountNodes).sstrNomeTela = lagrStrNameNodeNew
            ginSelectScreeen = lintcountNodes
            frmScreenPropriedade.txtName.Text = lagrStrNameNodeNew
            frmScreenPropriedade.fintIndex = lintcountNodes
            frmScreenPropriedade.ShowDialog()

            ' The window title and the inserted row are read from the slot after the modal dialog
            ' returns, so they include anything stored in the slot during the dialog.
            gstrucPropTela(lintcountNodes).frmTela = New frmScreen
            ' The window Name matches the node Name; MnuEditar passes this Name to
            ' MGE_CheckIsFormOpened.
            gstrucPropTela(lintcountNodes).frmTela.Name = "Tela_" & lintcountNodes
            gstrucPropTela(lintcountNodes).frmTela.Text = gstrucPropTela(lintcountNodes).sstrNomeTela


            gstrucPropTela(lintcountNodes).frmTela.Show()

            ' Name and comment go in as parameters; the index is placed in the SQL text as a
            ' quoted literal. If(x, "") turns a Nothing string into an empty one. The Run column
            ' is not set here.
            Dim qdTela As QueryDef = gdbTrab.CreateQueryDef("", "PARAMETERS pNome LongText, pComentario LongText; " & _
            "INSERT INTO TelasDef (Indice, Nome, Comentario) " & _
            "VALUES ('" & lintcountNodes & "', pNome, pComentario );")
            qdTela.Parameters("pNome").Value = If(gstrucPropTela(lintcountNodes).sstrNomeTela, "")
            qdTela.Parameters("pComentario").Value = If(gstrucPropTela(lintcountNodes).sstrDescTela, "")
            qdTela.Execute()
            qdTela.Close()

            ' The change is reported only when a file is open or has been saved.
            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                frmMain.Sub_IndicarMudanca(True)
            End If


        End If

    End Sub

    ''' <summary>
    ''' Tries "Tela n" for n from the given start up to 200 and returns the first name with no row
    ''' in TelasDef. For example, with start 2 and "Tela 2" already used, it returns "Tela 3". If
    ''' every name up to 200 is taken, the loop ends without assigning, so the result is Nothing.
    ''' </summary>
    Private Function GiveNameTela(ByVal pintTelaProp As Integer) As String

        Dim lagrStrNameNodeNew As String
        Dim llngNameNodeNew As Integer

        For llngNameNodeNew = pintTelaProp To 200

            lagrStrNameNodeNew = "Tela " & llngNameNodeNew

            Dim sstrSQL As String = "SELECT * FROM TelasDef WHERE Nome = '" & lagrStrNameNodeNew & "' ; "
            Dim rsConfig As Recordset
            rsConfig = gdbTrab.OpenRecordset(sstrSQL, RecordsetTypeEnum.dbOpenDynaset)
            If rsConfig.EOF = True Then
                GiveNameTela = lagrStrNameNodeNew
                rsConfig.Close()
                Exit For
            End If
            rsConfig.Close()
        Next
    End Function

    ''' <summary>
    ''' Edits the selected screen through the property dialog, then reopens or focuses its window
    ''' and writes the name and comment back to its TelasDef row.
    ''' </summary>
    Private Sub MnuEditar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuEditar.Click

        If trwWUC401Config.SelectedNode.Name.StartsWith("Tela") Then
            Dim selectedNodo As TreeNode = trwWUC401Config.SelectedNode
            Dim parentNode As TreeNode = selectedNodo.Parent
            Dim indexTela As Integer = selectedNodo.Index

            frmScreenPropriedade.txtName.Text = gstrucPropTela(indexTela).sstrNomeTela
            frmScreenPropriedade.fintIndex = indexTela
            frmScreenPropriedade.ShowDialog()

            ginSelectScreeen = indexTela

            ' A window that the user has closed is replaced by a new frmScreen. An open one is
            ' only brought forward.
            If MGE_CheckIsFormOpened(gstrucPropTela(indexTela).frmTela.Name) = False Then
                gstrucPropTela(indexTela).frmTela = New frmScreen
                gstrucPropTela(indexTela).frmTela.Show()
            Else
                gstrucPropTela(indexTela).frmTela.Focus()

            End If

            gstrucPropTela(indexTela).frmTela.Text = gstrucPropTela(indexTela).sstrNomeTela
            gstrucPropTela(indexTela).frmTela.Name = "Tela_" & indexTela

            ' The row is found by Indice, and Indice is rewritten with the same value. Name and
            ' comment are passed as parameters, with Nothing turned into empty text.
            Dim qdTela As QueryDef = gdbTrab.CreateQueryDef("", "PARAMETERS pNome LongText, pComentario LongText; " & _
            "UPDATE TelasDef SET Indice = '" & indexTela & "', " & _
            "Nome = pNome , Comentario = pComentario " & _
            " WHERE Indice = " & indexTela & "; ")
            qdTela.Parameters("pNome").Value = If(gstrucPropTela(indexTela).sstrNomeTela, "")
            qdTela.Parameters("pComentario").Value = If(gstrucPropTela(indexTela).sstrDescTela, "")
            qdTela.Execute()
            qdTela.Close()


            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                frmMain.Sub_IndicarMudanca(True)
            End If


        End If

    End Sub
    ''' <summary>
    ''' Removes the selected screen from the tree, the array and both tables, then moves every later
    ''' screen down one position so the three stay aligned.
    ''' </summary>
    Private Sub MnuDeletar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click


        Dim taux As Object
        Dim llngIndexTela As Integer

        If trwWUC401Config.SelectedNode.Name.StartsWith("Tela") Then
            Dim selectedNodo As TreeNode = trwWUC401Config.SelectedNode

            llngIndexTela = selectedNodo.Index
            selectedNodo.Remove()

            gstrucPropTela(llngIndexTela).frmTela.Close()


            ' Arrays are reference types, so taux points to the same array being shifted. Going
            ' upward reads j+1 before it is overwritten. For example, with slots [0,1,2,3] and
            ' index 1 deleted, the shift gives [0,2,3,3].
            taux = gstrucPropTela
            Dim I As Short
            Dim j As Short
            For j = 0 To UBound(gstrucPropTela)
                If j >= llngIndexTela Then
                    If j <> UBound(gstrucPropTela) Then
                        gstrucPropTela(j) = taux(j + 1)
                    End If
                End If
            Next

            taux = gstrucPropTela
            ' The new upper bound is one less than the old. Continuing the example, Length 4 gives
            ' j = 2, and copying slots 0 to 2 leaves [0,2,3]. Deleting the only screen gives j =
            ' -1, which leaves an empty array.
            j = taux.Length - 2

            gstrucPropTela = Nothing

            ReDim gstrucPropTela(j)

            For I = 0 To UBound(gstrucPropTela)
                gstrucPropTela(I) = taux(I)

                ' Every window, closed ones included, gets a new Name, so it matches "Tela_" & the
                ' node's new index after the shift.
                If Not gstrucPropTela(I).frmTela Is Nothing Then
                    gstrucPropTela(I).frmTela.Name = "Tela_" & I
                End If

            Next I

            taux = Nothing


            ' The deletes run before the renumbering; if the order were reversed, the row moved
            ' down into the deleted index would be removed as well. Control rows in
            ' TelaControleDef follow their screen's index in the same way.
            gdbTrab.Execute(" DELETE * FROM TelasDef WHERE Indice = " & llngIndexTela & "; ")
            gdbTrab.Execute(" DELETE * FROM  TelaControleDef WHERE IndiceTela = " & llngIndexTela & " ; ")
            gdbTrab.Execute("UPDATE TelasDef SET Indice = Indice - 1 WHERE Indice > " & llngIndexTela & "; ")
            gdbTrab.Execute("UPDATE TelaControleDef SET IndiceTela = IndiceTela - 1 WHERE IndiceTela > " & llngIndexTela & " ; ")


            If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
                frmMain.Sub_IndicarMudanca(True)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Marks the selected screen as running in the array and in TelasDef, where -1 is the Access
    ''' value for True, then starts the animation.
    ''' </summary>
    Private Sub MnuRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRun.Click

        Dim selectedNodo As TreeNode = trwWUC401Config.SelectedNode
        Dim indexTela As Integer = selectedNodo.Index

        gstrucPropTela(indexTela).run = True

        gdbTrab.Execute("UPDATE TelasDef SET Run = -1 WHERE Indice = " & indexTela & "; ")


        If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
            frmMain.Sub_IndicarMudanca(True)
        End If

        Call Sub_RunAnimation(True)
    End Sub

    ''' <summary>
    ''' Clears the selected screen's run flag in the array and in TelasDef, where 0 is False, then
    ''' stops the animation.
    ''' </summary>
    Private Sub mnuParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParar.Click
        Dim selectedNodo As TreeNode = trwWUC401Config.SelectedNode
        Dim indexTela As Integer = selectedNodo.Index


        gstrucPropTela(indexTela).run = False

        gdbTrab.Execute("UPDATE TelasDef SET Run = 0 WHERE Indice = " & indexTela & "; ")

        If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
            frmMain.Sub_IndicarMudanca(True)
        End If

        Call Sub_RunAnimation(False)

    End Sub
End Class
