''' <summary>
''' Form that queues commands for the device on the shared asynchronous send array gAsyncCmmdSend,
''' but only while bit 0 of gintOnLineStatus is set. Download and upload append the same
''' six-character buffer and differ only in CommandIndex: 200 for download, 201 for upload. When
''' frmWMB101_ConfigR is open, download first saves and refreshes it. If that save fails, download
''' queues nothing. Loading fills the read-only fields from global state.
''' </summary>
Public Class frmWMB101_Dwl_Up

    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        Dim lngBuffCount As Long = 0

        'Envia configuração para o MDT
        If (gintOnLineStatus And 1) Then

            If MGE_CheckIsFormOpened("frmWMB101_ConfigR") Then
                Dim blnSalvo As Boolean = frmWMB101_ConfigR.FunBlnSalvarConfigDB_WMB101()
                frmWMB101_ConfigR.FunBlnUpdateControlsWMB101()
                'Exibi frmWMB101_Config após upload
                frmWMB101_ConfigR.Show()
                ' The config form is shown even when the save failed.
                If Not blnSalvo Then
                    MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)
                    ' Leaving here means a failed save never reaches the queue.
                    Exit Sub
                End If
            End If

            ' UBound + 1 adds one slot. For example, an upper bound of 4 (five entries) becomes 5,
            ' and the new command goes to index 5. Preserve keeps the commands already queued.
            lngBuffCount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngBuffCount)
            gAsyncCmmdSend(lngBuffCount).Buffer = Chr(gbytID) + Chr(3) + Chr(0) + Chr(0) + Chr(0) + Chr(1)
            gAsyncCmmdSend(lngBuffCount).TimeOut = 1000
            gAsyncCmmdSend(lngBuffCount).CommandIndex = 200
        End If

    End Sub

    Private Sub frmWMB101_Dwl_Up_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Atual Parametros de IP
        txtAtualIDP1.Text = gtypCmdLook.intID
        txtFirmwareVersion.Text = gtypCmdLook.strFirmwareVersion

        'Atual Parametros serial
        txtAtualParidadeP1.Text = gstrParidade
        txtAtualBaudRateP1.Text = gstrBaudRate

        'Bounds do form
        Dim p As New Point(Me.Size)

        Me.Dock = DockStyle.Bottom
        ' After docking, Location holds the bottom position. Undocking and then restoring this
        ' location and p keeps that position at the original size.
        Dim onFrm As New Point(Me.Location.X, Me.Location.Y)

        Me.Dock = DockStyle.None
        Me.Location = onFrm
        Me.Size = p

    End Sub

    Sub New()
        InitializeComponent()
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub

    Private Sub cmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpload.Click
        Dim lngBuffCount As Long = 0
        Dim strSend As String = ""

        'Envia configuração para o MDT
        If (gintOnLineStatus And 1) Then
            Dim intEquipID As Integer = 0
            Dim strEquipIDName As String = ""
            Sub_GetIDandNomeEqui(intEquipID, strEquipIDName)

            lngBuffCount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngBuffCount)
            strSend = Chr(gbytID) + Chr(3) + Chr(0) + Chr(0) + Chr(0) + Chr(1)
            gAsyncCmmdSend(lngBuffCount).Buffer = strSend
            gAsyncCmmdSend(lngBuffCount).TimeOut = 1000
            gAsyncCmmdSend(lngBuffCount).CommandIndex = 201
        End If

    End Sub


End Class
