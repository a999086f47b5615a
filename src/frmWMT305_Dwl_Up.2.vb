Public Class frmWMT305_Dwl_Up

    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        'Botão que chama a rotina de download de todos os parametros
        Dim lngCmdCount As Long = 0

        ' Only bit 0 of gintOnLineStatus is tested; when it is clear the click queues nothing and
        ' shows nothing.
        If (gintOnLineStatus And 1) Then

            'verifica se o form frmWMT305_Config está aberto, se estiver, salva a configuração
            If MGE_CheckIsFormOpened("frmWMT305_Config") = True Then
                If frmWMT305_Config.dgViewLinDefasagem_RF1.IsCurrentCellInEditMode Then 'tinha um volatil aqui, tava atrapalhando a conexão
                    ' EndEdit commits the value still being typed in the cell.
                    frmWMT305_Config.dgViewLinDefasagem_RF1.EndEdit()
                End If

                If frmWMT305_Config.dgViewAtenuacao_RF1.IsCurrentCellInEditMode Then 'tinha um volatil aqui, tava atrapalhando a conexão
                    frmWMT305_Config.dgViewAtenuacao_RF1.EndEdit()
                End If

                If frmWMT305_Config.dgViewLinDefasagem_RF2.IsCurrentCellInEditMode Then
                    frmWMT305_Config.dgViewLinDefasagem_RF2.EndEdit()
                End If

                If frmWMT305_Config.dgViewAtenuacao_RF2.IsCurrentCellInEditMode Then
                    frmWMT305_Config.dgViewAtenuacao_RF2.EndEdit()
                End If

                If frmWMT305_Config.FunBlnSalvarConfigDB_WMT305() = False Then
                    ' A failed save is reported and the download command is not queued.
                    MsgBox(GetStrings(571 + gintLanguage), MsgBoxStyle.Critical)
                    Exit Sub
                End If
            End If

            ' Appends one slot after the current last index, so gAsyncCmmdSend must already be
            ' dimensioned or UBound throws.
            lngCmdCount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmdCount)

            ' Six-byte frame with no CRC; upload sends the same bytes, so only CommandIndex tells
            ' the two apart.
            gAsyncCmmdSend(lngCmdCount).Buffer = Chr(gbytID) & Chr(&H3) & Chr(&H0) & Chr(&H0) & Chr(&H0) & Chr(&H1)
            gAsyncCmmdSend(lngCmdCount).TimeOut = 1000
            gAsyncCmmdSend(lngCmdCount).CommandIndex = 1902
        End If

    End Sub

    Private Sub cmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpload.Click
        'Botão que chama a rotina de upload de todos os parametros
        Dim lngCmdCount As Long = 0
        Dim strPRMSEND As String = "" 'Envio sem CRC

        If (gintOnLineStatus And 1) Then
            Dim strNomeEqui As String = ""
            Dim intID As Integer = 0
            Call Sub_GetIDandNomeEqui(intID, strNomeEqui)
            lngCmdCount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmdCount)
            strPRMSEND = Chr(gbytID) & Chr(&H3) & Chr(&H0) & Chr(&H0) & Chr(&H0) & Chr(&H1)

            gAsyncCmmdSend(lngCmdCount).Buffer = strPRMSEND
            gAsyncCmmdSend(lngCmdCount).TimeOut = 1000
            gAsyncCmmdSend(lngCmdCount).CommandIndex = 1909 'melhor fazer  a leitura fora das telas

            gblnStopCyclicRead = False
            gblnIsCyclic = False
        End If

    End Sub

    Private Sub frmWMT305_Dwl_Up_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim pSize As Point
        Dim pLoc As Point
        Dim strNomeEqui As String = ""
        Dim intID As Integer = 0

        txtAtualIDP1.Text = gtypCmdLook.intID
        txtFirmwareVersion.Text = gtypCmdLook.strFirmwareVersion
        txtAtualParidadeP1.Text = gstrParidade
        txtAtualBaudRateP1.Text = gstrBaudRate

        'Tricky trick to force a full FormLayout
        pSize = New Point(Me.Size)


        ' Docking moves the form to the bottom edge; that position is captured before undocking.
        Me.Dock = DockStyle.Bottom
        pLoc = New Point(Me.Location.X, Me.Location.Y)
        Me.Dock = DockStyle.None

        Me.Location = pLoc
        ' Size was read before docking, so the width stretched by Dock is undone.
        Me.Size = pSize

        Call Sub_GetIDandNomeEqui(intID, strNomeEqui)
        ' Overrides the title set by sub_UpdateLanguage_frmWMT305_Dwl_Up in New.
        Me.Text = strNomeEqui & " comunicação"

    End Sub


    Public Sub SubCmdAssynLerPrmComm()
        Dim lngCmdCount As Long = 0
        Dim strPRMSEND As String = ""
        If (gintOnLineStatus And 1) Then
            lngCmdCount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCmdCount)
            strPRMSEND = String.Empty
            ' Command 1908 is queued with an empty buffer.
            gAsyncCmmdSend(lngCmdCount).Buffer = strPRMSEND
            gAsyncCmmdSend(lngCmdCount).TimeOut = 1000
            gAsyncCmmdSend(lngCmdCount).CommandIndex = 1908
        End If
    End Sub
    Public Sub sub_UpdateLanguage_frmWMT305_Dwl_Up()
        ' Any lookup failure is swallowed, leaving the designer texts in place.
        Try
            Me.Text = GetStrings(5 + gintLanguage)
            cmdDownload.Text = GetStrings(85 + gintLanguage)
            cmdUpload.Text = GetStrings(86 + gintLanguage)
            gbPrmAtuaisP1.Text = GetStrings(406 + gintLanguage) & " 1"
            lblParP1.Text = GetStrings(322 + gintLanguage) & " :"
        Catch ex As Exception
            'Do nothing
        End Try
    End Sub
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()
        sub_UpdateLanguage_frmWMT305_Dwl_Up()
    End Sub
End Class
