Option Strict Off
Option Explicit On

Public Class frmWCC201_Dwl_Up

    Private Sub frmWCC201_Dwl_Up_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.txtAtualIDP1.Text = gtypCmdLook.intID
        Me.txtFirmwareVersion.Text = gtypCmdLook.strFirmwareVersion ' WCC201
        Me.txtAtualParidadeP1.Text = gstrParidade
        Me.txtAtualBaudRateP1.Text = gstrBaudRate

        ' Docking to the bottom and then undocking moves the form to the bottom edge of its parent
        ' while keeping its designed size. Docking also resizes the form, so the size is saved
        ' here and restored afterwards.
        Dim x As New Point(Me.Size)
        Dim Ptndock As Point

        Me.Dock = DockStyle.Bottom
        Ptndock = New Point(Me.Location.X, Me.Location.Y)

        Me.Dock = DockStyle.None                  'make sure the form gets docked to the correct area
        Me.Location = Ptndock
        Me.Size = x

        Dim intID As Integer = 0
        Dim strNomeEqui As String = ""

        Call Sub_GetIDandNomeEqui(intID, strNomeEqui)
        Me.Text = strNomeEqui + " comunicação"
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub


    ''' <summary>
    ''' Queues the download command only when bit 0 of gintOnLineStatus is set. Otherwise it does
    ''' nothing.
    ''' </summary>
    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        Dim intIndexCmmd As Long = 0

        ' Antes de mandar coloque o transmissor em modo de configuração
        If gintOnLineStatus And 1 Then      ' Transmissor conectado?

            ' Any open configuration is saved first. A failed save only shows a warning, and the
            ' command is still queued.
            If MGE_CheckIsFormOpened("frmWCC201_Config") Then
                frmWCC201_Config.Focus()
                Dim blnTemp As Boolean
                blnTemp = frmWCC201_Config.FunBlnSalvarConfigDB_WCC201()
                If blnTemp = False Then
                    MsgBox("Não foi possível salvar os dados da configuração.", vbCritical)
                End If


            End If

            Dim intID As Integer = 0
            Dim strNomeEqui As String = ""

            ' Construct command to change to config mode
            intIndexCmmd = UBound(gAsyncCmmdSend) + 1 ' Number of command to be sent
            ' Appends after the commands already waiting, so they keep their order.
            ReDim Preserve gAsyncCmmdSend(intIndexCmmd) ' Increase array size
            gAsyncCmmdSend(intIndexCmmd).Buffer = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1) 'to white box go back

            gAsyncCmmdSend(intIndexCmmd).TimeOut = 1000 ' limite de 1 sec para execução
            ' Upload sends the same buffer. Only this index tells the two commands apart.
            gAsyncCmmdSend(intIndexCmmd).CommandIndex = 1501 ' status change to 1, sucessful executed
        End If
    End Sub

    Private Sub cmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpload.Click
        Dim intIndexCmmd As Long = 0
        Dim strCmmdHead As String = ""

        ' Antes de mandar coloque o transmissor em modo de configuração
        If gintOnLineStatus And 1 Then      ' Transmissor conectado?
            Dim intID As Integer = 0
            Dim strNomeEqui As String = ""

            Call Sub_GetIDandNomeEqui(intID, strNomeEqui)

            intIndexCmmd = UBound(gAsyncCmmdSend) + 1 ' Number of command to be sent
            ReDim Preserve gAsyncCmmdSend(intIndexCmmd) ' Increase array size
            strCmmdHead = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1) 'to white box go back
            gAsyncCmmdSend(intIndexCmmd).Buffer = strCmmdHead
            gAsyncCmmdSend(intIndexCmmd).TimeOut = 1000 ' limite de 1 sec para execução
            gAsyncCmmdSend(intIndexCmmd).CommandIndex = 1502 ' status change to 1, sucessful executed


        End If
    End Sub
End Class
