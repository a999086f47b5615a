Partial Class frmWBT306_Config
    Inherits System.Windows.Forms.Form

End Class
