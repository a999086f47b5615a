Partial Class frmWCC201_Config
    Inherits System.Windows.Forms.Form

End Class
