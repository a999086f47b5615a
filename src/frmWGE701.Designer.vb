Partial Class frmWGE701
    Inherits System.Windows.Forms.Form

    Public WithEvents trwGate As System.Windows.Forms.TreeView
    Public WithEvents gbFind As System.Windows.Forms.GroupBox
End Class
