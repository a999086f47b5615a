Partial Class frmWTC211_Calibracao
    Inherits System.Windows.Forms.Form

End Class
