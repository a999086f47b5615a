Partial Class frmVBChart
    Inherits System.Windows.Forms.Form

End Class
