<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmWUC401_Calibracao
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

End Class
