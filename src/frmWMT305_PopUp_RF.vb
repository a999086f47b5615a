''' <summary>
''' Lets the user choose between two options. Loading the form preselects optRF1, and cmdFechar
''' stores 1 or 2 in frmWMT305_DataLog.fbytSelectRF, then closes the form.
''' </summary>
Public Class frmWMT305_PopUp_RF

    Private Sub cmdFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFechar.Click
        If optRF1.Checked = True Then
            frmWMT305_DataLog.fbytSelectRF = 1
        Else
            ' If optRF1 is not checked, including when no option is checked, 2 is stored.
            frmWMT305_DataLog.fbytSelectRF = 2

        End If

        Me.Close()
    End Sub

    Private Sub frmWMT305_PopUp_RF_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        optRF1.Checked = True

    End Sub
End Class
