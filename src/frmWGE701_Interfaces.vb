' Lists the machine's IP-enabled network adapters in a grid using WMI, and keeps the shared
' gstrIP_InterfaceSel in step with the row the user picks. Load and cmdLocalizar fill the grid
' with one row per adapter: IP, MAC and description. Load then reselects the earlier IP if it is
' still listed; otherwise it picks the first row. Grid clicks and keys, the cancel button and form
' closing all read the first selected row into fintIndexRow and copy its first cell into
' gstrIP_InterfaceSel. Option Compare Text makes the IP comparisons in Load case-insensitive.
Option Compare Text

Imports System

Imports System.Runtime.InteropServices

Imports System.Management
Public Class frmWGE701_Interfaces
    ''' <summary>
    ''' Last known grid row. It keeps its old value whenever SelectedRows is empty, so each handler
    ''' falls back to the previously chosen row.
    ''' </summary>
    Private fintIndexRow As Integer = 0
    
   Private Sub frmWGE701_Interfaces_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim vSelectedCellCollection As DataGridViewRow
        ' Takes only the first entry of SelectedRows. With nothing selected, the loop body never
        ' runs and fintIndexRow is unchanged.
        For Each vSelectedCellCollection In dgViewInterfaces.SelectedRows
            fintIndexRow = vSelectedCellCollection.Index
            Exit For
        Next
        ' Skips the copy when the remembered index is past the end. For example, fintIndexRow = 2
        ' with an empty grid leaves gstrIP_InterfaceSel as it was.
        If fintIndexRow < dgViewInterfaces.Rows.Count Then
            gstrIP_InterfaceSel = dgViewInterfaces.Rows(fintIndexRow).Cells(0).Value
        End If
    End Sub

    Private Sub frmWGE701_Interfaces_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim _MClass As ManagementClass = New ManagementClass("Win32_NetworkAdapterConfiguration")
        Dim _MCollection As ManagementObjectCollection = _MClass.GetInstances()
        Dim ipAddr As String

        dgViewInterfaces.Rows.Clear()
        For Each _MObject As ManagementObject In _MCollection
            ' Adapters whose IPEnabled flag is false never get a row.
            If CType(_MObject("IPEnabled"), Boolean) = True Then
                Console.WriteLine("MAC address: {0}, Descrição: {1}", _
                            _MObject("MacAddress").ToString(),
                            _MObject("Description").ToString())

                Dim ipAddrs() As String = CType(_MObject("IPAddress"), String())
                For Each ipAddr In ipAddrs
                    Console.WriteLine("IP: {0}", ipAddr)
                Next

                ' Only the first element of the IPAddress array goes into column 0. That column is
                ' the value every handler stores in gstrIP_InterfaceSel and matches against.
                Dim row() As String = {ipAddrs(0).ToString(), _MObject("MacAddress").ToString(), _MObject("Description").ToString()}
                dgViewInterfaces.Rows.Add(row)
            End If
            ' Each WMI object is disposed once read; the collection and class follow after the
            ' loop.
            _MObject.Dispose()
        Next
        _MCollection.Dispose()
        _MClass.Dispose()

        ' With a saved IP, the loop selects the first row whose column 0 equals it. If none
        ' matches, nothing is selected, the label is untouched and fintIndexRow keeps its prior
        ' value.
        If gstrIP_InterfaceSel <> "" Then
            For lintI As Integer = 0 To dgViewInterfaces.Rows.Count - 1
                If gstrIP_InterfaceSel = dgViewInterfaces.Rows(lintI).Cells(0).Value.ToString Then
                    fintIndexRow = lintI
                    dgViewInterfaces.Rows(fintIndexRow).Selected = True
                    dgViewInterfaces.CurrentCell = dgViewInterfaces.Rows(fintIndexRow).Cells(0)
                    lblIPSelecionado.Text = gstrIP_InterfaceSel
                    Exit For
                End If
            Next
        Else
            ' No earlier choice exists, so the first adapter becomes the selection and is
            ' published to the label.
            fintIndexRow = 0
            If dgViewInterfaces.Rows.Count > 0 Then
                gstrIP_InterfaceSel = dgViewInterfaces.Rows(fintIndexRow).Cells(0).Value
                dgViewInterfaces.Rows(fintIndexRow).Selected = True
                gstrIP_InterfaceSel = dgViewInterfaces.Rows(fintIndexRow).Cells(0).Value
                lblIPSelecionado.Text = gstrIP_InterfaceSel
            End If
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the list the same way Load does, but always resets the choice to the first row. Any
    ''' previously selected IP is discarded, even if it is still present.
    ''' </summary>
    Private Sub cmdLocalizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLocalizar.Click
        Dim _MClass As ManagementClass = New ManagementClass("Win32_NetworkAdapterConfiguration")
        Dim _MCollection As ManagementObjectCollection = _MClass.GetInstances()
        Dim ipAddr As String

        dgViewInterfaces.Rows.Clear()
        For Each _MObject As ManagementObject In _MCollection
            If CType(_MObject("IPEnabled"), Boolean) = True Then
                Console.WriteLine("MAC address: {0}, Descrição: {1}", _
                            _MObject("MacAddress").ToString(),
                            _MObject("Description").ToString())

                Dim ipAddrs() As String = CType(_MObject("IPAddress"), String())
                For Each ipAddr In ipAddrs
                    Console.WriteLine("IP: {0}", ipAddr)
                Next

                Dim row() As String = {ipAddrs(0).ToString(), _MObject("MacAddress").ToString(), _MObject("Description").ToString()}
                dgViewInterfaces.Rows.Add(row)
            End If
            _MObject.Dispose()
        Next
        _MCollection.Dispose()
        _MClass.Dispose()

        fintIndexRow = 0
        If dgViewInterfaces.Rows.Count > 0 Then
            dgViewInterfaces.Rows(fintIndexRow).Selected = True
            gstrIP_InterfaceSel = dgViewInterfaces.Rows(fintIndexRow).Cells(0).Value
            lblIPSelecionado.Text = gstrIP_InterfaceSel
        End If

    End Sub

    ''' <summary>
    ''' Despite its name, this commits the selected row's IP and shows it on frmWGE701's status
    ''' label before closing. Closing then runs FormClosing, which repeats the same selected-row
    ''' copy.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Dim vSelectedCellCollection As DataGridViewRow
        For Each vSelectedCellCollection In dgViewInterfaces.SelectedRows
            fintIndexRow = vSelectedCellCollection.Index
            Exit For
        Next

        If fintIndexRow < dgViewInterfaces.Rows.Count Then
            gstrIP_InterfaceSel = dgViewInterfaces.Rows(fintIndexRow).Cells(0).Value
        End If
        
        frmWGE701.TSL_InterfaceCard.Text = "Interface Card Selected: " & gstrIP_InterfaceSel

        Me.Close()
        Exit Sub

    End Sub

   

    Private Sub dgViewInterfaces_CellLeave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewInterfaces.CellLeave

    End Sub

    Private Sub dgViewInterfaces_CellMouseLeave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewInterfaces.CellMouseLeave

        

    End Sub

    Private Sub dgViewInterfaces_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewInterfaces.CellContentClick

    End Sub

    ''' <summary>
    ''' Records the row of a changed cell, so a later handler with no selected row falls back to it.
    ''' </summary>
    Private Sub dgViewInterfaces_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewInterfaces.CellValueChanged
        fintIndexRow = e.RowIndex
    End Sub


    ''' <summary>
    ''' Shared by click, cell click and key down/up, so moving the selection with the keyboard also
    ''' updates gstrIP_InterfaceSel and the label.
    ''' </summary>
    Private Sub dgViewInterfaces_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgViewInterfaces.Click, dgViewInterfaces.KeyDown, dgViewInterfaces.KeyUp, dgViewInterfaces.CellClick

        Dim vSelectedCellCollection As DataGridViewRow
        For Each vSelectedCellCollection In dgViewInterfaces.SelectedRows
            fintIndexRow = vSelectedCellCollection.Index
            Exit For
        Next

        If fintIndexRow < dgViewInterfaces.Rows.Count Then
            gstrIP_InterfaceSel = dgViewInterfaces.Rows(fintIndexRow).Cells(0).Value
            lblIPSelecionado.Text = gstrIP_InterfaceSel
        End If

    End Sub
End Class
