' Lets the user edit the minimum and maximum scale of five meter gauges on frmWUC401_MonitPot:
' current, voltage, active, reactive and apparent power. On load, each gauge's ScaleValueMin and
' ScaleValueMax are copied into a pair of numeric up-down controls. Clicking cmdAtualizar copies
' the pairs back onto the gauges and repaints that form. Both handlers first show the monitoring
' form if MGE_CheckIsFormOpened reports it closed, then reach its gauges through its default
' instance.
Option Explicit On
Imports System.Net.Sockets
Imports GraphicsServer


Public Class frmWUC401_AjustEscalaMeter

    Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDPotAtivaMax.ValueChanged

    End Sub

    ''' <summary>
    ''' Each gauge is the first device of its widget's DeviceList, cast to Meter. Min and max are
    ''' written as entered, with no check between them.
    ''' </summary>
    Private Sub cmdAtualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAtualizar.Click
        ' The monitoring form must be open and visible before its widgets are read or written.
        If MGE_CheckIsFormOpened("frmWUC401_MonitPot") = False Then frmWUC401_MonitPot.Show()

        With frmWUC401_MonitPot
            CType(.VbWidgetIac.Widget.DeviceList.GetDevice(0), GraphicsServer.GSNet.Widgets.Meter).ScaleValueMin = Convert.ToDouble(nUDCorrenteMin.Value)
            CType(.VbWidgetIac.Widget.DeviceList.GetDevice(0), GraphicsServer.GSNet.Widgets.Meter).ScaleValueMax = Convert.ToDouble(nUDCorrenteMax.Value)

            CType(.VbWidgetVac.Widget.DeviceList.GetDevice(0), GraphicsServer.GSNet.Widgets.Meter).ScaleValueMin = Convert.ToDouble(nUDTensaoMin.Value)
            CType(.VbWidgetVac.Widget.DeviceList.GetDevice(0), GraphicsServer.GSNet.Widgets.Meter).ScaleValueMax = Convert.ToDouble(nUDTensaoMax.Value)

            CType(.VbWidgetPAtiva.Widget.DeviceList.GetDevice(0), GraphicsServer.GSNet.Widgets.Meter).ScaleValueMin = Convert.ToDouble(nUDPotAtivaMin.Value)
            CType(.VbWidgetPAtiva.Widget.DeviceList.GetDevice(0), GraphicsServer.GSNet.Widgets.Meter).ScaleValueMax = Convert.ToDouble(nUDPotAtivaMax.Value)

            CType(.VbWidgetPReativa.Widget.DeviceList.GetDevice(0), GraphicsServer.GSNet.Widgets.Meter).ScaleValueMin = Convert.ToDouble(nUDPotReativaMin.Value)
            CType(.VbWidgetPReativa.Widget.DeviceList.GetDevice(0), GraphicsServer.GSNet.Widgets.Meter).ScaleValueMax = Convert.ToDouble(nUDPotReativaMax.Value)

            CType(.VbWidgetPAparente.Widget.DeviceList.GetDevice(0), GraphicsServer.GSNet.Widgets.Meter).ScaleValueMin = Convert.ToDouble(nUDPotAparenteMin.Value)
            CType(.VbWidgetPAparente.Widget.DeviceList.GetDevice(0), GraphicsServer.GSNet.Widgets.Meter).ScaleValueMax = Convert.ToDouble(nUDPotAparenteMax.Value)

            ' Repaints the monitoring form so the gauges redraw against their new scales.
            frmWUC401_MonitPot.Refresh()
        End With

    End Sub

    ''' <summary>
    ''' Fills the up-downs from the live gauge scales, so the form always opens showing the values
    ''' currently in use.
    ''' </summary>
    Private Sub frmWUC401_AjustEscalaMeter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If MGE_CheckIsFormOpened("frmWUC401_MonitPot") = False Then frmWUC401_MonitPot.Show()
        With frmWUC401_MonitPot
            ' NumericUpDown.Value throws if the assigned number lies outside the control's Minimum
            ' to Maximum range, so each control's range must cover the scale its gauge may already
            ' hold.
            nUDCorrenteMin.Value = CType(.VbWidgetIac.Widget.DeviceList.GetDevice(0), GraphicsServer.GSNet.Widgets.Meter).ScaleValueMin
            nUDCorrenteMax.Value = CType(.VbWidgetIac.Widget.DeviceList.GetDevice(0), GraphicsServer.GSNet.Widgets.Meter).ScaleValueMax

            nUDTensaoMin.Value = CType(.VbWidgetVac.Widget.DeviceList.GetDevice(0), GraphicsServer.GSNet.Widgets.Meter).ScaleValueMin
            nUDTensaoMax.Value = CType(.VbWidgetVac.Widget.DeviceList.GetDevice(0), GraphicsServer.GSNet.Widgets.Meter).ScaleValueMax

            nUDPotAtivaMin.Value = CType(.VbWidgetPAtiva.Widget.DeviceList.GetDevice(0), GraphicsServer.GSNet.Widgets.Meter).ScaleValueMin
            nUDPotAtivaMax.Value = CType(.VbWidgetPAtiva.Widget.DeviceList.GetDevice(0), GraphicsServer.GSNet.Widgets.Meter).ScaleValueMax

            nUDPotReativaMin.Value = CType(.VbWidgetPReativa.Widget.DeviceList.GetDevice(0), GraphicsServer.GSNet.Widgets.Meter).ScaleValueMin
            nUDPotReativaMax.Value = CType(.VbWidgetPReativa.Widget.DeviceList.GetDevice(0), GraphicsServer.GSNet.Widgets.Meter).ScaleValueMax

            nUDPotAparenteMin.Value = CType(.VbWidgetPAparente.Widget.DeviceList.GetDevice(0), GraphicsServer.GSNet.Widgets.Meter).ScaleValueMin
            nUDPotAparenteMax.Value = CType(.VbWidgetPAparente.Widget.DeviceList.GetDevice(0), GraphicsServer.GSNet.Widgets.Meter).ScaleValueMax
        End With
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub

    ''' <summary>
    ''' Closes only this form; the monitoring form stays open with whatever scales were last
    ''' applied.
    ''' </summary>
    Private Sub cmdFechar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFechar.Click
        Me.Close()
    End Sub
End Class
