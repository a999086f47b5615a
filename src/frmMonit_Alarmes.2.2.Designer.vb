Partial Class frmMonit_Alarmes
    Inherits System.Windows.Forms.Form

End Class
