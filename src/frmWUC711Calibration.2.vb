Partial Public Class frmWUC711Calibration
    Inherits System.Windows.Forms.Form
End Class
