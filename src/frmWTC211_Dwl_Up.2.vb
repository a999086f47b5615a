Public Class frmWTC211_Dwl_Up

    Private Sub frmWTC211_Dwl_Up_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        txtAtualIDP1.Text = gtypCmdLook.intID
        txtFirmwareVersion.Text = gtypCmdLook.strFirmwareVersion
        txtAtualParidadeP1.Text = gstrParidade
        txtAtualBaudRateP1.Text = gstrBaudRate

        'Guarda na variável o tamanho da janela
        Dim NewSize As New Drawing.Point(Me.Size)
        'Maximiza horizontalmente a janela
        Me.Dock = DockStyle.Bottom
        'Guarda a localização da janela
        Dim NewLocation As New Drawing.Point(Me.Location.X, Me.Location.Y)
        'Retira a maximização da janela
        Me.Dock = DockStyle.None
        'Define novamente a localização da janela
        Me.Location = NewLocation
        'Define novamente o tamanho da janela
        Me.Size = NewSize
    End Sub

    ''' <summary>
    ''' Makes this form an MDI child of frmMain and shows that parent.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub

    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        Dim i As Long = 0

        ' Bit 0 of gintOnLineStatus must be set; otherwise the click queues nothing.
        If (gintOnLineStatus And 1) = 0 Then Exit Sub
        ' Any open configuration is saved first; a failed save shows a message, and the
        ' command is not queued.
        If MGE_CheckIsFormOpened("frmWTC211_Config") Then
            frmWTC211_Config.Focus()
            If Not frmWTC211_Config.FunBlnSalvarConfigDB_WTC211 Then
                MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)
                Exit Sub
            End If
        End If

        ' Grows the queue by one and fills the new last slot, keeping earlier commands in order.
        i = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(i)
        ' Six characters: device ID, 3, three nulls, 1. Upload builds the same buffer; only
        ' CommandIndex differs (1728 here, 1729 there).
        gAsyncCmmdSend(i).Buffer = Chr(gbytID) & Chr(3) & vbNullChar & vbNullChar & vbNullChar & Chr(1)
        gAsyncCmmdSend(i).TimeOut = 1000
        gAsyncCmmdSend(i).CommandIndex = 1728

    End Sub

    Private Sub cmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpload.Click
        Dim i As Long = 0, strEndereco As String = ""

        If (gintOnLineStatus And 1) = 0 Then Exit Sub
        Dim intID As Integer = 0
        Dim strNome As String = ""
        Call Sub_GetIDandNomeEqui(intID, strNome)
        i = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(i)
        strEndereco = Chr(gbytID) & Chr(3) & vbNullChar & vbNullChar & vbNullChar & Chr(1)
        gAsyncCmmdSend(i).Buffer = strEndereco
        gAsyncCmmdSend(i).TimeOut = 1000
        gAsyncCmmdSend(i).CommandIndex = 1729

    End Sub
End Class
