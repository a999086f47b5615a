Partial Class frmWMT305_Config
    Inherits System.Windows.Forms.Form

End Class
