Partial Class frmWMT305_Config
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblStatusRegra1 As System.Windows.Forms.Label
    Friend WithEvents VbWidgetSLigaDatalogger As GraphicsServer.GSNet.Widgets.VBWidgetWin

End Class
