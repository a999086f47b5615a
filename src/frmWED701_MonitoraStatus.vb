Option Compare Text
' frmWED701_MonitoraStatus: status of the WED701 data logger's four acquisition rules, written
' from its callers (frmWED701_Explorer's alarm node, frmMain's timer and WED701 status worker).
Imports GraphicsServer.GSNet.Widgets
Public Class frmWED701_MonitoraStatus

    Private Sub frmWED701_MonitoraStatus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim intIDEqpto As Integer = 0
        Dim strNomeEquip As String = ""

        Call Sub_GetIDandNomeEqui(intIDEqpto, strNomeEquip)
        Me.Text = strNomeEquip & " Status"
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub

    ''' <summary>
    ''' Shows the state of each rule from the last "DL200 STATUS" reply that
    ''' FunBln_WED701_MonitStatus split into gstrArrayStatus: entries 2 to 5 are rules 1 to 4, and 1
    ''' means logging. A missing or non-numeric entry leaves the screen as it was.
    ''' </summary>
    Public Sub WED701_AtualizaLeds()
        Dim objWidgets() As GraphicsServer.GSNet.Widgets.VBWidgetWin = {VbWidgetSRegra1, VbWidgetSRegra2, VbWidgetSRegra3, VbWidgetSRegra4}
        Dim objLabels() As Label = {lblStatusRegra1, lblStatusRegra2, lblStatusRegra3, lblStatusRegra4}
        Dim intStatus(3) As Integer
        Dim i As Integer

        Try
            For i = 0 To 3
                intStatus(i) = CInt(gstrArrayStatus(i + 2))
            Next

            For i = 0 To 3
                Dim objLuz As Bulb = CType(objWidgets(i).Widget.DeviceList.Item(0), StopLight).BulbList.GetBulb(0)
                If intStatus(i) = 1 Then
                    objLuz.IsActive = True
                    objLabels(i).Text = "Logando"
                Else
                    objLuz.IsActive = False
                    objLabels(i).Text = "Não Logando"
                End If
                objWidgets(i).Refresh()
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

End Class
