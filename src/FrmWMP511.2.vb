' On each tick of tmrComm, reads the WMP511 monitoring data and logs how long the read took. It
' then runs the same refresh as funBlnUpdateFormWMP511: the upload update, the field refresh, a
' repaint, closing frmPrgBar and hiding the status-bar panel.
Partial Public Class frmWMP511
    Inherits System.Windows.Forms.Form

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub tabMonitoracao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabMonitoracao.Click

    End Sub


    Private Sub tmrComm_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrComm.Tick
        Dim timerStart As Single
        Dim timerEnd As Single

        ' Timer is seconds since midnight, so the printed difference is the read time in seconds.
        timerStart = Microsoft.VisualBasic.Timer
        Call Sub_MonitoringReadWMP511()
        timerEnd = Microsoft.VisualBasic.Timer
        Debug.Print(timerEnd - timerStart)


        If Mod_Funbool_UpdateUploadWMP511() = False Then
        End If

        AtualizaCampos()

        Me.Refresh()
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

    End Sub

    Public Function funBlnUpdateFormWMP511() As Boolean
        Try
            funBlnUpdateFormWMP511 = False

            If Mod_Funbool_UpdateUploadWMP511() = False Then
            End If

            AtualizaCampos()

            Me.Refresh()
            frmPrgBar.Close()
            frmMain.sbStatusBar_Panel3.Visible = False
            funBlnUpdateFormWMP511 = True
        Catch ex As Exception
            ' Any exception in a step gives False, but the steps that already ran are not undone.
            funBlnUpdateFormWMP511 = False
        End Try
    End Function


End Class
