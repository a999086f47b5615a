Partial Class frmWMT305_Calibracao
    Inherits System.Windows.Forms.Form

End Class
