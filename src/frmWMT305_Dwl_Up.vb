''' <summary>
''' Form that queues asynchronous device commands for download and upload and shows the current
''' communication parameters. Download, upload and the parameter read each add one entry to the
''' shared gAsyncCmmdSend array with ReDim Preserve and fill its Buffer, TimeOut and CommandIndex.
''' Nothing is queued unless the lowest bit of gintOnLineStatus is set. Download first commits
''' pending grid edits on an open frmWMT305_Config and saves that configuration, cancelling if the
''' save fails.
''' </summary>
Public Class frmWMT305_Dwl_Up

    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        Dim lngIndex As Long = 0
        ' This is a bitwise test of the lowest bit. For example, status 3 gives 1 and the command
        ' is queued, while status 2 gives 0 and nothing happens.
        If gintOnLineStatus And 1 Then
            If MGE_CheckIsFormOpened("frmWMT305_Config") = True Then
                'save cell before exit...
                If frmWMT305_Config.dgViewLinDefasagem_RF1.IsCurrentCellInEditMode = True Then
                    ' EndEdit commits the cell still being edited in each of the four grids, so
                    ' the save below includes the last typed value.
                    frmWMT305_Config.dgViewLinDefasagem_RF1.EndEdit()
                End If
                If frmWMT305_Config.dgViewAtenuacao_RF1.IsCurrentCellInEditMode = True Then
                    frmWMT305_Config.dgViewAtenuacao_RF1.EndEdit()
                End If
                If frmWMT305_Config.dgViewLinDefasagem_RF2.IsCurrentCellInEditMode = True Then
                    frmWMT305_Config.dgViewLinDefasagem_RF2.EndEdit()
                End If
                If frmWMT305_Config.dgViewAtenuacao_RF2.IsCurrentCellInEditMode = True Then
                    frmWMT305_Config.dgViewAtenuacao_RF2.EndEdit()
                End If

                ' If the save returns False, the routine shows a message and exits before adding
                ' anything to the queue.
                Dim rslt As Boolean = frmWMT305_Config.FunBlnSalvarConfigDB_WMT305
                If rslt = False Then
                    MsgBox(GetStrings(571 + gintLanguage) + " Download cancelado.", vbCritical)
                    Exit Sub
                End If
            End If

            Dim i As Integer = 0, strID As String = ""

            ' The new entry goes one past the current upper bound. With an upper bound of 4, the
            ' entry is written at index 5.
            lngIndex = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngIndex)

            ' The buffer is six characters: the device ID followed by 3, 0, 0, 0, 1. Upload queues
            ' the same buffer, and only CommandIndex (1902 here, 1909 there) tells them apart.
            gAsyncCmmdSend(lngIndex).Buffer = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = 1902
        End If
    End Sub

    Private Sub cmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpload.Click
        Dim lngUboundGAsync As Long = 0
        Dim strBuffer As String = ""
        If gintOnLineStatus And 1 Then
            Dim i As Integer = 0, y As String = ""
            Sub_GetIDandNomeEqui(i, y)
            lngUboundGAsync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngUboundGAsync)
            strBuffer = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            gAsyncCmmdSend(lngUboundGAsync).Buffer = strBuffer
            gAsyncCmmdSend(lngUboundGAsync).TimeOut = 1000
            gAsyncCmmdSend(lngUboundGAsync).CommandIndex = 1909

            gblnStopCyclicRead = False
            gblnIsCyclic = False

        End If
    End Sub

    Private Sub frmWMT305_Dwl_Up_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtAtualIDP1.Text = gtypCmdLook.intID

        txtFirmwareVersion.Text = gtypCmdLook.strFirmwareVersion

        txtAtualParidadeP1.Text = gstrParidade
        txtAtualBaudRateP1.Text = gstrBaudRate

        ' Docking to the bottom moves the form to the parent's bottom edge. The code then records
        ' that location, undocks, and restores the saved size, so the form sits at the bottom at
        ' its original size.
        Dim X As New System.Drawing.Point(Me.Size)
        Me.Dock = DockStyle.Bottom
        Dim y As New System.Drawing.Point(Me.Location.X, Me.Location.Y)
        Me.Dock = DockStyle.None
        Me.Location = y
        Me.Size = X
        Dim jj As Integer = 0, ii As String = ""
        Sub_GetIDandNomeEqui(jj, ii)
        ' The title uses the equipment name returned in ii.
        Me.Text = ii + " comunicação"
    End Sub


    Public Sub SubCmdAssynLerPrmComm()
        Dim lngIndex As Long = 0, strBuffer As String = ""

        '|||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||
        '||  CommandIndex=1908
        '|||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||||
        If gintOnLineStatus And 1 Then
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            strBuffer = String.Empty

            ' This command is queued with an empty buffer.
            gAsyncCmmdSend(lngIndex).Buffer = strBuffer
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = 1908

        End If
    End Sub

    Public Sub sub_UpdateLanguage_frmWMT305_Dwl_Up()
        Try
            ' Each string index is a base number plus the gintLanguage offset.
            Me.Text = GetStrings(5 + gintLanguage)

            cmdDownload.Text = GetStrings(85 + gintLanguage)
            cmdUpload.Text = GetStrings(86 + gintLanguage)
            gbPrmAtuaisP1.Text = GetStrings(406 + gintLanguage) + " 1"
            lblParP1.Text = GetStrings(322 + gintLanguage) & " :"

        Catch ex As Exception

        End Try
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()
        ' The caption set here is replaced in Load by the equipment-name title.
        sub_UpdateLanguage_frmWMT305_Dwl_Up()

    End Sub

End Class
