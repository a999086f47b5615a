Partial Class frmWBT306_Calibracao
    Inherits System.Windows.Forms.Form

End Class
