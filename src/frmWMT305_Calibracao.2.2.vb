' On closing, the form passes MnuCalibracao with True to frmMain's menu and toolbar adjustment,
' then clears one status flag.
Imports GarraVel.Mod_Texto

Partial Public Class frmWMT305_Calibracao
    Inherits System.Windows.Forms.Form

    Private Sub frmWMT305_Calibracao_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
        frmMain.sub_AjustaMenuToolBar(frmMain.MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
        ' And Not 8 clears only the bit of value 8 and keeps the others; for example, 13 becomes
        ' 5.
        gintOnLineStatus = gintOnLineStatus And (Not 8)
    End Sub


End Class
