Partial Class frmWUC401_Calibracao
    Inherits System.Windows.Forms.Form

End Class
