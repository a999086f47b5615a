Partial Class frmWMP511
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        VbWidgetPVSP.Widget.SetAllObjectsIsSelectable(False)
        Me.MdiParent = frmMain
        frmMain.Show()
        ' Add any initialization after the InitializeComponent() call.
        Call Sub_InicializaFormWMP511()

        sub_UpdateLanguage_frmWMP511()

    End Sub

End Class
