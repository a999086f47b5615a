''' <summary>
''' Edits the name and description of one screen entry in gstrucPropTela, chosen by fintIndex, which
''' callers set before showing the form. OK copies both text boxes into that entry, then uses the
''' equipment ID that Sub_GetIDandNomeEqui gives to pick an explorer form's tree view, and renames
''' the matching child under its "nAnimation" node. Cancel closes the form without changing
''' anything.
''' </summary>
Public Class frmScreenPropriedade
    ''' <summary>
    ''' Index into both gstrucPropTela and the children of the "nAnimation" node, so it must be
    ''' valid in both; defaults to 0.
    ''' </summary>
    Public fintIndex As Integer = 0
    Private Sub frmScreenPropriedade_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Public Sub New()

        ' Esta chamada é exigida pelo designer.
        InitializeComponent()

        ' Adicione qualquer inicialização depois da chamada InitializeComponent().

    End Sub

    ''' <summary>
    ''' Closes without writing to gstrucPropTela or any tree view.
    ''' </summary>
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.Close()
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        gstrucPropTela(fintIndex).sstrNomeTela = txtName.Text
        gstrucPropTela(fintIndex).sstrDescTela = txtComentario.Text

        Dim lintID_Equipment As Integer = 0
        Dim lstrName As String = ""

        Sub_GetIDandNomeEqui(lintID_Equipment, lstrName)

        ' If no branch matches the ID (for example 16), this new empty tree stays in use, Find
        ' returns nothing, and no node is renamed.
        Dim gTreeviewScreen As New TreeView
        If lintID_Equipment = 2 Then
            gTreeviewScreen = frmWUC711Explorer.trwWUC711Config
        ElseIf lintID_Equipment = 11 Then
            gTreeviewScreen = frmWMB101_Explorer.trwWMB101Config
        ElseIf lintID_Equipment >= 12 And lintID_Equipment <= 15 Then
            gTreeviewScreen = frmWUC401_Explorer.trwWUC401Config
        ElseIf lintID_Equipment = 19 Or lintID_Equipment = 34 Then
            gTreeviewScreen = frmWBT306_Explorer.trwWBT306Config
        ElseIf lintID_Equipment = 22 Or lintID_Equipment = 40 Then
            gTreeviewScreen = frmWUI101_Explorer.trwWUI101Config
        ElseIf lintID_Equipment = 24 Or lintID_Equipment = 25 Then
            gTreeviewScreen = frmWUC211_Explorer.trwWUC211Config
        ElseIf lintID_Equipment = 27 Then
            gTreeviewScreen = frmWUI301_Explorer.trwWUI301Config
        ElseIf lintID_Equipment = 26 Then
            gTreeviewScreen = frmWUC712Explorer.trwWUC712Config
        ElseIf lintID_Equipment = 30 Then
            gTreeviewScreen = frmWCC201_Explorer.trwWCC201Config
        ElseIf lintID_Equipment = 31 Then
            gTreeviewScreen = frmWTC211_Explorer.trwWTC211Config
        ElseIf lintID_Equipment = 36 Or lintID_Equipment = 37 Or lintID_Equipment = 38 Or lintID_Equipment = 39 Or lintID_Equipment = 41 Or lintID_Equipment = 42 Then
            gTreeviewScreen = frmWMT305_Explorer.trwWMT305Config
        End If

        Dim gNodeScreen As TreeNode
        ' The search includes nested levels, and only the first match is used.
        Dim lNodesFound() As TreeNode = gTreeviewScreen.Nodes.Find("nAnimation", True)
        If lNodesFound.Length > 0 Then
            gNodeScreen = lNodesFound(0)
            ' Assumes the children are in the same order as gstrucPropTela, so fintIndex points to
            ' the same screen; this also moves the tree's selection.
            gTreeviewScreen.SelectedNode = gNodeScreen.Nodes(fintIndex)
            gTreeviewScreen.SelectedNode.Text = gstrucPropTela(fintIndex).sstrNomeTela
        End If

        Me.Close()


    End Sub
End Class
