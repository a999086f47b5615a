Partial Public Class frmWTC211_Config
    Inherits System.Windows.Forms.Form

    Private Sub frmWTC211_Config_Load(sender As System.Object, e As System.EventArgs)

    End Sub

End Class
