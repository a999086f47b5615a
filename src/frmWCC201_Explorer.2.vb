' Presents a tree explorer for one device's configuration and opens the matching work window when
' a node is chosen: configuration, status monitor, Modbus monitor, chart, or the online dialog. It
' also manages a list of animation screens kept in the TelasDef table of the working DAO database
' gdbTrab and in the shared array gstrucPropTela, and it keeps three indexes equal: the child
' position under the animation node, the array slot and the Indice column. BeforeSelect saves the
' configuration form before the selection moves, and AfterSelect then opens or refreshes the
' target form. If refreshing fails during an upload, the previous configuration table is restored
' and the program goes offline. Option Compare Text makes the = comparisons of node names
' case-insensitive.
Option Compare Text
Imports DAO
Public Class frmWCC201_Explorer

    ''' <summary>
    ''' Restores the configuration menu and toolbar entries, passing the True and False flags in the
    ''' reverse order of the call made in Load.
    ''' </summary>
    Private Sub frmWCC201_Explorer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False)
    End Sub

    Private Sub frmWCC201_Explorer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim intModBusAdress As Integer = 0
        Dim strTopic As String = String.Empty

        ' The strTopic returned here is used as the window title, the root node text and the
        ' prefix of the configuration table names.
        Call Sub_GetIDandNomeEqui(intModBusAdress, strTopic)
        Me.Text = strTopic & " Explorer"

        ' The designer tree must contain a root node keyed "WCC201", because the string indexer
        ' returns Nothing for a missing key and setting Text on it would throw.
        Me.trwWCC201Config.Nodes("WCC201").Text = strTopic
        Me.trwWCC201Config.ExpandAll()
        Me.trwWCC201Config.Nodes(0).GetNodeCount(True)
        ' Setting SelectedNode raises BeforeSelect and AfterSelect, so the first child's form
        ' routing already runs during Load.
        Me.trwWCC201Config.SelectedNode = Me.trwWCC201Config.Nodes(0).Nodes(0)

        If Not MGE_CheckIsFormOpened("frmWCC201_Config") Then
            frmWCC201_Config.Show()
        Else
            frmWCC201_Config.Focus()
        End If

        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)

        ' Sets bit value 16384 when the status is positive and clears it otherwise. For example, 1
        ' becomes 16385 and 0 stays 0.
        If gintOnLineStatus > 0 Then
            gintOnLineStatus = gintOnLineStatus Or 16384
        Else
            gintOnLineStatus = gintOnLineStatus And (Not 16384)
        End If

        ' Searches all levels of the tree (searchAllChildren True) for the node that holds the
        ' screen list.
        Dim mNode = Me.trwWCC201Config.Nodes.Find("nAnimation", True)(0)

        If Not IsNothing(mNode) Then
            Dim strSQL As String = "SELECT * FROM TelasDef Order by Indice ASC ;"

            Dim rs As Recordset

            Dim strNomeTela As String
            Dim intIndice As Integer
            ' Rows are read in ascending Indice so that each row is appended at the child position
            ' equal to its Indice.
            rs = gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

            If Not rs.EOF Then
                Do Until rs.EOF = True
                    strNomeTela = rs.Fields("Nome").Value
                    intIndice = rs.Fields("Indice").Value
                    mNode.Nodes.Add(strNomeTela)
                    ' Addressing the new child by intIndice depends on the Indice values running
                    ' 0, 1, 2 with no gaps. For example, rows with Indice 0 and 1 produce the
                    ' children Tela_0 and Tela_1.
                    mNode.Nodes(intIndice).Name = "Tela_" & intIndice

                    rs.MoveNext()
                Loop

            End If
            rs.Close()
            mNode.ExpandAll()
        End If

        ' The array is rebuilt after the tree so that array slot n describes tree child n.
        Call Sub_AtualizaArray()

    End Sub
     
    ''' <summary>
    ''' Makes the form an MDI child of the main window and makes sure that window is visible before
    ''' this form appears.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub

    ''' <summary>
    ''' Routes the newly selected node to its form. The root node has no parent, so selecting it
    ''' opens nothing.
    ''' </summary>
    Private Sub trwWCC201Config_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trwWCC201Config.AfterSelect

        Dim intMenuItem As Short = e.Node.Index
        Dim pNodeParent As TreeNode = e.Node.Parent

        Dim pblnErroSalvarDados As Boolean = False

        If Not IsNothing(pNodeParent) Then
            ' A child of nCConfig and the nCConfig node itself do the same thing: open the
            ' configuration form and reload its controls.
            If pNodeParent.Name = "nCConfig" Then
                If Not MGE_CheckIsFormOpened("frmWCC201_Config") Then
                    frmWCC201_Config.Show()
                Else
                    frmWCC201_Config.Focus()
                End If

                ' A failed reload sets pblnErroSalvarDados, which the upload rollback at the end
                ' of this handler checks.
                If Not frmWCC201_Config.FunBlnUpdateControlsWCC201() Then
                    MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                    pblnErroSalvarDados = True
                End If

            ElseIf e.Node.Name = "nCConfig" Then
                If Not MGE_CheckIsFormOpened("frmWCC201_Config") Then
                    frmWCC201_Config.Show()
                Else
                    frmWCC201_Config.Focus()
                End If

                If Not frmWCC201_Config.FunBlnUpdateControlsWCC201() Then
                    MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                    pblnErroSalvarDados = True
                End If

            ElseIf e.Node.Name = "nVizualizarStatus" Then

                ' When bit 1 of gintOnLineStatus is set, the form is not shown here. A global
                ' request flag is raised for other code to act on. Otherwise the form is shown
                ' directly. The same pattern is used for the Modbus monitor and the chart.
                If Not MGE_CheckIsFormOpened("frmWCC201_MonitoraStatus") Then
                    If gintOnLineStatus And 1 Then
                        gblnShowfrmMonitoraAlarmeWCC201 = True
                    Else
                        frmWCC201_MonitoraStatus.Show()
                    End If
                Else
                    frmWCC201_MonitoraStatus.Focus()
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

                If Not MGE_CheckIsFormOpened("frmWCC201_Chart") Then
                    If gintOnLineStatus And 1 Then
                        gblnShowFormGrafico = True
                    Else
                        frmWCC201_Chart.Show()
                    End If

                Else
                    frmWCC201_Chart.Focus()
                End If

            ElseIf e.Node.Name = "nCommunication" Then

                ' When offline, the online dialog is shown modally before the toolbar is adjusted.
                ' An already open transfer form is closed when offline, so that the dialog starts
                ' from a closed state.
                If Not MGE_CheckIsFormOpened("frmWCC201_Dwl_Up") Then
                    If gintOnLineStatus And 1 Then
                        gblnShowfrmWCC201_Dwl_Up = True
                    Else
                        frmOnline.ShowDialog()
                        frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                    End If
                Else
                    If gintOnLineStatus And 1 Then
                        frmWCC201_Dwl_Up.Focus()
                    Else
                        frmWCC201_Dwl_Up.Close()
                        frmOnline.ShowDialog()
                        frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                    End If
                End If


            End If
         End If

        ' Rolls back only when an upload is in progress and the configuration reload failed. The
        ' current table is deleted so that the saved copy _Config_Atual can take its name, and the
        ' saved copy is deleted only after it has been copied back.
        If gblnUploading And pblnErroSalvarDados Then

            MsgBox("Os dados de upload serão descartados. O Garravel irá usar a configuração anterior como referência.", MsgBoxStyle.Information)

            Dim intModBusAdress As Integer = 0
            Dim strTopic As String = String.Empty

            Call Sub_GetIDandNomeEqui(intModBusAdress, strTopic)
            Call ModSub_DeletaTabela(gdbTrab, strTopic & "_Config")
            ModSub_CopiaTabela(strTopic & "_Config_Atual", gdbTrab, gdbTrab, gstrAppPathDB, "Trab.mdb", strTopic & "_Config")
            Call ModSub_DeletaTabela(gdbTrab, strTopic & "_Config_Atual")

            ' Clearing every status bit, then adjusting the menu and calling sub_GoOffline, leaves
            ' the program offline with the restored configuration.
            gintOnLineStatus = 0
            frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, False, frmMain._tbToolBar_Online, Nothing, Nothing, False)
            frmMain.sub_GoOffline()

            gblnStopLooking = False

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds gstrucPropTela from TelasDef. Each row grows the array to its Indice with ReDim
    ''' Preserve, so two rows with Indice 0 and 1 give a two-element array. An empty table leaves
    ''' the array Nothing.
    ''' </summary>
    Private Sub Sub_AtualizaArray()

        gstrucPropTela = Nothing
        Dim strSQL As String = "SELECT * FROM TelasDef Order by Indice ASC ;"

        Dim rs As Recordset

        Dim strNomeTela As String
        Dim intIndice As Integer
        Dim strDescTela As String
        Dim blnRun As Boolean


        rs = gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

        If Not rs.EOF Then

            Do Until rs.EOF = True

                strNomeTela = rs.Fields("Nome").Value
                intIndice = rs.Fields("Indice").Value
                strDescTela = rs.Fields("Comentario").Value
                ' The Run column is read as a Boolean. MnuRun and mnuParar write -1 and 0 to it.
                blnRun = rs.Fields("Run").Value
                ReDim Preserve gstrucPropTela(intIndice)
                ' Every slot starts out pointing to the same default frmScreen instance. New and
                ' Edit later give a slot its own instance.
                gstrucPropTela(intIndice).frmTela = frmScreen
                gstrucPropTela(intIndice).sstrNomeTela = strNomeTela
                gstrucPropTela(intIndice).sstrDescTela = strDescTela
                gstrucPropTela(intIndice).run = blnRun
                rs.MoveNext()

            Loop

        End If
        rs.Close()

    End Sub


    ''' <summary>
    ''' Saves the open configuration form before the selection changes, so edits are kept when the
    ''' user moves to another node. A save failure is only reported, and the selection still
    ''' proceeds.
    ''' </summary>
    Private Sub trwWCC201Config_BeforeSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwWCC201Config.BeforeSelect

        If Not IsNothing(Me.trwWCC201Config.SelectedNode) Then
            If MGE_CheckIsFormOpened("frmWCC201_Config") Then
                If Not frmWCC201_Config.FunBlnSalvarConfigDB_WCC201() Then
                    MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' AfterSelect does not fire when the already selected node is clicked again. A left click on
    ''' the same node, compared by Name, repeats the form routing here. A right click prepares the
    ''' screen context menu.
    ''' </summary>
    Private Sub trwWCC201Config_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwWCC201Config.NodeMouseClick

        Dim pNodeSeleted As TreeNode = Me.trwWCC201Config.SelectedNode
        Dim pNodeSeletedParent As TreeNode = pNodeSeleted.Parent

        Dim pNodeClicked As TreeNode = e.Node
        Dim pNodPclickedParent As TreeNode = pNodeClicked.Parent

        Dim intMenuItem As Short = pNodeClicked.Index


        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            If pNodeSeleted.Name = pNodeClicked.Name Then
                Dim frmConfig As frmWCC201_Config = frmWCC201_Config

                If Not IsNothing(pNodPclickedParent) Then

                    If pNodPclickedParent.Name = "nCConfig" Then
                        If Not MGE_CheckIsFormOpened("frmWCC201_Config") Then
                            frmWCC201_Config.Show()
                        Else
                            frmWCC201_Config.Focus()
                        End If

                        If Not frmWCC201_Config.FunBlnUpdateControlsWCC201() Then
                            MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                        End If
                    ElseIf pNodeClicked.Name = "nCConfig" Then
                        If Not MGE_CheckIsFormOpened("frmWCC201_Config") Then
                            frmWCC201_Config.Show()
                        Else
                            frmWCC201_Config.Focus()

                        End If

                        If Not frmWCC201_Config.FunBlnUpdateControlsWCC201() Then
                            MsgBox("Não foi possível atualizar todos os dados da configuração.", MsgBoxStyle.Critical)
                        End If

                    ElseIf e.Node.Name = "nVizualizarStatus" Then
                        If Not MGE_CheckIsFormOpened("frmWCC201_MonitoraStatus") Then
                            If gintOnLineStatus And 1 Then
                                gblnShowfrmMonitoraAlarmeWCC201 = True
                            Else
                                frmWCC201_MonitoraStatus.Show()
                            End If
                        Else
                            frmWCC201_MonitoraStatus.Focus()
                        End If

                    ElseIf pNodeClicked.Name = "nMonitoringModbus" Then

                        If Not MGE_CheckIsFormOpened("frmmonitoracao") Then
                            If gintOnLineStatus And 1 Then
                                gblnShowFormMonitoracao = True
                            Else
                                frmmonitoracao.Show()
                            End If
                        Else
                            frmmonitoracao.Focus()
                        End If

                    ElseIf pNodeClicked.Name = "nGrafico" Then

                        If Not MGE_CheckIsFormOpened("frmWCC201_Chart") Then

                            If gintOnLineStatus And 1 Then
                                gblnShowFormGrafico = True
                            Else
                                frmWCC201_Chart.Show()
                            End If
                        Else
                            frmWCC201_Chart.Focus()
                        End If

                    ElseIf pNodeClicked.Name = "nCommunication" Then

                    End If
                End If
                ' Returns only after handling a repeated click. A left click on a different node
                ' is left to the select events.
                Exit Sub
            End If

        ElseIf e.Button = System.Windows.Forms.MouseButtons.Right Then

            Dim intSelectedItem As Short = CShort(pNodeClicked.Index + 1)

            ' Every item is first unchecked and disabled, so only the branches below decide what
            ' is enabled.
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

            ' The animation node offers only New. Screen nodes, named Tela_n, offer Edit and
            ' Delete, plus Run or Stop while online.
            If pNodeClicked.Name.StartsWith("nAnima") Then
                Sub_HabilitaDesabilitaMenuPopUp(True)
                MnuDeletar.Enabled = False
                MnuEditar.Enabled = False
                MnuRun.Enabled = False
                MnuNovo.Enabled = True
                mnuParar.Enabled = False
            ElseIf pNodeClicked.Name.StartsWith("Tela") Then
                ' A right click does not select a TreeView node by itself. The clicked screen is
                ' selected explicitly because the Edit, Delete, Run and Stop handlers act on
                ' SelectedNode.
                Me.trwWCC201Config.SelectedNode = pNodeClicked
                Sub_HabilitaDesabilitaMenuPopUp(True)
                MnuDeletar.Enabled = True
                MnuEditar.Enabled = True
                MnuNovo.Enabled = False

                ' Any non-zero status counts as online. The run flag in the array slot at the
                ' node's index decides whether Run or Stop is offered.
                If gintOnLineStatus Then
                    If gstrucPropTela(pNodeClicked.Index).run Then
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
                ' Any other node hides every item of the popup menu.
                Sub_HabilitaDesabilitaMenuPopUp(False)
            End If

            Me.ContextMenuStrip = MnuWMB101_Animation
        End If

    End Sub

    ''' <summary>
    ''' Shows or hides every item of the animation popup menu together.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pblnControl As Boolean)
        Dim sint As Integer = 0

        For sint = 0 To Me.MnuWMB101_Animation.Items.Count - 1
            Me.MnuWMB101_Animation.Items(sint).Visible = pblnControl
        Next

    End Sub

    ''' <summary>
    ''' Doubles single quotes so the value can be placed inside a quoted Jet SQL literal. For
    ''' example, Tela 'A' becomes Tela ''A''.
    ''' </summary>
    Private Function FunStrSQLTexto(ByVal pstrValor As String) As String
        Return Replace(pstrValor, "'", "''")
    End Function


    ''' <summary>
    ''' Appends a screen at position n, the current child count. The new node, the array slot and
    ''' the database row all receive index n.
    ''' </summary>
    Private Sub MnuNovo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuNovo.Click

        If Me.trwWCC201Config.SelectedNode.Name.StartsWith("nAnima") Then

            Dim pNodeAnima As TreeNode = Me.trwWCC201Config.SelectedNode
            Dim pNodeAnimaParent As TreeNode = pNodeAnima.Parent

            Dim intNumTela As Integer = pNodeAnima.Nodes.Count

            ' A default name is picked that no TelasDef row already uses.
            Dim strNomeTela As String = GiveNameTela(intNumTela)

            pNodeAnima.Nodes.Add(strNomeTela)
            pNodeAnima.Nodes(intNumTela).Name = "Tela_" & intNumTela
            pNodeAnima.ExpandAll()

            ReDim Preserve gstrucPropTela(intNumTela)
            gstrucPropTela(intNumTela).sstrNomeTela = strNomeTela
            ' The property dialog is modal. The name and comment written to the window and the
            ' database are read back from the array after it closes.
            ginSelectScreeen = intNumTela

            frmScreenPropriedade.txtName.Text = strNomeTela
            frmScreenPropriedade.fintIndex = intNumTela
            frmScreenPropriedade.ShowDialog()

            ' Each new screen gets its own frmScreen instance, named Tela_n so it can be found by
            ' name later.
            gstrucPropTela(intNumTela).frmTela = New frmScreen
            gstrucPropTela(intNumTela).frmTela.Name = "Tela_" & intNumTela
            gstrucPropTela(intNumTela).frmTela.Text = gstrucPropTela(intNumTela).sstrNomeTela
            gstrucPropTela(intNumTela).frmTela.Show()

            gdbTrab.Execute("INSERT INTO TelasDef (Indice, Nome, Comentario) VALUES ('" & intNumTela & "','" & _
                            FunStrSQLTexto(gstrucPropTela(intNumTela).sstrNomeTela) & "','" & FunStrSQLTexto(gstrucPropTela(intNumTela).sstrDescTela) & "' );")

            ' The main window is told about the change only when a file is open or has been saved.
            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Tries "Tela n" from the given number up to 200 and returns the first name that no TelasDef
    ''' row uses. For example, with 3 screens and "Tela 3" taken, it returns "Tela 4". If every name
    ''' is taken, the function returns Nothing.
    ''' </summary>
    Private Function GiveNameTela(ByVal pintTelaProp As Integer) As String
        Dim sint As Integer

        Dim Rs As Recordset
        Dim strSQL As String

        For sint = pintTelaProp To 200
            Dim strTela As String = "Tela " & sint
            strSQL = "SELECT * FROM TelasDef WHERE Nome = '" & strTela & "' ; "
            Rs = gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)
            If Rs.EOF Then
                GiveNameTela = strTela
                Rs.Close()
                Exit Function
            End If

            Rs.Close()
        Next sint

    End Function

    ''' <summary>
    ''' Edits the selected screen's properties through the modal dialog, then brings its window back
    ''' and rewrites its TelasDef row, which is keyed by Indice.
    ''' </summary>
    Private Sub MnuEditar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuEditar.Click

        If Me.trwWCC201Config.SelectedNode.Name.StartsWith("Tela") Then


            Dim pNodeScreen As TreeNode = Me.trwWCC201Config.SelectedNode
            Dim pNodeScreenParent As TreeNode = pNodeScreen.Parent

            Dim intIndexTela As Integer = pNodeScreen.Index


            frmScreenPropriedade.txtName.Text = gstrucPropTela(intIndexTela).sstrNomeTela
            frmScreenPropriedade.fintIndex = intIndexTela
            frmScreenPropriedade.ShowDialog()

            ginSelectScreeen = intIndexTela

            ' The screen window is looked up by its Name. If it has been closed, a fresh frmScreen
            ' instance replaces the old one before the title and name are set.
            If Not MGE_CheckIsFormOpened(gstrucPropTela(intIndexTela).frmTela.Name) Then
                gstrucPropTela(intIndexTela).frmTela = New frmScreen
                gstrucPropTela(intIndexTela).frmTela.Show()
            Else
                gstrucPropTela(intIndexTela).frmTela.Focus()
            End If

            gstrucPropTela(intIndexTela).frmTela.Text = gstrucPropTela(intIndexTela).sstrNomeTela
            gstrucPropTela(intIndexTela).frmTela.Name = "Tela_" & intIndexTela

            gdbTrab.Execute("UPDATE TelasDef SET Indice = '" & intIndexTela & "', Nome = '" & FunStrSQLTexto(gstrucPropTela(intIndexTela).sstrNomeTela) & "' , Comentario = '" & _
                             FunStrSQLTexto(gstrucPropTela(intIndexTela).sstrDescTela) & "'  WHERE Indice = " & intIndexTela & "; ")


            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Deletes screen n. Later array slots shift down by one, and the table rows are renumbered to
    ''' match. For example, deleting 1 from screens 0 to 3 moves 2 and 3 to positions 1 and 2.
    ''' </summary>
    Private Sub MnuDeletar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click

        If Me.trwWCC201Config.SelectedNode.Name.StartsWith("Tela") Then

            Dim pNode As TreeNode = Me.trwWCC201Config.SelectedNode
            Dim intIndex As Integer = pNode.Index
            pNode.Remove()

            ' The removed screen's window is closed before its slot is overwritten by the shift.
            gstrucPropTela(intIndex).frmTela.Close()
            Dim s As Short

            For s = 0 To gstrucPropTela.Length - 1

                If s >= intIndex Then
                    If s <> gstrucPropTela.Length - 1 Then
                        gstrucPropTela(s) = gstrucPropTela(s + 1)
                    End If
                End If

            Next s

            ' The upper bound drops by one to remove the duplicate last slot left by the shift. A
            ' single screen leaves an empty array.
            ReDim Preserve gstrucPropTela(gstrucPropTela.Length - 2)

            For s = 0 To gstrucPropTela.Length - 1
                gstrucPropTela(s) = gstrucPropTela(s)

                ' Visible windows are renamed Tela_s so their names follow their new positions.
                If gstrucPropTela(s).frmTela.Visible Then
                    gstrucPropTela(s).frmTela.Name = "Tela_" & s
                End If

            Next s

            ' The deleted screen's rows and its controls' rows are removed before renumbering, so
            ' that decrementing the higher Indice values does not collide with the old row.
            gdbTrab.Execute(" DELETE * FROM TelasDef WHERE Indice = " & intIndex & "; ")
            gdbTrab.Execute(" DELETE * FROM  TelaControleDef WHERE IndiceTela = " & intIndex & " ; ")

            gdbTrab.Execute("UPDATE TelasDef SET Indice = Indice - 1 WHERE Indice > " & intIndex & "; ")
            gdbTrab.Execute("UPDATE TelaControleDef SET IndiceTela = IndiceTela - 1 WHERE IndiceTela > " & intIndex & " ; ")

            If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
                frmMain.Sub_IndicarMudanca(True)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Marks the selected screen as running in both the array and TelasDef, where -1 is Jet's True,
    ''' then starts the animation.
    ''' </summary>
    Private Sub MnuRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRun.Click

        Dim intScreen As Integer = Me.trwWCC201Config.SelectedNode.Index

        gstrucPropTela(intScreen).run = True

        gdbTrab.Execute("UPDATE TelasDef SET Run = -1 WHERE Indice = " & intScreen & "; ")

        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If


        Sub_RunAnimation(True)

    End Sub

    ''' <summary>
    ''' Clears the run flag of the selected screen in both the array and TelasDef, then stops the
    ''' animation.
    ''' </summary>
    Private Sub mnuParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParar.Click
        Dim intScreen As Integer = Me.trwWCC201Config.SelectedNode.Index

        gstrucPropTela(intScreen).run = False
        gdbTrab.Execute("UPDATE TelasDef SET Run = 0 WHERE Indice = " & intScreen & "; ")

        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If

        Sub_RunAnimation(False)

    End Sub


End Class
