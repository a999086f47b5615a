Partial Class frmWUI211_Chart
    Inherits System.Windows.Forms.Form

End Class
