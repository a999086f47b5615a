' Builds the form's controls, makes it an MDI child of frmMain, shows frmMain, then calls
' Sub_AtualizaLinguafrmGeneralCalibration.
Partial Public Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
        Me.MdiParent = frmMain
        frmMain.Show()
        Call Sub_AtualizaLinguafrmGeneralCalibration()
    End Sub
End Class
