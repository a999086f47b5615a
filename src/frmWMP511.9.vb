Imports GraphicsServer.GSNet.Widgets


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmWMP511
#Region "Declarações Globais"

    Inherits System.Windows.Forms.Form

#End Region

End Class
