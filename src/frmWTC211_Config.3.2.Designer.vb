Partial Class frmWTC211_Config
    Inherits System.Windows.Forms.Form

End Class
