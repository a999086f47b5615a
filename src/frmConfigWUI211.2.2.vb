' Closes the form whenever the cmdOk button raises its Click event.
Partial Friend Class frmConfigWUI211
	Inherits System.Windows.Forms.Form

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click

        Me.Close()

    End Sub

End Class
