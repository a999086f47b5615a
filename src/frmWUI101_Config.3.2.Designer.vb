Partial Class frmWUI101_Config
    Inherits System.Windows.Forms.Form

End Class
