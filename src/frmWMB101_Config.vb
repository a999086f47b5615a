''' <summary>
''' Shows a device's communication and status lamps and a formatted reading in a child window of
''' frmMain. The constructor attaches the form to frmMain, and the Load handler moves it to the
''' parent's right edge while keeping its designed size. Other code then updates the display through
''' the public methods, which set lamps or the label text.
''' </summary>
Public Class frmWMB101_Config

    Private Sub frmWMB101_Config_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Keeps the designed size, because docking to the right stretches the form to the parent's
        ' full height.
        Dim TamanhoInicial As New Drawing.Point(Me.Size)

        Me.Dock = DockStyle.Right

        'Renteca o Formulário para não ficar totalment junto a direita da janela do Sistema

        Dim NewLocation As New Drawing.Point(Me.Location.X, Me.Location.Y)

        'Permite o redimension
        Me.Dock = DockStyle.None

        ' Docking only moved the form to the right edge, so after undocking the captured location
        ' is set back and the form stays there.
        Me.Location = NewLocation
        Me.Size = TamanhoInicial


    End Sub

    Public Sub New()

        ' Esta chamada é exigida pelo Windows Form Designer.
        InitializeComponent()

        ' Adicione quaisquer inicializações após a chamada InitializeComponent().
        Me.MdiParent = frmMain

        ' Setting MdiParent requires frmMain to be an MDI container, and showing frmMain makes the
        ' parent visible to host this form.
        frmMain.Show()

    End Sub

    Public Sub LedsCommFrmWMB101_Config(ByVal pblnRxOk As Boolean, ByVal pblnTxOk As Boolean)
        '------------------------------------------------------------
        '   Visualização na Interface do Status de Comunicação
        '------------------------------------------------------------
        Dim Widget_Rx As GraphicsServer.GSNet.Widgets.StopLight = Me.VbWidgetRx.Widget.DeviceList(0)
        ' Only the first bulb of each widget's first stop light is used as the lamp.
        Dim Bulb_Rx As GraphicsServer.GSNet.Widgets.Bulb = Widget_Rx.BulbList.GetBulb(0)

        Dim Widget_Tx As GraphicsServer.GSNet.Widgets.StopLight = Me.VbWidgetTx.Widget.DeviceList(0)
        Dim Bulb_Tx As GraphicsServer.GSNet.Widgets.Bulb = Widget_Tx.BulbList.GetBulb(0)

        Bulb_Rx.IsActive = pblnRxOk
        Bulb_Tx.IsActive = pblnTxOk

        ' Repaints at once so the lamp change shows without waiting for an idle paint.
        Me.Refresh()

    End Sub

    Public Sub Sub_AtualizaLedsStatus(ByVal pintVlrSED As Integer, ByVal pintVlrSRA As Integer, ByVal pintSTA As Integer)

        Dim Widget As GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb As GraphicsServer.GSNet.Widgets.Bulb
        Dim idEquipamento As Integer = 0
        Dim strNomeEquipamento As String = ""

        Mod_Comm.Sub_GetIDandNomeEqui(idEquipamento, strNomeEquipamento)


        Widget = Me.VbWidgetEnDig.Widget.DeviceList(0)
        Bulb = Widget.BulbList.GetBulb(0)

        Dim Widget_Alarme As GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb_Alarme As GraphicsServer.GSNet.Widgets.Bulb

        Widget_Alarme = Me.VbWidgetAlarme.Widget.DeviceList(0)
        Bulb_Alarme = Widget_Alarme.BulbList.GetBulb(0)

        Dim Widget_AM As GraphicsServer.GSNet.Widgets.StopLight
        Dim Bulb_AM As GraphicsServer.GSNet.Widgets.Bulb

        Widget_AM = Me.VbWidgetAM.Widget.DeviceList(0)
        Bulb_AM = Widget_AM.BulbList.GetBulb(0)

        'SED = Estado do 'pintVlrSED'
        If pintVlrSED = 0 Then
            ' Any nonzero value lights the lamp, so 2 or -1 count as on. The same holds for
            ' pintVlrSRA below.
            Bulb.IsActive = False
        Else
            Bulb.IsActive = True
        End If

        'SRA = Estado do 'pintVlrSRA
        If pintVlrSRA = 0 Then
            Bulb_Alarme.IsActive = False
        Else
            Bulb_Alarme.IsActive = True
        End If

        ' Only bit 0 drives this lamp: 5 masks to 1 and lights it, and 4 masks to 0 and turns it
        ' off.
        Dim intStatus As Byte = CByte(pintSTA And 1)

        If intStatus = 1 Then
            Bulb_AM.IsActive = True
        ElseIf intStatus = 0 Then
            Bulb_AM.IsActive = False
        End If

    End Sub

    Public Sub Sub_AtualizaDisplay(ByVal pintIndex As Integer)

        'Retorna valor Formatado para Display
        Dim strReadCorrentFormat As String = Mod_WMB101.MDBFunStr_GetValueDisplayWMB101(pintIndex)

        ' Mod_WMB101 does all the formatting for the index, and the label shows the returned
        ' string unchanged.
        Me.lblDisplay.Text = strReadCorrentFormat

    End Sub

    Private Sub Knob1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Knob1_Turn(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
