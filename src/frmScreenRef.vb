' Shows a widget window inside the main MDI form. On load it passes a relative file name to the
' widget's property writer. On click it asks the widget for the selected object, and if that
' object is a meter it stores the meter's device name in a global. A right mouse click also shows
' the screen's context menu at the pointer.
Option Compare Text
Option Explicit On

Imports GraphicsServer.GSNet
Imports GraphicsServer.GSNet.Widgets.Thermometer

Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Resolvers

Public Class frmScreenRef


    Private Sub frmScreenRef_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim strWidgetFileName As String
        strWidgetFileName = "Meter.xml"

        Me.VbWidgetWin1.Widget.WriteAllWidgetProperties(strWidgetFileName)
    End Sub

    Private Sub VbWidgetWin1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VbWidgetWin1.Click
        Dim oData As Object

        ' sender is typed Object, so Widget and GetSelectedObject are resolved late, at run time.
        oData = sender.Widget.GetSelectedObject()
        If Not IsNothing(oData) Then
            ' Only the Meter branch stores anything; the other branches only cast, so the global
            ' keeps its previous value.
            Select Case oData.GetDeviceType()
                Case Widgets.DeviceType.Meter
                    Dim MyMeter As Widgets.Meter = CType(oData, Widgets.Meter)
                    gstrCopyTelaControl = MyMeter.DeviceName
                Case Widgets.DeviceType.Gauge
                    Dim MyGauge As Widgets.Gauge = CType(oData, Widgets.Gauge)
                Case Widgets.DeviceType.Slider
                    Dim MySlider As Widgets.Slider = CType(oData, Widgets.Slider)
                Case Widgets.DeviceType.StopLight
                    Dim MyStopLight As Widgets.StopLight = CType(oData, Widgets.StopLight)
            End Select
        End If
    End Sub

    Private Sub VbWidgetWin1_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VbWidgetWin1.Click
        Dim oData As Object
        Dim MousePoint As New Point

        oData = sender.Widget.GetSelectedObject()

        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' Both branches make every menu item visible.
            Sub_HabilitaDesabilitaMenuPopUp(True)
            Me.VbWidgetWin1.ContextMenuStrip = MnuScreen_Ref
            Me.VbWidgetWin1.ContextMenuStrip.Visible = True
            Me.VbWidgetWin1.ContextMenuStrip.Visible = True
            ' e.X and e.Y are relative to VbWidgetWin1, which matches the Show overload that takes
            ' this control as its anchor.
            MousePoint.X = e.X
            MousePoint.Y = e.Y

            Me.VbWidgetWin1.ContextMenuStrip.Show(Me.VbWidgetWin1, MousePoint)
        Else
            Sub_HabilitaDesabilitaMenuPopUp(True)
        End If
    End Sub

    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pblnControl As Boolean)
        Dim intI As Integer

        ' An empty menu skips the loop entirely.
        For intI = 0 To Me.MnuScreen_Ref.Items.Count - 1
            Me.MnuScreen_Ref.Items(intI).Visible = pblnControl
        Next

    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()

    End Sub

End Class
