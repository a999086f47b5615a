<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmWTC211_Config
    Inherits System.Windows.Forms.Form

    'Requerido pelo Windows Form Designer

End Class
