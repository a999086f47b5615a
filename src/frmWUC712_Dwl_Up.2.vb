''' <summary>
''' Queues asynchronous device commands by appending entries to the shared gAsyncCmmdSend array,
''' each with a buffer, a 1000 timeout and a command index: 1401 for download, 1402 for upload and
''' 1403 for reading the communication parameters. Each of the three queuing methods adds an entry
''' only when bit 0 of gintOnLineStatus is set. On load, the form fills its connection fields from
''' global values and then queues the parameter read. The constructor makes the form an MDI child of
''' frmMain and sets its texts from GetStrings.
''' </summary>
Public Class frmWUC712_Dwl_Up

    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        Dim lngArrayIdx As Long
        lngArrayIdx = 0
        If (gintOnLineStatus And 1) Then
            ' ReDim Preserve grows the array by one and keeps the earlier queued entries; for
            ' example, with an upper bound of 2 the new command goes into slot 3.
            lngArrayIdx = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngArrayIdx)

            ' The buffer is the device ID byte followed by the bytes 3, 0, 0, 0, 1, and the empty
            ' strings add nothing; these are the same bytes the upload command sends.
            gAsyncCmmdSend(lngArrayIdx).Buffer = Chr(gbytID) + _
                                                                "" + Chr(3) + "" + Chr(0) + "" + Chr(0) + "" + Chr(0) + "" + Chr(1)

            Mod_AtualizaDBCanalWUC712()

            gAsyncCmmdSend(lngArrayIdx).TimeOut = 1000

            gAsyncCmmdSend(lngArrayIdx).CommandIndex = 1401
        End If
    End Sub

    Private Sub cmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpload.Click
        Dim lngArrayIdx As Long
        Dim strComando As String

        lngArrayIdx = 0
        strComando = ""

        If (gintOnLineStatus And 1) Then
            Dim IDUsif As Integer
            Dim strNomeUsif As String
            IDUsif = 0
            strNomeUsif = ""
            Sub_GetIDandNomeEqui(IDUsif, strNomeUsif)

            lngArrayIdx = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngArrayIdx)

            strComando = CStr(Chr(gbytID)) + CStr(Chr(3)) + Chr(0) + Chr(0) + Chr(0) + Chr(1)

            gAsyncCmmdSend(lngArrayIdx).Buffer = strComando
            gAsyncCmmdSend(lngArrayIdx).TimeOut = 1000
            gAsyncCmmdSend(lngArrayIdx).CommandIndex = 1402

            gblnStopCyclicRead = False
            gblnIsCyclic = False

        End If
    End Sub


    Private Sub frmWUC712_Dwl_Up_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Sub_UpdateStatusCommETH()
        Call SubCmdAssynLerPrmComm()
    End Sub


    Public Sub Sub_UpdateStatusCommETH()
        If gbytTipoConexao = 2 Then
            txtIPAddress.Text = gstrIPAddress
            txtMask.Text = gstrMask
            txtMacAddress.Text = gstrMac
            txtGateway.Text = gstrGateway

            lblTipoComm.Text = "ETHERNET"

        Else
            txtIPAddress.Text = "0.0.0.0"
            txtMask.Text = "0.0.0.0"
            txtMacAddress.Text = "0.0.0.0"
            txtGateway.Text = "0.0.0.0"

            lblTipoComm.Text = "SERIAL"
        End If
    End Sub

#Region "Leitura Assincrona dos Parâmetros de Comunicação"

    Public Sub SubCmdAssynLerPrmComm()
        Dim lngArrayIdx As Long
        Dim strComando As String


        'Monta o comando de Leitura da Porta 2
        If (gintOnLineStatus And 1) Then
            lngArrayIdx = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngArrayIdx)
            ' The buffer is empty, so only CommandIndex 1403 identifies this command in the queue.
            strComando = String.Empty

            gAsyncCmmdSend(lngArrayIdx).Buffer = strComando
            gAsyncCmmdSend(lngArrayIdx).TimeOut = 1000
            gAsyncCmmdSend(lngArrayIdx).CommandIndex = 1403
        End If

    End Sub
#End Region


#Region "Atualiza idiomas"
    Public Sub sub_UpdateLanguage_frmWUC712_Dwl_Up()
        ' Each text is looked up at a fixed base index plus the gintLanguage offset; for example,
        ' the caption uses base 5.
        Me.Text = GetStrings(5 + gintLanguage)
        cmdDownload.Text = GetStrings(85 + gintLanguage)
        cmdUpload.Text = GetStrings(86 + gintLanguage)

        lblParP2.Text = GetStrings(322 + gintLanguage) + " :"
        lblDR2.Text = GetStrings(407 + gintLanguage)
    End Sub
#End Region

    Sub New()

        ' Chamada requerida pelo Windows Forms Designer.
        InitializeComponent()
        ' Adicione qualquer inicialização depois da chamada InitializeComponent().
        MdiParent = My.Forms.frmMain
        ' frmMain is shown before the language texts are applied, and the texts are set only here
        ' at construction.
        My.Forms.frmMain.Show()
        sub_UpdateLanguage_frmWUC712_Dwl_Up()
    End Sub
End Class
