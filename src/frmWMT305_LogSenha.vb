''' <summary>
''' Takes text typed into txtSenha and, when cmdSair is clicked, hands it to
''' frmWMT305_DataLog.fstrSenhaTempComp, then closes and disposes itself.
''' </summary>
Public Class frmWMT305_LogSenha
Private Sub frmWMT305_LogSenha_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Disposed

End Sub

Private Sub frmWMT305_LogSenha_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

End Sub

Private Sub frmWMT305_LogSenha_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' Each load starts with an empty box.
    txtSenha.Text = ""
End Sub

Private Sub cmdSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSair.Click
    ' Copied before Close and Dispose, while the text box still exists.
    frmWMT305_DataLog.fstrSenhaTempComp = txtSenha.Text
    Me.Close()
    Me.Dispose()
    Application.DoEvents()
End Sub
End Class
