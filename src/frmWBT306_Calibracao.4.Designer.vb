<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWBT306_Calibracao
    Inherits System.Windows.Forms.Form

    'Requerido pelo Windows Form Designer

End Class
