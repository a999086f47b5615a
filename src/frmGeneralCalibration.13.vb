<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form

    'Requerido pelo Windows Form Designer

End Class
