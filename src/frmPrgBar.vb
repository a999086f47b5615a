''' <summary>
''' Progress window for a transfer: on load it sets its title, cancel-button caption and status text
''' from GetStrings, offset by gintLanguage, and clears the global cancel flag. The cancel button
''' raises that flag, and for equipment ID 21 it also stops the open frmWED701_Comm background
''' worker and zeroes gdblTimeCycle. Callers can show or hide the cancel button.
''' </summary>
Friend Class frmPrgBar
    Inherits System.Windows.Forms.Form

    Private Sub frmPrgBar_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub frmPrgBar_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Call sub_UpdateLanguage_frmPrgBar()
        ' The string index is offset by gintLanguage, so a value of 1 reads entry 161.
        lblStatus.Text = GetStrings(160 + gintLanguage)
        ' Cleared on each load so a cancel from an earlier showing does not carry over.
        gblnCancelTransfData = False

    End Sub


    Public Sub sub_UpdateLanguage_frmPrgBar()

        Text = GetStrings(85 + gintLanguage)
        cmdCancelar.Text = GetStrings(87 + gintLanguage)

    End Sub
	Public Sub SubBlnHabilitaCmdCancel(ByVal pblnHabilita As Boolean)
		
		If pblnHabilita Then
			cmdCancelar.Visible = True
		Else
			cmdCancelar.Visible = False
		End If
		
	End Sub

    Private Sub lblStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblStatus.Click

    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click

        Dim lintID As Integer = 0
        Dim lstrNomeEqui As String = ""
        ' Raised before the ID lookup, so every equipment ID sees the cancel.
        gblnCancelTransfData = True

        Call Sub_GetIDandNomeEqui(lintID, lstrNomeEqui)

        ' Only ID 21 gets extra handling; other IDs rely on the flag alone.
        Select Case lintID
            Case 21
                If MGE_CheckIsFormOpened("frmWED701_Comm") = True Then
                    frmWED701_Comm.bgwThread_Comm_Baixar_WED701.CancelAsync()
                End If
                ' Zeroed for ID 21 even when frmWED701_Comm is not open.
                gdblTimeCycle = 0
        End Select

    End Sub

    Private Sub lblTimer_Click(sender As System.Object, e As System.EventArgs) Handles lblTimer.Click

    End Sub
	
	
	Private Sub lblOnLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblOnLine.Click
		
	End Sub
End Class
