Partial Class frmWUC711_Chart
    Inherits System.Windows.Forms.Form

End Class
