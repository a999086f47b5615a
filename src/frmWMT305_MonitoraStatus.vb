Option Compare Text

Public Class frmWMT305_MonitoraStatus

    Private Sub frmWMT305_MonitoraStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim intIDEquip As Integer = 0
        Dim strNamEquip As String = ""

        Call Sub_GetIDandNomeEqui(intIDEquip, strNamEquip)
        Text = strNamEquip + " Status"
        ' Modelos 36 e 37 não têm data logger.
        gbDataLogger.Visible = Not (intIDEquip = 36 Or intIDEquip = 37)
        Call funblnUpdateStatusALarm()
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        MdiParent = My.Forms.frmMain
        My.Forms.frmMain.Show()
    End Sub

    ''' <summary>
    ''' Lê SALAR/SGERA e CLOG da tabela _Modbus. False se a leitura falhar; as luzes ficam como estavam.
    ''' </summary>
    Public Function funblnUpdateStatusALarm() As Boolean
        Dim lintVlrSRF As Integer = 0
        Dim lintVlrSALAR As Integer = 0
        Dim lintVlrSSINT As Integer = 0
        Dim lintVlrSGERA As Integer = 0
        Dim lintVlrCLOG As Integer = 0

        Try
            If Not funbln_GetStatusAlarm_WMT305(lintVlrSRF, lintVlrSALAR, lintVlrSSINT, lintVlrSGERA) Then Return False
            'SALAR - bit 0 alarme 1, bit 1 alarme 2; SGERA - bit 3 autolimpeza ligada
            AtualizaLed(picAlarme1, (lintVlrSALAR And 1) = 1)
            AtualizaLed(picAlarme2, (lintVlrSALAR And 2) = 2)
            AtualizaLed(picAutoLimpante, (lintVlrSGERA And 8) = 8)

            If gbDataLogger.Visible And funbln_GetStatusDataLogger_WMT305(lintVlrCLOG) Then
                'CLOG - bit 0 leitura ligada, bit 1 FIFO habilitado
                AtualizaLed(picDataLogger, (lintVlrCLOG And 1) = 1)
                lblDataLogger.Text = IIf((lintVlrCLOG And 1) = 1, "Status: Ligado", "Status: desligado")
                AtualizaLed(picFifo, (lintVlrCLOG And 2) = 2)
                lblFifo.Text = IIf((lintVlrCLOG And 2) = 2, "Status: Fifo habilitado", "Status: Fifo desabilitado")
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub AtualizaLed(ByVal ppicLed As PictureBox, ByVal pblnLigado As Boolean)
        ppicLed.BackColor = IIf(pblnLigado, Color.Lime, SystemColors.Control)
    End Sub

    Private Sub cmdFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFechar.Click
        Me.Close()
    End Sub

End Class
