Option Explicit On

Public Class frmWTC211_Dwl_Up

    ''' <summary>
    ''' Bit of gintOnLineStatus that is set while the device is online.
    ''' </summary>
    Private Enum eOnLineState
        OnLine = 1
    End Enum

    ''' <summary>
    ''' Command indexes of the download and upload requests queued in gAsyncCmmdSend.
    ''' </summary>
    Private Enum eIndexCommand
        cteDWL_FIRMWARE_CMD = gcstAsyncOLDownloadOnlineWTC211
        cteDWL_FIRMWARE_POSTT_CMD = gcstAsyncOLSendUploadWTC211
    End Enum

    Private Sub frmWTC211_Dwl_Up_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'ID
        txtAtualIDP1.Text = CStr(gtypCmdLook.intID)

        'Versão firmware
        txtFirmwareVersion.Text = gtypCmdLook.strFirmwareVersion

        'Paridade P1
        txtAtualParidadeP1.Text = gstrParidade

        'Baud rate P1
        txtAtualBaudRateP1.Text = gstrBaudRate

        Dim oldSize As Point
        Dim oldPos As Point

        ' The size is taken before docking, because docking changes it.
        oldSize = New Point(Me.Size)

        ' Docking to the bottom moves the window to the bottom of the MDI client area and
        ' stretches it; the position is kept and the docking dropped.
        Me.Dock = DockStyle.Bottom

        oldPos = New Point(Me.Location.X, Me.Location.Y)

        Me.Dock = DockStyle.None

        Me.Location = oldPos
        ' The size is restored after undocking so only the position change remains.
        Me.Size = oldSize

    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub

    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click

        Dim lngNroCmds As Long

        lngNroCmds = 0

        ' Nothing is queued while offline.
        If (gintOnLineStatus And eOnLineState.OnLine) = 0 Then Exit Sub

        Dim ret As Boolean

        'Se a tela de configuração estiver aberta, salva a configuração antes do envio.
        If MGE_CheckIsFormOpened("frmWTC211_Config") Then

            frmWTC211_Config.Focus()

            ' A failed save shows a message and the download command is not queued.
            ret = frmWTC211_Config.FunBlnSalvarConfigDB_WTC211()

            If ret = False Then
                MsgBox("Não foi possível salvar os dados da configuração.", MsgBoxStyle.Critical)
                Exit Sub
            End If
        End If

        Dim intParTam As Integer
        Dim strHexStr As String

        intParTam = 0
        strHexStr = ""

        'buffer de envio de dados
        lngNroCmds = UBound(gAsyncCmmdSend) + 1
        ' ReDim Preserve adds one slot at the end, so commands already queued stay in order ahead
        ' of this one.
        ReDim Preserve gAsyncCmmdSend(lngNroCmds)

        'id remoto, função, N.º bytes dados MSB, N.º bytes dados LSB, dado, dado
        gAsyncCmmdSend(lngNroCmds).Buffer = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)

        gAsyncCmmdSend(lngNroCmds).TimeOut = 1000  'valor fixado por teste     
        gAsyncCmmdSend(lngNroCmds).CommandIndex = eIndexCommand.cteDWL_FIRMWARE_CMD
    End Sub

    Private Sub cmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpload.Click

        Dim lngNroCmds As Long
        Dim intIDremoto As Integer
        Dim strNomeRemota As String
        Dim strHexStr As String

        lngNroCmds = 0
        intIDremoto = 0
        strNomeRemota = ""
        strHexStr = ""

        If (gintOnLineStatus And eOnLineState.OnLine) = 0 Then Exit Sub

        'Get ID e nome equipamento
        Sub_GetIDandNomeEqui(intIDremoto, strNomeRemota)

        'buffer de envio de dados
        lngNroCmds = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngNroCmds)
        'id remoto, função, N.º bytes dados MSB, N.º bytes dados LSB, dado, dado
        strHexStr = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)
        gAsyncCmmdSend(lngNroCmds).Buffer = strHexStr

        gAsyncCmmdSend(lngNroCmds).TimeOut = 1000  'valor fixado por teste     
        ' The frame is the same as for download; only the command index tells the two apart.
        gAsyncCmmdSend(lngNroCmds).CommandIndex = eIndexCommand.cteDWL_FIRMWARE_POSTT_CMD
    End Sub


End Class
