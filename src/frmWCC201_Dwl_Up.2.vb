''' <summary>
''' Form that shows the connected device's current ID, firmware version, parity and baud rate, and
''' queues download and upload commands for it. Each button adds one entry to the end of the global
''' gAsyncCmmdSend array, carrying the same six-character buffer (gbytID, then 3, 0, 0, 0, 1) and a
''' timeout of 1000. The two commands differ only in their command index: 1501 for download and 1502
''' for upload. Download first asks an open configuration form to save its data.
''' </summary>
Public Class frmWCC201_Dwl_Up

    Private Sub frmWCC201_Dwl_Up_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtAtualIDP1.Text = gtypCmdLook.intID
        txtFirmwareVersion.Text = gtypCmdLook.strFirmwareVersion
        txtAtualParidadeP1.Text = gstrParidade
        txtAtualBaudRateP1.Text = gstrBaudRate
        Dim dim_size As Point = New Point(Me.Size)

        'Altera o tamanho da Janela para acompanhar o MDI se existir
        Me.Dock = DockStyle.Bottom

        ' Docking to the bottom moves the form, and this keeps that position. Undocking and
        ' restoring dim_size then bring back the form's own size.
        Dim original_location As New Point(Me.Location.X, Me.Location.Y)
        Me.Dock = DockStyle.None
        Me.Location = original_location
        Me.Size = dim_size

        Dim var_intID As Integer
        Dim var_strNome As String = ""
        mod_comm.Sub_GetIDandNomeEqui(var_intID, var_strNome)
        Me.Text = var_strNome & " comunicação"
    End Sub

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain

        frmMain.Show()

    End Sub

    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        Dim lCntInd As Long
        ' Only bit 0 is tested. A status of 3 queues the command, while 2 does nothing.
        If gintOnLineStatus And 1 Then
            'Salva configuração
            If MGE_CheckIsFormOpened("frmWCC201_Config") Then
                frmWCC201_Config.Focus()
                ' A failed save only shows a message, and the download is still queued.
                If Not frmWCC201_Config.FunBlnSalvarConfigDB_WCC201() Then
                    MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)
                End If
            End If

            'Download
            lCntInd = UBound(gAsyncCmmdSend) + 1
            ' Preserve keeps entries already queued. If UBound is 4, the new entry goes at index
            ' 5.
            ReDim Preserve gAsyncCmmdSend(lCntInd)
            gAsyncCmmdSend(lCntInd).Buffer = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            gAsyncCmmdSend(lCntInd).TimeOut = 1000
            gAsyncCmmdSend(lCntInd).CommandIndex = 1501
        End If
    End Sub

    Private Sub cmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpload.Click
        Dim lCntInd As Long
        Dim strBuffer As String = ""

        If gintOnLineStatus And 1 Then
            Dim var_intID As Integer
            Dim var_strNome As String = ""
            mod_comm.Sub_GetIDandNomeEqui(var_intID, var_strNome)

            lCntInd = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lCntInd)

            strBuffer = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)

            gAsyncCmmdSend(lCntInd).Buffer = strBuffer
            gAsyncCmmdSend(lCntInd).TimeOut = 1000
            gAsyncCmmdSend(lCntInd).CommandIndex = 1502
        End If
    End Sub
End Class
