Partial Class frmWUC211_Calibracao
    Inherits System.Windows.Forms.Form

End Class
