Partial Class frmWMP511
    Inherits System.Windows.Forms.Form

End Class
