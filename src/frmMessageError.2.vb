Public Class frmMessageError
    Inherits System.Windows.Forms.Form

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' Message error
        Dim lngIDEquipamento As Integer = 0
        Dim strEquipamento As String = ""

        Call Sub_GetIDandNomeEqui(lngIDEquipamento, strEquipamento)

        With gstrMessageError

            Select Case .TipoAction

                Case 1
                    End ' Exit program
                Case 2
                    If lngIDEquipamento = 2 Or lngIDEquipamento = 26 Then
                        Call MDC_SubSendCmd11()
                    End If
                    Me.Close()
                Case 4
                    Me.Close()
                ' Types 3 and 5 leave the dialog open on OK; with the close box disabled, only the
                ' offline button closes it.
                Case 3
                Case 5
                Case Else
                    Me.Close()
            End Select
        End With
    End Sub

    Sub Sub_UpdateLanguage_frmMessageError()
        Me.lblMessageError.Text = GetStrings(411 + gintLanguage)
        Me.cmdOk.Text = GetStrings(3 + gintLanguage)
        Me.cmdOffline.Text = GetStrings(412 + gintLanguage)
    End Sub

    Private Sub frmMessageError_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim clsCloseButton As New cls_CloseButton

        ' Disable the close button
        clsCloseButton.Disable(Me)

        With gstrMessageError

            Me.lblErroGerado.Text = .MessageError  ' Show Message Error

            Me.lblDica.Text = .Dica                ' Show Dica

            Select Case .TipoAction

                ' The main form is disabled here; OK ends the program for this type, and the
                ' offline button re-enables the main form before closing.
                Case 1
                    ' Show close Program Button
                    cmdOk.Visible = True
                    ' Disable form main
                    frmMain.Enabled = False

                Case 2

                Case 3

                Case 4

                Case 5

            End Select
        End With

        ' Runs last, so the button and title captions come from the string table, not the
        ' designer.
        Call Sub_UpdateLanguage_frmMessageError()

    End Sub

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        'Make it an MDI child form, but for type 1, which disables the main form and its children
        If gstrMessageError.TipoAction <> 1 Then Me.MdiParent = frmMain

        ' Constructing this dialog also shows the main form it is parented to.
        frmMain.Show()
    End Sub

    Private Sub frmMessageError_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' The close box is disabled again after every size change, not just at load.
        Dim clsCloseButton As New cls_CloseButton
        ' Disable the close button
        clsCloseButton.Disable(Me)
    End Sub

    Private Sub cmdOffline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOffline.Click
        frmMain.tmrOnLineComm.Enabled = False

        gintOnLineStatus = 0
        Call frmMain.sub_GoOffline()

        frmMain.sbarLbl_Rx.Visible = False
        frmMain.sbarLbl_Tx.Visible = False

        ' Put the comm Off-Line
        frmMain.stBarLblOnOff.Text = "Offline"

        ' Type 1 disabled the main form at load
        If gstrMessageError.TipoAction = 1 Then
            frmMain.Enabled = True
        End If

        Me.Close()

    End Sub
End Class
