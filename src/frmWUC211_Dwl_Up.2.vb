''' <summary>
''' Shows the current device ID, firmware version, parity and baud rate as an MDI child of frmMain,
''' and queues configuration download or upload commands. Both buttons do nothing unless bit 0 of
''' gintOnLineStatus is set. Each button appends one entry to the shared gAsyncCmmdSend array,
''' setting its buffer, timeout and command index. Download first saves an open frmWUC211_Config
''' form's settings and stops if that save fails.
''' </summary>
Public Class frmWUC211_Dwl_Up

#Region " Windows Form Designer generated code "
    Private Sub frmWUC211_Dwl_Up_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        txtAtualIDP1.Text = gtypCmdLook.intID
        txtFirmwareVersion.Text = gtypCmdLook.strFirmwareVersion
        txtAtualParidadeP1.Text = gstrParidade
        txtAtualBaudRateP1.Text = gstrBaudRate

        ' Docking to the bottom moves the form to its parent's bottom edge; the location is read
        ' there, then docking is undone and the saved size restored, so only the position changes.
        Dim OldSize As New Point(Me.Size)
        Me.Dock = DockStyle.Bottom
        Dim OldLocation As New Point(Me.Location.X, Me.Location.Y)
        Me.Dock = DockStyle.None
        Me.Location = OldLocation
        Me.Size = OldSize

        Dim intID As Integer = 0
        Dim strNomeEqui As String = ""
        
        Call Sub_GetIDandNomeEqui(intID, strNomeEqui)

        Me.Text = strNomeEqui & " comunicação"

    End Sub
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Me.MdiParent() = frmMain
        ' frmMain is shown so this child form has a visible container.
        frmMain.Show()

    End Sub

    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        Dim lngCmmdSend As Long = 0
        If (gintOnLineStatus And 1) = 0 Then Exit Sub

        If MGE_CheckIsFormOpened("frmWUC211_Config") = True Then
            frmWUC211_Config.Focus()
            'Change the 'on line' properties:
            If (frmWUC211_Config.FunBlnSalvarConfigDB_WUC211() = False) Then
                MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)
                Exit Sub
            End If
        End If

        'Faz o download da configuração:
        lngCmmdSend = UBound(gAsyncCmmdSend) + 1
        ' ReDim Preserve grows the array by one, keeping commands already queued.
        ReDim Preserve gAsyncCmmdSend(lngCmmdSend)
        ' The buffer is the gbytID byte followed by five fixed bytes.
        gAsyncCmmdSend(lngCmmdSend).Buffer = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
        gAsyncCmmdSend(lngCmmdSend).TimeOut = 1000
        gAsyncCmmdSend(lngCmmdSend).CommandIndex = 1201

    End Sub

    Private Sub cmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpload.Click
        Dim lngCmmdSend As Long = 0
        Dim strBuf As String = ""

        If (gintOnLineStatus And 1) = 0 Then Exit Sub
        Dim intID As Integer = 0
        Dim strNomeEqui As String = ""
        
        Call Sub_GetIDandNomeEqui(intID, strNomeEqui)
        
        'Faz o upload da configuração do equipamento:
        lngCmmdSend = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngCmmdSend)

        ' Same six bytes as the download request; only CommandIndex 1202 tells the two entries
        ' apart.
        strBuf = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)

            With gAsyncCmmdSend(lngCmmdSend)
                .Buffer = strBuf
                .TimeOut = 1000
                .CommandIndex = 1202
            End With
        
    End Sub
#End Region

End Class
