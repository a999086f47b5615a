Public Class frmMessageError

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim LngID As Integer = 0
        Dim StrEqui As String = ""
        Call Sub_GetIDandNomeEqui(LngID, StrEqui)

        ' TipoAction picks the exit path. Case 1 ends the process at once with End, without
        ' closing any form. Cases 3 and 5 leave the dialog open.
        Select Case gstrMessageError.TipoAction
            Case 1 'tem modificação s/c e deseja sair do programa
                End
            Case 2
                'deseja sair dos parametros?
                If LngID = 2 Or LngID = 26 Then 'DIGI DOMO
                    '(IN) sai digidomo
                    Call MDC_SubSendCmd11()
                End If
                ' The dialog closes for every device ID. Only IDs 2 and 26 get MDC_SubSendCmd11
                ' first.
                Me.Close()
            Case 3
            Case 4
                Me.Close()
            Case 5
                'deseja sair do controle?
            Case Else
                Me.Close()
        End Select
    End Sub

    Public Sub Sub_UpdateLanguage_frmMessageError()
        ' String index is a base number plus the gintLanguage offset.
        lblMessageError.Text = GetStrings(411 + gintLanguage) '"                      Erro Inesperado"
        cmdOk.Text = GetStrings(3 + gintLanguage) '"Fechar"
        cmdOffline.Text = GetStrings(412 + gintLanguage) '"Ir Offline"
    End Sub

    Private Sub frmMessageError_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The title-bar close button is disabled, so the buttons here are the way to close the
        ' dialog.
        Dim closeButton As cls_CloseButton = New cls_CloseButton
        closeButton.Disable(Me)
        closeButton = Nothing
        lblErroGerado.Text = gstrMessageError.MessageError
        lblDica.Text = gstrMessageError.Dica

        Select Case gstrMessageError.TipoAction
            Case 1 'apenas avisa e sai do programa
                cmdOk.Visible = True
                ' Case 1 disables the main window, and the offline button enables it again.
                frmMain.Enabled = False
            Case 2 'dizendo que deve sair dos parametros
            Case 3
            Case 4
            Case 5 'deseja sair do controle?
        End Select

        ' Runs after the fault and hint texts are set. It only replaces the heading and button
        ' captions.
        Call Sub_UpdateLanguage_frmMessageError()
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        ' Type 1 disables the main window, and with it its MDI children: that dialog stands alone.
        If gstrMessageError.TipoAction <> 1 Then Me.MdiParent = frmMain
        ' The main window is made the MDI parent and shown before this dialog appears.
        frmMain.Show()
    End Sub

    ''' <summary>
    ''' Disables the close button again after each size change, as Load does.
    ''' </summary>
    Private Sub frmMessageError_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Dim closeButton As cls_CloseButton = New cls_CloseButton
        closeButton.Disable(Me)
        closeButton = Nothing
    End Sub

    Private Sub cmdOffline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOffline.Click
        ' Polling stops and the status is cleared before the link is dropped.
        frmMain.tmrOnLineComm.Enabled = False
        gintOnLineStatus = 0
        frmMain.sub_GoOffline()
        frmMain.sbarLbl_Rx.Visible = False
        frmMain.sbarLbl_Tx.Visible = False
        frmMain.stBarLblOnOff.Text = "Offline"
        If gstrMessageError.TipoAction = 1 Then frmMain.Enabled = True

        Me.Close()
    End Sub
End Class
