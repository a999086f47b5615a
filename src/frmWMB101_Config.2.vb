' Form that shows a device's communication and status lamps and a display text. Callers push
' values in: receive and transmit flags, status integers for digital input, alarm and auto/manual,
' and a display index whose text MDBFunStr_GetValueDisplayWMB101 supplies. Each lamp is bulb 0 of
' the first StopLight in a widget's device list.
Imports System.Windows.Forms
Imports GraphicsServer.GSNet
Imports GraphicsServer.GSNet.Widgets
Imports GraphicsServer.GSNet.Charting
Imports VBChart.GSChart
Imports GraphicsServer.GSNet.Charting.VisualClasses

Public Class frmWMB101_Config

    Private Sub frmWMB101_Config_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Size is saved first because docking resizes the form.
        Dim mpntTamanhOld As New System.Drawing.Point(Size)

        ' Docking right briefly lets the layout place the form at the parent's right edge; that
        ' location is kept, then docking is released and the old size restored.
        Me.Dock = DockStyle.Right

        Dim mpntLocalOld As New Point(Me.Location.X, Me.Location.Y)

        Me.Dock = DockStyle.None

        Me.Location = mpntLocalOld
        Me.Size = mpntTamanhOld

    End Sub

    Public Sub New()
        InitializeComponent()
        ' The form becomes an MDI child of frmMain, so the parent is shown too.
        MDIParent = frmMain
        frmMain.Show()

    End Sub

    Public Sub LedsCommFrmWMB101_Config(ByVal pblnRxOk As Boolean, ByVal pblnTxOk As Boolean)

        Dim mobjRxBulb As Bulb
        Dim mobjTxBulb As Bulb

        ' The cast fails if a widget's first device is not a StopLight.
        mobjRxBulb = CType(VbWidgetRx.Widget.DeviceList.Item(0), StopLight).BulbList.GetBulb(0)
        mobjTxBulb = CType(VbWidgetTx.Widget.DeviceList.Item(0), StopLight).BulbList.GetBulb(0)

        mobjRxBulb.IsActive = pblnRxOk
        mobjTxBulb.IsActive = pblnTxOk
        ' Repaint so lamp changes appear at once.
        Me.Refresh()

    End Sub

    Public Sub Sub_AtualizaLedsStatus(ByVal pintVlrSED As Integer, ByVal pintVlrSRA As Integer, _
                                       ByVal pintSTA As Integer)

        Dim mintIDEqui As Integer = 0
        Dim mstrNomeEquip As String = ""

        Call Sub_GetIDandNomeEqui(mintIDEqui, mstrNomeEquip)

        Dim mobjEnDigBulb As Bulb
        Dim mobjSRABulb As Bulb
        Dim mobjSTABulb As Bulb

        mobjEnDigBulb = CType(VbWidgetEnDig.Widget.DeviceList.Item(0), StopLight).BulbList.GetBulb(0)   'DI
        mobjSRABulb = CType(VbWidgetAlarme.Widget.DeviceList.Item(0), StopLight).BulbList.GetBulb(0)    'Alarme
        mobjSTABulb = CType(VbWidgetAM.Widget.DeviceList.Item(0), StopLight).BulbList.GetBulb(0)        'Auto/Manual


        ' Any nonzero value lights the lamp, e.g. 5 or -1.
        If pintVlrSED = 0 Then
            mobjEnDigBulb.IsActive = False
        Else
            mobjEnDigBulb.IsActive = True
        End If

        If pintVlrSRA = 0 Then
            mobjSRABulb.IsActive = False
        Else
            mobjSRABulb.IsActive = True
        End If
        ' Only bit 0 counts: 6 gives 0 (off), 7 gives 1 (on). The result is always 0 or 1, so one
        ' case always matches.
        Select Case CByte(pintSTA And &H1)

            Case 1
                mobjSTABulb.IsActive = True
            Case 0
                mobjSTABulb.IsActive = False

        End Select

    End Sub

    Public Sub Sub_AtualizaDisplay(ByVal pintIndex As Integer)
        Dim mstrChar As String
        mstrChar = MDBFunStr_GetValueDisplayWMB101(pintIndex)
        Me.lblDisplay.Text = mstrChar
    End Sub

    Private Sub Knob1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Knob1_Turn(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


End Class
