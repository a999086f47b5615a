''' <summary>
''' Lets the user queue a download or an upload command on the shared gAsyncCmmdSend array while the
''' online status flag is set. Both click handlers append one entry with the same six-character
''' buffer and a 1000 timeout, and differ only in CommandIndex. Download first saves any open
''' frmWMB101_ConfigR configuration and queues nothing if the save fails. On load, the form shows
''' the current online parameters and fixes its own position.
''' </summary>
Public Class frmWMB101_Dwl_Up
    Private Sub cmdDownload_Click(sender As Object, e As EventArgs) Handles cmdDownload.Click
        Dim lngNumberUpperBound As Long = 0

        ' Only the lowest bit is tested, so any odd gintOnLineStatus value lets the command be
        ' queued.
        If gintOnLineStatus And 1 Then
            Dim intNumAccess As Integer
            Dim strNomeEquip As String
            Dim blnSalvo As Boolean

            If MGE_CheckIsFormOpened("frmWMB101_ConfigR") Then
                blnSalvo = frmWMB101_ConfigR.FunBlnSalvarConfigDB_WMB101()
                frmWMB101_ConfigR.FunBlnUpdateControlsWMB101()
                frmWMB101_ConfigR.Show()
                ' The form is shown again before this check, but the command is queued only after
                ' a successful save.
                If blnSalvo = False Then
                    MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)
                    Exit Sub

                End If
            End If

            intNumAccess = 0
            strNomeEquip = ""

            'Preparing new message
            lngNumberUpperBound = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngNumberUpperBound)
            gAsyncCmmdSend(lngNumberUpperBound).Buffer = _
                          Chr(gbytID) & Chr(3) _
                        & Chr(0) _
                        & Chr(0) _
                        & Chr(0) & Chr(1)

            gAsyncCmmdSend(lngNumberUpperBound).TimeOut = 1000
            ' 200 marks the download, while upload queues the identical buffer as 201.
            gAsyncCmmdSend(lngNumberUpperBound).CommandIndex = 200
        End If
    End Sub

    Private Sub frmWMB101_Dwl_Up_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Updating on-line parameters
        Me.txtAtualIDP1.Text = gtypCmdLook.intID
        Me.txtFirmwareVersion.Text = gtypCmdLook.strFirmwareVersion
        Me.txtAtualParidadeP1.Text = gstrParidade
        Me.txtAtualBaudRateP1.Text = gstrBaudRate

        Dim objSize As Drawing.Point
        Dim objLocation As Drawing.Point
        objSize = New Drawing.Point(Me.Size)
        ' Docking at the bottom moves the form. Its location is read there, and then the form is
        ' undocked and restored to the size it had before docking.
        Me.Dock = DockStyle.Bottom
        objLocation = New Drawing.Point(Me.Location.X, Me.Location.Y)
        Me.Dock = DockStyle.None
        Me.Location = objLocation
        Me.Size = objSize
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub

    Private Sub cmdUpload_Click(sender As Object, e As EventArgs) Handles cmdUpload.Click
        Dim lngNumberUpperBound As Long = 0
        Dim strSendMessage As String = ""

        If gintOnLineStatus And 1 Then
            Dim intNumAccess As Int32 = 0
            Dim strEquipName As String = ""

            Sub_GetIDandNomeEqui(intNumAccess, strEquipName)

            'Preparing new message
            lngNumberUpperBound = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngNumberUpperBound)

            strSendMessage = Chr(gbytID) & Chr(3) _
                            & Chr(0) _
                            & Chr(0) _
                            & Chr(0) & Chr(1)
            gAsyncCmmdSend(lngNumberUpperBound).Buffer = strSendMessage
            gAsyncCmmdSend(lngNumberUpperBound).TimeOut = 1000
            gAsyncCmmdSend(lngNumberUpperBound).CommandIndex = 201
        End If
    End Sub
End Class
