' Lists the IP-enabled network adapters reported by WMI's Win32_NetworkAdapterConfiguration in a
' grid, one row per adapter holding its first IP, its MAC and its description. The chosen
' adapter's IP is kept in the shared gstrIP_InterfaceSel. Load fills the grid and reselects the
' row whose IP matches the stored value, or takes the first row when nothing is stored. The
' refresh button refills the grid and always falls back to the first row. Clicks and keys on the
' grid update the stored IP and the label, and closing or cancelling writes the selected row back.
Option Compare Text
Imports System.Management
Public Class frmWGE701_Interfaces

    ''' <summary>
    ''' Row index of the adapter last picked, shared by every handler; when no row is selected it
    ''' keeps its old value, which is why each use first checks it against Rows.Count.
    ''' </summary>
    Private fintIndexRow As Integer = 0

    Private Sub frmWGE701_Interfaces_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        For Each row As DataGridViewRow In Me.dgViewInterfaces.SelectedRows
            fintIndexRow = row.Index
            Exit For
        Next
        ' Guards against a stale index larger than the current grid, for example after a refresh
        ' that returned fewer adapters.
        If fintIndexRow < Me.dgViewInterfaces.Rows.Count Then
            gstrIP_InterfaceSel = Me.dgViewInterfaces.Rows(fintIndexRow).Cells(0).Value
        End If

    End Sub

    Private Sub frmWGE701_Interfaces_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim mc As New ManagementClass("Win32_NetworkAdapterConfiguration")
        Dim moc As ManagementObjectCollection = mc.GetInstances()

        Me.dgViewInterfaces.Rows.Clear()

        For Each mo As ManagementObject In moc

            ' Adapters without IP enabled are skipped; of the remaining adapters, only the first
            ' entry of IPAddress reaches the grid, and every address is echoed to the console.
            If CBool(mo("IPEnabled")) Then
                Console.WriteLine("MAC address: {0}, Descrição: {1}", mo("MacAddress").ToString(), mo("Description").ToString())
                Dim ar As String() = CType(mo("IPAddress"), String())
                Dim arP As String()
                Dim sTmp As String
                For Each sTmp In ar
                    Console.WriteLine("IP: {0}", sTmp)
                Next
                arP = {ar(0).ToString(), mo("MacAddress").ToString(), mo("Description").ToString()}
                Me.dgViewInterfaces.Rows.Add(arP)
            End If
            ' Each WMI object is disposed once read, and the collection and class after the loop,
            ' so nothing is held open while the form is shown.
            mo.Dispose()
        Next
        moc.Dispose()
        mc.Dispose()

        ' Option Compare Text makes the match on column 0 case-insensitive; if no row matches,
        ' nothing is selected, the label is left unchanged and fintIndexRow keeps its previous
        ' value.
        If Not gstrIP_InterfaceSel = "" Then
            For intIndex As Integer = 0 To Me.dgViewInterfaces.Rows.Count - 1
                If gstrIP_InterfaceSel = Me.dgViewInterfaces.Rows(intIndex).Cells(0).Value.ToString Then
                    fintIndexRow = intIndex
                    Me.dgViewInterfaces.Rows(fintIndexRow).Selected = True
                    Me.dgViewInterfaces.CurrentCell = Me.dgViewInterfaces.Rows(fintIndexRow).Cells(0)
                    Me.lblIPSelecionado.Text = gstrIP_InterfaceSel
                    Exit For
                End If
            Next
        ElseIf Me.dgViewInterfaces.Rows.Count > 0 Then
            ' With no stored IP, the first adapter becomes the selection, so a later close without
            ' any click still records a value.
            fintIndexRow = 0
            gstrIP_InterfaceSel = Me.dgViewInterfaces.Rows(fintIndexRow).Cells(0).Value
            Me.dgViewInterfaces.Rows(fintIndexRow).Selected = True
            gstrIP_InterfaceSel = Me.dgViewInterfaces.Rows(fintIndexRow).Cells(0).Value
            Me.lblIPSelecionado.Text = gstrIP_InterfaceSel
        End If

    End Sub

    Private Sub cmdLocalizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLocalizar.Click

        Dim mc As New ManagementClass("Win32_NetworkAdapterConfiguration")
        Dim moc As ManagementObjectCollection = mc.GetInstances()

        Me.dgViewInterfaces.Rows.Clear()

        For Each mo As ManagementObject In moc

            If CBool(mo("IPEnabled")) Then
                Console.WriteLine("MAC address: {0}, Descrição: {1}", mo("MacAddress").ToString(), mo("Description").ToString())
                Dim ar As String() = CType(mo("IPAddress"), String())
                Dim arP As String()
                Dim sTmp As String
                For Each sTmp In ar
                    Console.WriteLine("IP: {0}", sTmp)
                Next
                arP = {ar(0).ToString(), mo("MacAddress").ToString(), mo("Description").ToString()}
                Me.dgViewInterfaces.Rows.Add(arP)
            End If
            mo.Dispose()
        Next
        moc.Dispose()
        mc.Dispose()

        ' Refreshing discards any earlier choice and resets to the first row even if the old IP is
        ' still listed.
        fintIndexRow = 0
        If Me.dgViewInterfaces.Rows.Count > 0 Then
            Me.dgViewInterfaces.Rows(fintIndexRow).Selected = True
            gstrIP_InterfaceSel = Me.dgViewInterfaces.Rows(fintIndexRow).Cells(0).Value
            Me.lblIPSelecionado.Text = gstrIP_InterfaceSel
        End If

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        For Each row As DataGridViewRow In Me.dgViewInterfaces.SelectedRows
            fintIndexRow = row.Index
            Exit For
        Next
        If fintIndexRow < Me.dgViewInterfaces.Rows.Count Then
            gstrIP_InterfaceSel = Me.dgViewInterfaces.Rows(fintIndexRow).Cells(0).Value
        End If
        ' Updates the status strip on the main form, then Close raises FormClosing, which reads
        ' the selected row a second time.
        frmWGE701.TSL_InterfaceCard.Text = "Interface Card Selected: " & gstrIP_InterfaceSel
        Me.Close()
    End Sub

    Private Sub dgViewInterfaces_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewInterfaces.CellLeave

    End Sub

    Private Sub dgViewInterfaces_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewInterfaces.CellMouseLeave

    End Sub

    Private Sub dgViewInterfaces_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewInterfaces.CellContentClick

    End Sub

    Private Sub dgViewInterfaces_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewInterfaces.CellValueChanged
        ' Records the row of a cell whose value changed, so the close and cancel code falls back
        ' to that row when nothing is selected.
        fintIndexRow = e.RowIndex
    End Sub

    ''' <summary>
    ''' One handler serves mouse clicks, key presses and cell clicks, so arrow-key navigation also
    ''' moves the stored IP and label; only the first selected row is used.
    ''' </summary>
    Private Sub dgViewInterfaces_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgViewInterfaces.Click, dgViewInterfaces.KeyDown, dgViewInterfaces.KeyUp, dgViewInterfaces.CellClick
        For Each row As DataGridViewRow In Me.dgViewInterfaces.SelectedRows
            fintIndexRow = row.Index
            Exit For
        Next
        If fintIndexRow < Me.dgViewInterfaces.Rows.Count Then
            gstrIP_InterfaceSel = Me.dgViewInterfaces.Rows(fintIndexRow).Cells(0).Value
            Me.lblIPSelecionado.Text = gstrIP_InterfaceSel
        End If
    End Sub

End Class
