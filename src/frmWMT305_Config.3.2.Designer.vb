Partial Class frmWMT305_Config
    Inherits System.Windows.Forms.Form

    Friend WithEvents VbWidget_StatusAutoLimpante As GraphicsServer.GSNet.Widgets.VBWidgetWin
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents VbWidgetSatusFifo As GraphicsServer.GSNet.Widgets.VBWidgetWin
End Class
