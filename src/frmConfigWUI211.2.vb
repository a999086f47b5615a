#Region "Import Directives"
Imports System.IO.Ports
#End Region

Partial Friend Class frmConfigWUI211
    Inherits System.Windows.Forms.Form

#Region "Codigo gerado pelo Windows Form Designer"
#End Region

#Region "Cod manipulador de Botões"

    ''' <summary>
    ''' Closes without saving. Close raises FormClosing and FormClosed, so closing logic in
    ''' those events still runs here.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Me.Close()
    End Sub

#End Region

End Class
