Partial Class frmWBT306_Chart_Log
    Inherits System.Windows.Forms.Form

End Class
