Partial Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form

End Class
