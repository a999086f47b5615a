' On each tmrComm tick, reads monitoring data, then runs the upload update and field refresh,
' repaints the form, closes frmPrgBar and hides the status bar's third panel; the other two
' handlers are empty.
Option Explicit On

Partial Public Class frmWMP511
    Inherits System.Windows.Forms.Form

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub tabMonitoracao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabMonitoracao.Click

    End Sub

    
    Private Sub tmrComm_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrComm.Tick
        Dim sT_Processo_0, sT_Processo_1 As Single
        ' Microsoft.VisualBasic.Timer returns seconds since midnight.
        sT_Processo_0 = Microsoft.VisualBasic.Timer

        ' The read runs before the interface update so the fields show this tick's data.
        Call Sub_MonitoringReadWMP511()

        'Update User interface
        sT_Processo_1 = Microsoft.VisualBasic.Timer
        Call Mod_Funbool_UpdateUploadWMP511()
        AtualizaCampos()

        'Refresh all workspace
        Me.Refresh()

        'fecha o frmPrgBar
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

    End Sub

   
End Class
