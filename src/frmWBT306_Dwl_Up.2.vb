''' <summary>
''' Queues asynchronous device commands for download, upload and a communication-parameter read, and
''' shows the port status decoded from bits of gtypCmdLook.intStatus. Each command is queued only
''' while bit 0 of gintOnLineStatus is set. Each one is appended as a new entry at the end of the
''' shared gAsyncCmmdSend array. Download first commits any open grid edit in frmWBT306_Config and
''' saves that form's configuration, when it is open. Loading the form refreshes the status fields
''' and queues the parameter read (index 503). The constructor places the form inside frmMain and
''' applies the language strings.
''' </summary>
Public Class frmWBT306_Dwl_Up

    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        Dim lint2SendNewCommand As Long
        If (gintOnLineStatus And 1) <> 0 Then
            If MGE_CheckIsFormOpened("frmWBT306_Config") Then
                ' EndEdit commits a value still being typed, so the save below includes it.
                If frmWBT306_Config.dgViewLinXS.IsCurrentCellInEditMode Then
                    frmWBT306_Config.dgViewLinXS.EndEdit()
                End If
                If frmWBT306_Config.dgViewLinRS.IsCurrentCellInEditMode Then
                    frmWBT306_Config.dgViewLinRS.EndEdit()
                End If
                ' A failed save raises a message and no download command is queued.
                If frmWBT306_Config.FunBlnSalvarConfigDB_WBT306() = False Then
                    MsgBox(GetStrings(571 + gintLanguage), MsgBoxStyle.Critical)
                    Exit Sub
                End If
            End If

            ' If the array's upper bound is 2, the new index is 3, and ReDim Preserve keeps
            ' entries 0 to 2.
            lint2SendNewCommand = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lint2SendNewCommand)
            ' Download and upload send the same buffer and differ only in CommandIndex, 501 here
            ' against 502.
            gAsyncCmmdSend(lint2SendNewCommand).Buffer = Chr(gbytID) + Chr(3) + vbNullChar + vbNullChar + vbNullChar + Chr(1)
            gAsyncCmmdSend(lint2SendNewCommand).TimeOut = 1000
            gAsyncCmmdSend(lint2SendNewCommand).CommandIndex = 501
        End If
    End Sub
    Private Sub cmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpload.Click
        Dim lint2SendNewCommand As Long, lstrCommand As String = ""
        Dim lbytID As Integer, lstrNome As String = ""

        If (gintOnLineStatus And 1) <> 0 Then
            Call Sub_GetIDandNomeEqui(lbytID, lstrNome)

            ' This grows the queue by one slot in the same way as the download handler.
            lint2SendNewCommand = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lint2SendNewCommand)

            lstrCommand = Chr(gbytID) + Chr(3) + vbNullChar + vbNullChar + vbNullChar + Chr(1)
            gAsyncCmmdSend(lint2SendNewCommand).Buffer = lstrCommand
            gAsyncCmmdSend(lint2SendNewCommand).TimeOut = 1000
            gAsyncCmmdSend(lint2SendNewCommand).CommandIndex = 502
            gblnStopCyclicRead = False
            gblnIsCyclic = False
        End If
    End Sub

    Private Sub frmWBT306_Dwl_Up_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call Sub_UpdateStatusComm()
        Call SubCmdAssynLerPrmComm()
    End Sub
    Public Sub Sub_UpdateStatusComm()
        ' Bit 0 shows the port as 1 or 2, so status 0 displays "1" and status 1 displays "2".
        txtPortaConec.Text = CStr((gtypCmdLook.intStatus And 1) + 1)

        ' When bit 1 is set, "Default" is shown.
        If (gtypCmdLook.intStatus And 2) = 0 Then
            txtStatusPorta.Text = "Normal"
        Else
            txtStatusPorta.Text = "Default"
        End If

        ' Bit 2 is scaled down to 0 or 1 and then offset, so status 4 displays "2" and status 3
        ' displays "1".
        txtUltimaEscrita.Text = CStr((gtypCmdLook.intStatus And 4) \ 4 + 1)
    End Sub
    Public Sub SubCmdAssynLerPrmComm()
        Dim lint2SendNewCommand As Long
        Dim lstrCommand As String = ""
        If (gintOnLineStatus And 1) <> 0 Then
            lint2SendNewCommand = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lint2SendNewCommand)

            ' This entry's buffer is empty, so only CommandIndex 503 identifies it.
            lstrCommand = String.Empty
            gAsyncCmmdSend(lint2SendNewCommand).Buffer = lstrCommand
            gAsyncCmmdSend(lint2SendNewCommand).TimeOut = 1000
            gAsyncCmmdSend(lint2SendNewCommand).CommandIndex = 503
        End If
    End Sub
    Public Sub sub_UpdateLanguage_frmWBT306_Dwl_Up()
        ' An exception here is caught and dropped, so any captions after the failing one keep
        ' their previous text.
        Try
            ' Each caption is read at its base string number plus the gintLanguage offset.
            Me.Text = GetStrings(5 + gintLanguage)
            cmdDownload.Text = GetStrings(85 + gintLanguage)
            cmdUpload.Text = GetStrings(86 + gintLanguage)

            gbComm.Text = GetStrings(402 + gintLanguage)
            lblPortaConec.Text = GetStrings(403 + gintLanguage)

            lblStatusPorta.Text = GetStrings(404 + gintLanguage)
            lblPortaUltEscrita.Text = GetStrings(405 + gintLanguage)

            ' Both parameter group boxes share string 406 and are told apart by the " 1" and " 2"
            ' suffix.
            gbPrmAtuaisP1.Text = GetStrings(406 + gintLanguage) + " 1"
            lblParP1.Text = GetStrings(322 + gintLanguage) + " :"
            lblDR1.Text = GetStrings(407 + gintLanguage)

            gbPrmAtuaisP2.Text = GetStrings(406 + gintLanguage) + " 2"
            lblParP2.Text = GetStrings(322 + gintLanguage) + " :"
            lblDR2.Text = GetStrings(407 + gintLanguage)
        Catch ex As Exception
        End Try
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MdiParent = frmMain
        frmMain.Show()

        sub_UpdateLanguage_frmWBT306_Dwl_Up()
    End Sub
End Class
