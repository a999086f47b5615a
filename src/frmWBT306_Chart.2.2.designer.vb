Partial Class frmWBT306_Chart
    Inherits System.Windows.Forms.Form

End Class
