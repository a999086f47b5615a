Partial Class frmWUC211_Config
    Inherits System.Windows.Forms.Form

End Class
