Public Class frmWUI101_Dwl_Up

#Region " Form Events "
    Private Sub frmWUI101_Dwl_Up_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.txtAtualIDP1.Text = gtypCmdLook.intID
        Me.txtFirmwareVersion.Text = gtypCmdLook.strFirmwareVersion
        Me.txtAtualParidadeP1.Text = gstrParidade
        Me.txtAtualBaudRateP1.Text = gstrBaudRate

        ''Save the size of the form minimized
        Dim PnMinimizeSize As New Point(Me.Size)

        ''Minimize the form setting the Dock property to bottom
        Me.Dock = DockStyle.Bottom
        Dim PnNewLocation As New Point(Me.Location.X, Me.Location.Y)
        Me.Dock = DockStyle.None

        ''Restore the position and the size of the minimized form
        Me.Location = PnNewLocation
        ' Docking stretched the form, so the saved size is put back.
        Me.Size = PnMinimizeSize
        Me.Text = "Comunicação " & gstrEquip

    End Sub
#End Region '" Form Events "

#Region " Sub New "
    Public Sub New()

        ' Essa chamada é exigida pelo Windows Form Designer.
        InitializeComponent()

        ' Adicione qualquer inicialização após a InitializeComponent().
        Me.MdiParent = frmMain
        frmMain.Show()


    End Sub
#End Region

#Region " Botões "
    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        Dim intCountCmdOrder As Long

        ''Check if there is a command configuration open and save its data.

        If (gintOnLineStatus And 1) Then
            If MGE_CheckIsFormOpened("frmWUI101_Config") Then
                frmWUI101_Config.Focus()
                ' A failed save shows a message and the command below is not queued.
                If frmWUI101_Config.FunBlnSalvarConfigDB_WUI101 = False Then
                    MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)
                    Exit Sub
                End If
            End If
            ' Each click appends one entry at the end, so commands go out in click order.
            intCountCmdOrder = UBound(gAsyncCmmdSend) + 1    ''UBound returns -1 if array is empty, so intCountCmdOrder = 0
            ReDim Preserve gAsyncCmmdSend(intCountCmdOrder)

            ' Download and upload queue the same six-byte frame; only CommandIndex, 801 here and
            ' 802 for upload, tells them apart, so keep both frames in step.
            gAsyncCmmdSend(intCountCmdOrder).Buffer = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            gAsyncCmmdSend(intCountCmdOrder).TimeOut = 1000
            gAsyncCmmdSend(intCountCmdOrder).CommandIndex = 801
        End If
    End Sub
    Private Sub cmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpload.Click
        Dim intCountCmdOrder As Long
        Dim bytCmdLook_Msg As String = ""
        ' Only bit 0 is tested; when it is clear, the click does nothing and shows nothing.
        If (gintOnLineStatus And 1) Then
            '' Return the ID & Name for equipmet selected in the Combobox.
            Call Sub_GetIDandNomeEqui(0, "")
            intCountCmdOrder = UBound(gAsyncCmmdSend) + 1    ''UBound returns -1 if array is empty, so intCountCmdOrder = 0
            ReDim Preserve gAsyncCmmdSend(intCountCmdOrder)
            ' Unlike download, this frame is built after Sub_GetIDandNomeEqui runs; download uses
            ' whatever gbytID already holds.
            bytCmdLook_Msg = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            gAsyncCmmdSend(intCountCmdOrder).Buffer = bytCmdLook_Msg
            gAsyncCmmdSend(intCountCmdOrder).TimeOut = 1000
            gAsyncCmmdSend(intCountCmdOrder).CommandIndex = 802
        End If
    End Sub
#End Region
End Class
