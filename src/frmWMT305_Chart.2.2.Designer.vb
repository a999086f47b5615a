Partial Class frmWMT305_Chart
    Inherits System.Windows.Forms.Form

End Class
