''' <summary>
''' Saves the name and comment typed for one screen into the gstrucPropTela entry at fintIndex, then
''' closes the form. Before closing, it renames that screen's node in whichever equipment explorer
''' tree matches the ID returned by Sub_GetIDandNomeEqui.
''' </summary>
Public Class frmScreenPropriedade

    Private Sub frmScreenPropriedade_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Used as the index into gstrucPropTela and as the child position under the nAnimation node,
    ''' so both must list screens in the same order.
    ''' </summary>
    Public fintIndex As Integer = 0

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click

        Me.Close()

    End Sub
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        gstrucPropTela(fintIndex).sstrNomeTela = txtName.Text
        gstrucPropTela(fintIndex).sstrDescTela = txtComentario.Text

        Dim aintEquiID As Integer = 0
        Dim astrEquiName As String = ""

        Call Sub_GetIDandNomeEqui(aintEquiID, astrEquiName)

        Dim lstrTreeview As New TreeView

        ' Several IDs share one explorer, e.g. 12 through 15 all use the WUC401 tree; any other ID
        ' keeps the new, empty TreeView, which has no nodes to find.
        If aintEquiID = 2 Then
            lstrTreeview = frmWUC711Explorer.trwWUC711Config
        ElseIf aintEquiID = 11 Then
            lstrTreeview = frmWMB101_Explorer.trwWMB101Config
        ElseIf aintEquiID >= 12 And aintEquiID <= 15 Then
            lstrTreeview = frmWUC401_Explorer.trwWUC401Config
        ElseIf aintEquiID = 19 Or aintEquiID = 34 Then
            lstrTreeview = frmWBT306_Explorer.trwWBT306Config
        ElseIf aintEquiID = 22 Or aintEquiID = 40 Then
            lstrTreeview = frmWUI101_Explorer.trwWUI101Config
        ElseIf aintEquiID = 24 Or aintEquiID = 25 Then
            lstrTreeview = frmWUC211_Explorer.trwWUC211Config
        ElseIf aintEquiID = 27 Then
            lstrTreeview = frmWUI301_Explorer.trwWUI301Config
        ElseIf aintEquiID = 26 Then
            lstrTreeview = frmWUC712Explorer.trwWUC712Config
        ElseIf aintEquiID = 30 Then
            lstrTreeview = frmWCC201_Explorer.trwWCC201Config
        ElseIf aintEquiID = 31 Then
            lstrTreeview = frmWTC211_Explorer.trwWTC211Config
        ElseIf aintEquiID = 36 Or aintEquiID = 37 Or aintEquiID = 38 Or aintEquiID = 39 Or aintEquiID = 41 Or aintEquiID = 42 Then
            lstrTreeview = frmWMT305_Explorer.trwWMT305Config
        End If

        ' Passing True searches every level of the tree, and (0) takes the first match.
        Dim nAnimation As TreeNode = lstrTreeview.Nodes.Find("nAnimation", True)(0)

        lstrTreeview.SelectedNode = nAnimation.Nodes.Item(fintIndex)

        Dim nTela As TreeNode = lstrTreeview.SelectedNode

        ' The node takes the name just stored, so the tree and the array agree.
        nTela.Text = gstrucPropTela(fintIndex).sstrNomeTela

        Me.Close()


    End Sub

End Class
