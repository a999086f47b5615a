''' <summary>
''' Shows the connected device's ID, firmware version, parity and baud rate from shared globals, and
''' lets the user queue a download or upload request. Each button acts only when the lowest bit of
''' gintOnLineStatus is set. It then appends one entry to the shared gAsyncCmmdSend array. That
''' entry holds a six-character frame starting with gbytID, a 1000 timeout and command index 801 for
''' download or 802 for upload. Download first saves the open frmWUI101_Config form, if there is
''' one.
''' </summary>
Public Class frmWUI101_Dwl_Up

    Private Sub frmWUI101_Dwl_Up_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        txtAtualIDP1.Text = gtypCmdLook.intID
        txtFirmwareVersion.Text = gtypCmdLook.strFirmwareVersion
        txtAtualParidadeP1.Text = gstrParidade
        txtAtualBaudRateP1.Text = gstrBaudRate

        Dim ptTamanho As New Point(Me.Size)
        ' Docking to the bottom moves the form to its container's bottom edge. That position is
        ' kept after undocking, and the saved size is restored.
        Me.Dock = DockStyle.Bottom
        Dim ptPosicao As New Point(Me.Location.X, Me.Location.Y)
        Me.Dock = DockStyle.None
        Me.Location = ptPosicao
        Me.Size = CType(ptTamanho, Size)
        Me.Text = "Comunicação " & gstrEquip
    End Sub

    Public Sub New()
        InitializeComponent()
        ' The form is attached to frmMain as an MDI child, so frmMain must be shown.
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub

    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        Dim lngNDX As Long = 0

        'verificando se esta online
        If ((gintOnLineStatus And 1) = 1) Then
            If Mod_General.MGE_CheckIsFormOpened("frmWUI101_Config") = True Then
                Call frmWUI101_Config.Focus()
                ' A failed save warns and the command is not queued.
                If frmWUI101_Config.FunBlnSalvarConfigDB_WUI101() = False Then
                    MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)
                    Exit Sub
                End If
            End If
            Dim intIndexExeOrder As Integer = 0
            Dim strBufferAuxEnviar As String = ""

            ' Appends after the last slot: with entries 0 to 4, lngNDX becomes 5, and Preserve
            ' keeps the earlier queued commands.
            lngNDX = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(0 To lngNDX)

            gAsyncCmmdSend(lngNDX).Buffer = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & _
                                            Chr(0) & Chr(1)

            gAsyncCmmdSend(lngNDX).TimeOut = 1000
            gAsyncCmmdSend(lngNDX).CommandIndex = 801

        End If
    End Sub

    Private Sub cmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpload.Click

        Dim lngNDX As Long = 0
        Dim strBufferAuxEnviar As String = ""

        'verificando se esta online
        If ((gintOnLineStatus And 1) = 1) Then
            Dim intIDEquip As Integer = 0
            Dim strNomeEquip As String = ""
            Call Sub_GetIDandNomeEqui(intIDEquip, strNomeEquip)

            lngNDX = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(0 To lngNDX)

            strBufferAuxEnviar = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & _
                                            Chr(0) & Chr(1)
            gAsyncCmmdSend(lngNDX).Buffer = strBufferAuxEnviar
            gAsyncCmmdSend(lngNDX).TimeOut = 1000
            gAsyncCmmdSend(lngNDX).CommandIndex = 802

        End If
    End Sub
End Class
