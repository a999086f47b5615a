' Windows Forms form class holding one empty handler with the standard event signature.
Partial Public Class frmWUC211_Config
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "


    Private Sub frmWUC211_Config_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

#End Region

End Class
