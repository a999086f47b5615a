Imports VB = Microsoft.VisualBasic
Public Class frmWUC401_Dwl_Up
    ''' <summary>
    ''' Docking to the bottom and then undocking leaves the form floating at the bottom edge of the
    ''' MDI parent, with its original size.
    ''' </summary>
    Private Sub frmWUC401_Dwl_Up_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtAtualIDP1.Text = gtypCmdLook.intID
        txtFirmwareVersion.Text = gtypCmdLook.strFirmwareVersion
        txtAtualParidadeP1.Text = gstrParidade
        txtAtualBaudRateP1.Text = gstrBaudRate

        Dim typOldSize As Point
        Dim typOldLocationFree As Point

        ' The size is captured before docking because DockStyle.Bottom stretches the form across
        ' the parent's client area; it is put back once the form floats again.
        typOldSize = New Point(Me.Size)

        'Change to attached to bottom mode to get correct coordinates
        Me.Dock = DockStyle.Bottom
        'Store the new coordinates
        typOldLocationFree = New Point(Me.Location.X, Me.Location.Y)
        'Restore the free mode
        Me.Dock = DockStyle.None
        'Set the floating location
        Me.Location = typOldLocationFree
        'Restore the old size
        Me.Size = typOldSize
    End Sub

    Public Sub New()
        InitializeComponent()
        ' The MDI parent is set here, before Load runs, so the docking in Load places the form
        ' inside frmMain.
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub


    ''' <summary>
    ''' Nothing is queued unless bit 0 of gintOnLineStatus is set. A failed save only shows a
    ''' message, and the download command is still queued.
    ''' </summary>
    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        ' gAsyncCmmdSend must already be allocated, since UBound throws on an unallocated array.
        ' Each click appends one entry at the end.
        Dim lngBufferIndex As Long = 0

        'Check if supervisory 
        If (gintOnLineStatus And 1) Then
            'Check if Config form is modified
            If MGE_CheckIsFormOpened("frmWUC401_Config") Then
                'Save current configurations on config form on the database
                If Not frmWUC401_Config.FunBlnSalvarConfigDB_WUC401() Then
                    MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)
                    Exit Sub
                End If
            End If
            '-----------------------------------------------------------------------------------------
            'To configure de Commands
            '-----------------------------------------------------------------------------------------
            Dim intSlaveId As Integer = 0
            Dim strSlaveName As String = ""
            '-----------------------------------------------------------------------------------------
            'Compose the structure buffer Asynchronic              
            '-----------------------------------------------------------------------------------------
            lngBufferIndex = UBound(gAsyncCmmdSend) + 1
            'Resize Array(ReDin Preservando Conteudo)
            ReDim Preserve gAsyncCmmdSend(lngBufferIndex)
            'Buffer
            gAsyncCmmdSend(lngBufferIndex).Buffer = Chr(gbytID) & Chr(&H3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            'Time Out
            gAsyncCmmdSend(lngBufferIndex).TimeOut = 1000
            'Download Config   
            gAsyncCmmdSend(lngBufferIndex).CommandIndex = 301

        End If
    End Sub

    Private Sub cmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpload.Click
        Dim lngBufferIndex As Long = 0
        Dim strCommand As String = ""

        'Check if supervisory 
        If (gintOnLineStatus And 1) Then

            Dim intSlaveId As Integer = 0
            Dim strSlaveName As String = ""

            Call Sub_GetIDandNomeEqui(intSlaveId, strSlaveName)

            '-----------------------------------------------------------------------------------------
            'Compose the structure buffer Asynchronic              
            '-----------------------------------------------------------------------------------------
            lngBufferIndex = UBound(gAsyncCmmdSend) + 1

            'Resize Array(ReDin Preservando Conteudo)
            ReDim Preserve gAsyncCmmdSend(lngBufferIndex)

            ' This is the same six-byte frame as the download. The two commands differ only in
            ' CommandIndex, 302 here and 301 there.
            strCommand = Chr(gbytID) & Chr(&H3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
            'Buffer
            gAsyncCmmdSend(lngBufferIndex).Buffer = strCommand
            'Time Out
            gAsyncCmmdSend(lngBufferIndex).TimeOut = 1000
            'Upload Config
            gAsyncCmmdSend(lngBufferIndex).CommandIndex = 302
        End If

    End Sub
End Class
