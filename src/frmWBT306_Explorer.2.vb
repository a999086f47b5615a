' Runs a tree-based navigator in which selecting or re-clicking a node opens or focuses another
' MDI window, and the node named nAnimation lists screens stored in the TelasDef table. Screen
' data lives in three places that are kept aligned by position: the child nodes under nAnimation,
' the shared gstrucPropTela array, and the Indice column of TelasDef, so child i, array entry i
' and the row with Indice i describe the same screen. Load fills the tree children and then the
' array from TelasDef, and the right-click menu handlers add, edit, delete, run or stop a screen
' in all three together. Every such write marks the project as changed through frmMain when a file
' is open or saved. Bit 0 of the shared gintOnLineStatus decides whether a window is shown
' directly or only requested through a global Boolean flag.
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports System.Management


Public Class frmWBT306_Explorer
    ''' <summary>
    ''' Animation node that received the most recently added screen, assigned in MnuNovo_Click.
    ''' </summary>
    Private noAtual As TreeNode

    Private Sub frmWBT306_Explorer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        ' Mirrors the call made in Load but with the two Boolean pairs swapped (True, False
        ' instead of False, True).
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, True, False, frmMain._tbToolBar_Configuracao, Nothing, True, False)

    End Sub

    Private Sub frmWBT306_Explorer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Mostra o no configuracao
        Dim pintController As Integer = Nothing
        Dim pstrControllerName As String = ""
        Sub_GetIDandNomeEqui(pintController, pstrControllerName)

        trwWBT306Config.ExpandAll()

        'Abre o no configuracao
        Dim NewNode As TreeNode = trwWBT306Config.Nodes(0)
        Dim found As Integer = NewNode.GetNodeCount(True)
        ' Setting SelectedNode raises AfterSelect, so this child is dispatched by that handler
        ' before the configuration window check below runs.
        trwWBT306Config.SelectedNode = NewNode.Nodes(0)

        ' Opens or focuses the configuration window whatever the selection above dispatched.
        If Not MGE_CheckIsFormOpened("frmWBT306_Config") Then
            frmWBT306_Config.Show()
        Else
            frmWBT306_Config.Focus()
        End If

        ' Sets bit 10 (value 1024) when the status is positive and clears it otherwise; for
        ' example a status of 1 becomes 1025, while 0 stays 0.
        If gintOnLineStatus > 0 Then

            gintOnLineStatus = gintOnLineStatus Or CLng(2 ^ 10)

        Else

            gintOnLineStatus = gintOnLineStatus And Not (2 ^ 10)

        End If

        'Menu e Toobar Conexao -------------------------------------------------
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, True, frmMain._tbToolBar_Configuracao, Nothing, False, True)
        '------------------------------------------------------------------------

        NewNode = trwWBT306Config.Nodes.Find("nAnimation", True)(0)
        ' Adds one child per TelasDef row in ascending Indice order, names it "Tela_" plus the
        ' Indice, then expands the node.
        If Not IsNothing(NewNode) Then

            Dim strQuery As String = "SELECT * FROM TelasDef Order by Indice ASC ;"
            Dim objReq As DAO.Recordset = gdbTrab.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
            Dim sstrNomeTela As String = Nothing
            Dim intIndice As Integer = Nothing
            If Not objReq.EOF Then
                Do While Not objReq.EOF()

                    sstrNomeTela = objReq.Fields("Nome").Value
                    intIndice = objReq.Fields("Indice").Value
                    NewNode.Nodes.Add(sstrNomeTela)
                    ' Nodes(intIndice) addresses the child by position, so each row's Indice must
                    ' equal the child count before its Add; rows 0, 1, 2 on an empty node meet
                    ' this.
                    NewNode.Nodes(intIndice).Name = "Tela_" & intIndice
                    objReq.MoveNext()
                Loop
            End If
            objReq.Close()
            NewNode.ExpandAll()

        End If

        ' Runs after the tree is filled and reads the same ordered query, so array positions line
        ' up with the child nodes just added.
        Sub_AtualizaArray()

    End Sub

    ''' <summary>
    ''' Rebuilds gstrucPropTela from TelasDef, growing the array to each row's Indice so the entry
    ''' for a screen sits at the same index as its tree node.
    ''' </summary>
    Private Sub Sub_AtualizaArray()

        ' Clearing first means the array ends up as long as the largest Indice plus one; with no
        ' rows it stays Nothing.
        gstrucPropTela = Nothing

        Dim strQuery As String = "SELECT * FROM TelasDef Order by Indice ASC ;"
        Dim objReq As DAO.Recordset = gdbTrab.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)
        Dim sstrNomeTela As String = Nothing
        Dim strDescTela As String = Nothing
        Dim intIndice As Integer = Nothing
        Dim run As Boolean = False
        If Not objReq.EOF Then
            Do While Not objReq.EOF()

                sstrNomeTela = objReq.Fields("Nome").Value
                intIndice = objReq.Fields("Indice").Value
                strDescTela = objReq.Fields("Comentario").Value
                ' The Run column feeds the run flag that decides whether Run or Parar is enabled
                ' in the right-click menu.
                run = objReq.Fields("Run").Value
                'Carrega Propriedades Gerais

                ReDim Preserve gstrucPropTela(intIndice)
                ' Every loaded entry refers to the default frmScreen instance until Novo or Editar
                ' assigns a New frmScreen to it.
                gstrucPropTela(intIndice).frmTela = frmScreen
                gstrucPropTela(intIndice).sstrNomeTela = sstrNomeTela
                gstrucPropTela(intIndice).sstrDescTela = strDescTela
                gstrucPropTela(intIndice).run = run

                objReq.MoveNext()

            Loop
        End If
        objReq.Close()

    End Sub

    ''' <summary>
    ''' frmMain is made the MDI parent and shown before the captions are translated, so the window
    ''' is localized as soon as it is constructed.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        MdiParent = frmMain
        frmMain.Show()

        sub_UpdateLanguage_frmWBT306_Explorer()


    End Sub

    ''' <summary>
    ''' Each caption comes from GetStrings with a base id plus gintLanguage, so the language offset
    ''' picks the variant of every string id.
    ''' </summary>
    Public Sub sub_UpdateLanguage_frmWBT306_Explorer()

        ' Node lookups go through the root node keyed "WBT306"; a missing key throws and jumps to
        ' the handler.
        Try

            'Treeview

            trwWBT306Config.Nodes("WBT306").Nodes("nCConfig").Text = GetStrings(538 + gintLanguage)
            trwWBT306Config.Nodes("WBT306").Nodes("nVizualizarStatus").Text = GetStrings(539 + gintLanguage)
            trwWBT306Config.Nodes("WBT306").Nodes("nMonitoringModbus").Text = GetStrings(540 + gintLanguage)
            trwWBT306Config.Nodes("WBT306").Nodes("nGrafico").Text = GetStrings(541 + gintLanguage)
            trwWBT306Config.Nodes("WBT306").Nodes("nCommunication").Text = GetStrings(542 + gintLanguage)
            trwWBT306Config.Nodes("WBT306").Nodes("nAnimation").Text = GetStrings(543 + gintLanguage)
            trwWBT306Config.Nodes("WBT306").Nodes("nLogDados").Text = GetStrings(629 + gintLanguage)


            'Animação


            MnuNovo.Text = GetStrings(614 + gintLanguage)
            MnuEditar.Text = GetStrings(615 + gintLanguage)
            MnuDeletar.Text = GetStrings(616 + gintLanguage)
            MnuRun.Text = GetStrings(617 + gintLanguage)
            mnuParar.Text = GetStrings(618 + gintLanguage)

        Catch ex As Exception

            ' The error text is kept only in a local, so a failing lookup stops the remaining
            ' assignments and nothing is shown to the user.
            Dim strMensagemErro As String = Err.Description

        End Try

    End Sub



    ''' <summary>
    ''' Dispatches a newly selected node to the window it stands for; the same table is repeated in
    ''' NodeMouseClick for clicks on a node that is already selected.
    ''' </summary>
    Private Sub trwWBT306Config_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trwWBT306Config.AfterSelect

        Dim intIndex As Short = e.Node.Index()
        Dim nodObjtParent As TreeNode = e.Node.Parent
        ' Root nodes have no parent, so selecting one does nothing.
        If Not IsNothing(nodObjtParent) Then

            ' Any child of nCConfig opens the configuration window, and this test runs before the
            ' name checks, so such a child is never matched by name.
            If nodObjtParent.Name = "nCConfig" Then

                If Not MGE_CheckIsFormOpened("frmWBT306_Config") Then
                    frmWBT306_Config.Show()
                Else
                    frmWBT306_Config.Focus()
                End If

                ' When FunBlnUpdateControlsWBT306 returns False, string 544 is shown as a critical
                ' message.
                If frmWBT306_Config.FunBlnUpdateControlsWBT306 = False Then
                    MsgBox(GetStrings(544 + gintLanguage), MsgBoxStyle.Critical)
                    Exit Sub
                End If

            ElseIf e.Node.Name = "nCConfig" Then

                If Not MGE_CheckIsFormOpened("frmWBT306_Config") Then
                    frmWBT306_Config.Show()
                Else
                    frmWBT306_Config.Focus()
                End If

            ElseIf e.Node.Name = "nMultimetro" Then

                ' This node opens no window; it only runs the configuration form's update check.
                If frmWBT306_Config.FunBlnUpdateControlsWBT306 = False Then
                    MsgBox(GetStrings(544 + gintLanguage), MsgBoxStyle.Critical)
                    Exit Sub
                End If

            ElseIf e.Node.Name = "nVizualizarStatus" Then

                ' Same pattern for each monitoring window: if it is already open it is focused,
                ' otherwise bit 0 of the status decides between showing it now and setting a
                ' global request flag.
                If Not MGE_CheckIsFormOpened("frmWBT306_MonitoraStatus") Then
                    ' Integer And yields 0 or 1 here; for example 1025 And 1 is 1, which converts
                    ' to True, while 1024 And 1 is 0.
                    If gintOnLineStatus And CLng(2 ^ 0) Then
                        gblnShowfrmMonitoraAlarmeWBT306 = True
                        Exit Sub
                    Else
                        frmWBT306_MonitoraStatus.Show()
                    End If
                Else
                    frmWBT306_MonitoraStatus.Focus()
                End If

            ElseIf e.Node.Name = "nLogDados" Then

                If Not MGE_CheckIsFormOpened("frmWBT306_DataLog") Then
                    If gintOnLineStatus And CLng(2 ^ 0) Then
                        gblnShowfrmWBT306_DataLog = True
                        Exit Sub
                    Else
                        frmWBT306_DataLog.Show()
                    End If
                Else
                    frmWBT306_DataLog.Focus()
                End If


            ElseIf e.Node.Name = "nMonitoringModbus" Then

                If Not MGE_CheckIsFormOpened("frmmonitoracao") Then
                    If gintOnLineStatus And CLng(2 ^ 0) Then
                        gblnShowFormMonitoracao = True
                        Exit Sub
                    Else
                        frmmonitoracao.Show()
                    End If
                Else
                    frmmonitoracao.Focus()
                End If

            ElseIf e.Node.Name = "nGrafico" Then

                If Not MGE_CheckIsFormOpened("frmWBT306_Chart") Then
                    If gintOnLineStatus And CLng(2 ^ 0) Then
                        'Ok está conectado
                        gblnShowFormGrafico = True
                        Exit Sub
                    Else
                        frmWBT306_Chart.Show()
                    End If
                Else
                    frmWBT306_Chart.Focus()
                End If


            ElseIf e.Node.Name = "nCommunication" Then

                If Not MGE_CheckIsFormOpened("frmWBT306_Dwl_Up") Then
                    If gintOnLineStatus And CLng(2 ^ 0) Then
                        'Ok está conectado
                        gblnShowfrmWBT306_Dwl_Up = True
                        Exit Sub
                    Else

                        ' When offline, the online dialog is shown modally and the menu and
                        ' toolbar are adjusted for MnuGoOnline after it closes.
                        frmOnline.ShowDialog()
                        frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)

                    End If
                Else
                    If gintOnLineStatus And CLng(2 ^ 0) Then
                        'Ok está conectado
                        frmWBT306_Dwl_Up.Focus()
                        Exit Sub
                    Else
                        ' An open transfer window is closed before the online dialog is shown when
                        ' the status is offline.
                        frmWBT306_Dwl_Up.Close()
                        frmOnline.ShowDialog()
                        frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)
                    End If

                End If


            End If
        End If

    End Sub

    Private Sub trwWBT306Config_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles trwWBT306Config.BeforeSelect

        If Not IsNothing(trwWBT306Config.SelectedNode) Then

            If Not MGE_CheckIsFormOpened("frmWBT306_Config") Then


            End If

        End If

    End Sub

    ''' <summary>
    ''' Left clicks repeat AfterSelect's dispatch, and right clicks configure the animation context
    ''' menu for the clicked node.
    ''' </summary>
    Private Sub trwWBT306Config_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwWBT306Config.NodeMouseClick

        Dim noSelected As TreeNode = trwWBT306Config.SelectedNode()
        Dim ntmPai As TreeNode = noSelected.Parent
        Dim noCurrent As TreeNode = e.Node
        Dim nodMAeAtual As TreeNode = noCurrent.Parent()
        Dim intIndex As Short = noCurrent.Index()

        ' Reads SelectedNode before any check, so a click with no node selected throws here.
        If e.Button = Windows.Forms.MouseButtons.Left Then

            ' Acts only when the clicked node has the same name as the selected node, so a click
            ' that changes the selection is left to AfterSelect.
            If noSelected.Name = noCurrent.Name Then

                ''Seleciona as opções com itens no ExploredorTelas
                If (frmWBT306_Config Is Nothing) = False Then

                    ' Top-level nodes are ignored, as in AfterSelect.
                    If IsNothing(nodMAeAtual) = False Then

                        If (nodMAeAtual.Name = "nCConfig") Then

                            If Not MGE_CheckIsFormOpened("frmWBT306_Config") Then
                                frmWBT306_Config.Show()
                            Else
                                frmWBT306_Config.Focus()
                            End If

                            If frmWBT306_Config.FunBlnUpdateControlsWBT306 = False Then
                                MsgBox(GetStrings(544 + gintLanguage), MsgBoxStyle.Critical)
                                Exit Sub
                            End If

                        ElseIf noCurrent.Name = "nCConfig" Then

                            ' Unlike AfterSelect, clicking nCConfig itself also runs the update
                            ' check.
                            If Not MGE_CheckIsFormOpened("frmWBT306_Config") Then
                                frmWBT306_Config.Show()
                            Else
                                frmWBT306_Config.Focus()
                            End If

                            If frmWBT306_Config.FunBlnUpdateControlsWBT306 = False Then
                                MsgBox(GetStrings(544 + gintLanguage), MsgBoxStyle.Critical)
                                Exit Sub
                            End If

                        ElseIf e.Node.Name = "nMultimetro" Then

                            If frmWBT306_Config.FunBlnUpdateControlsWBT306 = False Then
                                MsgBox(GetStrings(544 + gintLanguage), MsgBoxStyle.Critical)
                                Exit Sub
                            End If

                        ElseIf e.Node.Name = "nVizualizarStatus" Then

                            If Not MGE_CheckIsFormOpened("frmWBT306_MonitoraStatus") Then
                                If gintOnLineStatus And CLng(2 ^ 0) Then
                                    gblnShowfrmMonitoraAlarmeWBT306 = True
                                Else
                                    frmWBT306_MonitoraStatus.Show()
                                End If
                            Else
                                frmWBT306_MonitoraStatus.Focus()
                            End If


                        ElseIf e.Node.Name = "nLogDados" Then

                            If Not MGE_CheckIsFormOpened("frmWBT306_DataLog") Then
                                If gintOnLineStatus And CLng(2 ^ 0) Then
                                    gblnShowfrmWBT306_DataLog = True
                                Else
                                    frmWBT306_DataLog.Show()
                                End If
                            Else
                                frmWBT306_DataLog.Focus()
                            End If


                        ElseIf noCurrent.Name = "nMonitoringModbus" Then

                            If Not MGE_CheckIsFormOpened("frmmonitoracao") Then
                                If gintOnLineStatus And CLng(2 ^ 0) Then
                                    gblnShowFormMonitoracao = True
                                Else
                                    frmmonitoracao.Show()
                                End If
                            Else
                                frmmonitoracao.Focus()
                            End If


                        ElseIf noCurrent.Name = "nGrafico" Then

                            If Not MGE_CheckIsFormOpened("frmWBT306_Chart") Then
                                If gintOnLineStatus And CLng(2 ^ 0) Then
                                    gblnShowFormGrafico = True
                                Else
                                    frmWBT306_Chart.Show()
                                End If
                            Else
                                frmWBT306_Chart.Focus()
                            End If

                        ElseIf noCurrent.Name = "nCommunication" Then

                            If Not MGE_CheckIsFormOpened("frmWBT306_Dwl_Up") Then
                                If gintOnLineStatus And CLng(2 ^ 0) Then
                                    gblnShowfrmWBT306_Dwl_Up = True
                                Else

                                    Call frmOnline.ShowDialog()
                                    frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)

                                End If
                            Else
                                If gintOnLineStatus And CLng(2 ^ 0) Then

                                    frmWBT306_Dwl_Up.Focus()
                                Else

                                    frmWBT306_Dwl_Up.Close()
                                    Call frmOnline.ShowDialog()
                                    frmMain.sub_AjustaMenuToolBar(frmMain.MnuGoOnline, Nothing, Nothing, True, frmMain._tbToolBar_Online, Nothing, Nothing, True)

                                End If

                            End If


                        End If
                    End If

                End If

            End If


        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then

            'Coloca um valor a menor para que possa setar a celula ativa 

            Dim intIndiceA As Short = intIndex + 1
            ' Every item starts unchecked and disabled, and each branch below enables only what
            ' applies to the clicked node.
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

            ' On the animation node all items are shown but only Novo is enabled.
            If noCurrent.Name.StartsWith("nAnima") Then

                Sub_HabilitaDesabilitaMenuPopUp(True)

                MnuDeletar.Enabled = False
                MnuEditar.Enabled = False
                MnuRun.Enabled = False
                MnuNovo.Enabled = True
                mnuParar.Enabled = False

            ElseIf noCurrent.Name.StartsWith("Tela") Then
                ' Right-click does not select by default, so the screen node is selected here; the
                ' Editar, Deletar, Run and Parar handlers act on SelectedNode.
                trwWBT306Config.SelectedNode = noCurrent
                Sub_HabilitaDesabilitaMenuPopUp(True)

                MnuDeletar.Enabled = True
                MnuEditar.Enabled = True
                MnuNovo.Enabled = False
                ' Any nonzero status counts here, not only bit 0, so with everything offline
                ' neither Run nor Parar is enabled.
                If gintOnLineStatus Then

                    ' Uses the node's position as the array index, relying on tree and array
                    ' staying aligned.
                    If gstrucPropTela(noCurrent.Index).run Then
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
                ' Other nodes get the menu with every item hidden.
                Sub_HabilitaDesabilitaMenuPopUp(False)
            End If
            ' The menu is attached to the form after every right click, so its contents always
            ' reflect the last node clicked.
            Me.ContextMenuStrip = MnuWBT306_Animation
        End If
    End Sub

    ''' <summary>
    ''' Sets Visible on every item of the animation menu to the given value.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pblnControl As Boolean)

        Dim intContaIndex As Integer = 0
        For intContaIndex = 0 To MnuWBT306_Animation.Items.Count - 1
            MnuWBT306_Animation.Items(intContaIndex).Visible = pblnControl
        Next

    End Sub
    ''' <summary>
    ''' Adds a screen at the end of the animation node, keeping tree, array and TelasDef aligned.
    ''' </summary>
    Private Sub MnuNovo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuNovo.Click

        If trwWBT306Config.SelectedNode.Name.StartsWith("nAnima") Then
            noAtual = trwWBT306Config.SelectedNode
            Dim pntPai As TreeNode = noAtual.Parent
            ' The new index is the current child count; with 3 screens the new one is index 3, its
            ' node is named "Tela_3" and the array grows to length 4.
            Dim intNumeroDeTelas As Integer = noAtual.Nodes.Count()
            ' The caption is the first free "Screen n" for n from the new index upward.
            Dim sstrName As String = GiveNameTela(intNumeroDeTelas)
            noAtual.Nodes.Add(sstrName)
            noAtual.Nodes.Item(intNumeroDeTelas).Name = "Tela_" & intNumeroDeTelas
            noAtual.ExpandAll()
            'Adiciono mais um com o Tamanho Maximo

            ReDim Preserve gstrucPropTela(intNumeroDeTelas)

            'Apresenta a Tela de Propridades
            gstrucPropTela(intNumeroDeTelas).sstrNomeTela = sstrName
            ' Publishes the new index in the shared ginSelectScreeen before the properties dialog
            ' runs.
            ginSelectScreeen = intNumeroDeTelas

            frmScreenPropriedade.txtName.Text = sstrName
            frmScreenPropriedade.fintIndex = intNumeroDeTelas
            ' The dialog is modal, so the window creation and database insert below run only after
            ' it closes.
            frmScreenPropriedade.ShowDialog()

            ' A new frmScreen per screen gives each its own window, named to match its node so
            ' MGE_CheckIsFormOpened can find it later.
            gstrucPropTela(intNumeroDeTelas).frmTela = New frmScreen
            gstrucPropTela(intNumeroDeTelas).frmTela.Name = "Tela_" & intNumeroDeTelas

            gstrucPropTela(intNumeroDeTelas).frmTela.Text = gstrucPropTela(intNumeroDeTelas).sstrNomeTela
            gstrucPropTela(intNumeroDeTelas).frmTela.Show()

            ' Single quotes in the name and description are doubled for the SQL literal; the Run
            ' column is not set by this insert.
            gdbTrab.Execute("INSERT INTO TelasDef (Indice, Nome, Comentario) VALUES ('" & intNumeroDeTelas & "','" & Replace(gstrucPropTela(intNumeroDeTelas).sstrNomeTela, "'", "''") & "','" & Replace(gstrucPropTela(intNumeroDeTelas).sstrDescTela, "'", "''") & "' );")

            ' The project is marked as changed only when a file is open or has been saved.
            If (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then

                frmMain.Sub_IndicarMudanca(True)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Probes TelasDef for "Screen n" from the given number up to 200 and returns the first name
    ''' with no matching row; for example if "Screen 3" exists and "Screen 4" does not, a start of 3
    ''' gives "Screen 4".
    ''' </summary>
    Private Function GiveNameTela(ByVal pintTelaProp As Integer) As String

        For intIndex As Integer = pintTelaProp To 200
            Dim pstrScreen As String = "Screen " & intIndex
            Dim strQuery As String = "SELECT * FROM TelasDef WHERE Nome = '" & pstrScreen & "' ; "
            Dim objReq As DAO.Recordset = gdbTrab.OpenRecordset(strQuery, DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' An empty recordset means the name is free; if every name up to 200 is taken, or the
            ' start exceeds 200, the function returns Nothing.
            If objReq.EOF Then

                GiveNameTela = pstrScreen
                objReq.Close()
                Exit For

            End If

            objReq.Close()

        Next

    End Function

    ''' <summary>
    ''' Edits the selected screen through the properties dialog, then reopens or focuses its window
    ''' and writes the row back.
    ''' </summary>
    Private Sub MnuEditar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEditar.Click

        If trwWBT306Config.SelectedNode.Name.StartsWith("Tela") Then
            Dim pnoCurrent As TreeNode = trwWBT306Config.SelectedNode
            Dim nodMaeAtual As TreeNode = pnoCurrent.Parent()
            Dim intIndex As Integer = pnoCurrent.Index()

            'Apresenta a Tela de Propridades
            frmScreenPropriedade.txtName.Text = gstrucPropTela(intIndex).sstrNomeTela
            frmScreenPropriedade.fintIndex = intIndex
            frmScreenPropriedade.ShowDialog()
            ginSelectScreeen = intIndex

            ' The window is found by the Name stored on the entry; if it is not open a fresh
            ' frmScreen replaces it.
            If Not (MGE_CheckIsFormOpened(gstrucPropTela(intIndex).frmTela.Name)) Then
                gstrucPropTela(intIndex).frmTela = New frmScreen
                gstrucPropTela(intIndex).frmTela.Show()
            Else
                gstrucPropTela(intIndex).frmTela.Focus()
            End If

            gstrucPropTela(intIndex).frmTela.Text = gstrucPropTela(intIndex).sstrNomeTela
            gstrucPropTela(intIndex).frmTela.Name = "Tela_" & intIndex

            ' Rewrites the row whose Indice is this position, setting Indice to the same value.
            gdbTrab.Execute("UPDATE TelasDef SET Indice = '" & intIndex & "', Nome = '" & Replace(gstrucPropTela(intIndex).sstrNomeTela, "'", "''") & "' , Comentario = '" & Replace(gstrucPropTela(intIndex).sstrDescTela, "'", "''") & "'  WHERE Indice = " & intIndex & "; ")

            If (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then

                frmMain.Sub_IndicarMudanca(True)

            End If

        End If

    End Sub


    ''' <summary>
    ''' Removes the selected screen and shifts every later screen down one position in tree, array,
    ''' window names and both tables.
    ''' </summary>
    Private Sub MnuDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click

        If trwWBT306Config.SelectedNode.Name.StartsWith("Tela") Then
            Dim pnoCurrent As TreeNode = trwWBT306Config.SelectedNode
            Dim intIndex As Integer = pnoCurrent.Index()
            ' Removing the node first makes later siblings' positions drop by one, matching the
            ' array shift below.
            pnoCurrent.Remove()

            'Fecha Tela
            gstrucPropTela(intIndex).frmTela.Close()

            'Deleta Dados da Tela
            With gstrucPropTela
                For j As Int16 = 0 To gstrucPropTela.Length() - 1

                    ' Entries from the deleted index onward take the next entry's value; the last
                    ' slot is left to be dropped.
                    If (j >= intIndex And Not (j = gstrucPropTela.Length() - 1)) Then

                        gstrucPropTela(j) = gstrucPropTela(j + 1)

                    End If

                Next
            End With

            'Renomeia e reordena a 
            With gstrucPropTela
                ' Shrinks the array by one after the shift; for example length 4 with index 1
                ' deleted keeps former entries 0, 2, 3 at positions 0, 1, 2. Deleting the only
                ' screen leaves a zero-length array.
                ReDim Preserve gstrucPropTela(gstrucPropTela.Length() - 2)
                For j As Int16 = 0 To gstrucPropTela.Length() - 1

                    gstrucPropTela(j) = gstrucPropTela(j)
                    ' Every window is renamed, closed ones included. The name is what the edit
                    ' handler passes to MGE_CheckIsFormOpened.
                    If Not (gstrucPropTela(j).frmTela Is Nothing) Then

                        gstrucPropTela(j).frmTela.Name = "Tela_" & j

                    End If

                Next
            End With

            ' The screen's row and its controls in TelaControleDef are deleted before the
            ' renumbering, so the freed index is empty when higher indices move down.
            gdbTrab.Execute(" DELETE * FROM TelasDef WHERE Indice = " & intIndex & "; ")
            gdbTrab.Execute(" DELETE * FROM  TelaControleDef WHERE IndiceTela = " & intIndex & " ; ")

            ' Decrementing every higher index keeps Indice and IndiceTela contiguous and equal to
            ' tree positions.
            gdbTrab.Execute("UPDATE TelasDef SET Indice = Indice - 1 WHERE Indice > " & intIndex & "; ")
            gdbTrab.Execute("UPDATE TelaControleDef SET IndiceTela = IndiceTela - 1 WHERE IndiceTela > " & intIndex & " ; ")

            If (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then

                frmMain.Sub_IndicarMudanca(True)

            End If


        End If

    End Sub

    ''' <summary>
    ''' Marks the selected screen as running in the array and in TelasDef, then calls
    ''' Sub_RunAnimation with True.
    ''' </summary>
    Private Sub MnuRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuRun.Click

        If Not trwWBT306Config.SelectedNode.Name.StartsWith("Tela") Then Exit Sub
        Dim intIndex As Integer = trwWBT306Config.SelectedNode.Index
        gstrucPropTela(intIndex).run = True
        ' Writes -1 as the stored True value of the Run column.
        gdbTrab.Execute("UPDATE TelasDef SET Run = -1 WHERE Indice = " & intIndex & "; ")

        If (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then

            frmMain.Sub_IndicarMudanca(True)

        End If

        Sub_RunAnimation(True)

    End Sub


    ''' <summary>
    ''' Clears the selected screen's run flag in the array and in TelasDef, then calls
    ''' Sub_RunAnimation with False.
    ''' </summary>
    Private Sub mnuParar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuParar.Click

        If Not trwWBT306Config.SelectedNode.Name.StartsWith("Tela") Then Exit Sub
        Dim intIndex As Integer = trwWBT306Config.SelectedNode.Index
        gstrucPropTela(intIndex).run = False
        gdbTrab.Execute("UPDATE TelasDef SET Run = 0 WHERE Indice = " & intIndex & "; ")
        If (gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved) Then

            frmMain.Sub_IndicarMudanca(True)

        End If

        Sub_RunAnimation(False)


    End Sub


End Class
