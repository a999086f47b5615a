' Manages the per-device, per-channel settings view of a gateway configuration form. A tree node
' named "C" plus a number picks a column of typDataCurrent: row 0 holds the device-wide data and
' the other rows hold the settings of each channel tab. When the Modbus tab page is about to
' change, the controls of the page being left are written back into that channel's row. The
' device's type code then decides which tabs, address-range controls, command offset and upload
' button are shown. The node index saved in gintIndexNode is later read by the four mode combo
' handlers, which refuse mode 2 unless type and firmware allow it.
Option Compare Text

Partial Class frmWGE701
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below attach the mode check to each channel's
    ''' combo.
    ''' </summary>
    Public WithEvents cmbMode_C1 As System.Windows.Forms.ComboBox
    Public WithEvents cmbMode_C2 As System.Windows.Forms.ComboBox
    Public WithEvents cmbMode_C3 As System.Windows.Forms.ComboBox
    Public WithEvents cmbMode_C4 As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Each field is a fraction of the client area: a control 50 pixels high in a 200-pixel-high
    ''' client area stores HeightProportions 0.25.
    ''' </summary>
    Private Structure CtrlProportions
        Public HeightProportions As Single
        Public WidthProportions As Single
        Public TopProportions As Single
        Public LeftProportions As Single
    End Structure

    ' Device type codes of the discovery reply (byt_TipoEq in SckUDP_DataArrival) under the model
    ' names the node click tests: the four-port 20 and 33, the gateway address of 26, the
    ' keep-alive of 21 and the command offset of 35.
    Private Const WGE791_ID As Integer = 20
    Private Const ECU300_ID As Integer = 33
    Private Const WGE802_ID As Integer = 26
    Private Const WGE804_ID As Integer = 21
    Private Const GE_ECR_ID As Integer = 35

    ''' <summary>
    ''' Keeps the place and size of each control of the form as a share of its client area.
    ''' </summary>
    Private Sub InitResizeArray()
        Dim i As Integer
        ' There is one entry per top-level control, matched by its position in Controls, so the
        ' array must be rebuilt if controls are added or reordered; controls nested in containers
        ' get no entry. With no controls the upper bound is -1 and the array is empty.
        ReDim ProportionsArray(Controls.Count - 1)
        For i = 0 To Controls.Count - 1
            With ProportionsArray(i)
                ' The / operator divides in floating point, so a zero-sized client area gives
                ' Infinity or NaN instead of raising an exception.
                .HeightProportions = Controls(i).Height / ClientSize.Height
                .WidthProportions = Controls(i).Width / ClientSize.Width
                .TopProportions = Controls(i).Top / ClientSize.Height
                .LeftProportions = Controls(i).Left / ClientSize.Width
            End With
        Next
    End Sub


    ''' <summary>
    ''' The event fires before the switch, so SelectedTabPage is still the page being left, and its
    ''' Tag names the channel whose controls are saved. Any exception, such as no selected node or a
    ''' node suffix that is not a number, ends the handler silently and skips the rest of the
    ''' update.
    ''' </summary>
    Private Sub tabModbus_SelectedPageChanging(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangingEventArgs) Handles tabModbus.SelectedPageChanging
        Dim index As Short

        Try
            noSelected = trwGate.SelectedNode
            Dim strNome As String
            strNome = noSelected.Name
            If Mid(strNome, 1, 1) = "C" Then
                ' Mid from position 2 takes the text after the prefix and converts it implicitly
                ' to Short, so node "C3" gives index 3.
                index = Mid(strNome, 2)
                gintIndexNode = index
                Dim icanal As Short = CShort(CType(tabModbus.SelectedTabPage, System.Windows.Forms.Control).Tag)

                ' These device-wide fields come from row 0 whichever channel tab is active.
                txtIPAddress.Text = typDataCurrent(0, index).IP
                txtMacAddress.Text = typDataCurrent(0, index).Mac
                txtMask.Text = typDataCurrent(0, index).Mask

                txtSerialShow.Text = typDataCurrent(0, index).serial
                ' Firmware Major 1, Minor 0, Revision 25 shows as "V1.0.25".
                lblFirmVersionShow.Text = "V" & typDataCurrent(0, index).FirmV.Major & "." & typDataCurrent(0, index).FirmV.Minor _
                    & "." & typDataCurrent(0, index).FirmV.Revision

                ' Combo positions are stored directly as the setting values, so reordering a
                ' combo's items changes what gets saved.
                typDataCurrent(icanal, index).BR = fcmbBR(icanal).SelectedIndex
                ' Empty or non-numeric text keeps the stored timeout; parity, range and bypass for
                ' this channel are still saved.
                If IsNumeric(ftxtTimeOut(icanal).Text) Then typDataCurrent(icanal, index).TimeOut = CInt(ftxtTimeOut(icanal).Text)
                typDataCurrent(icanal, index).Parity = fcmbParidade(icanal).SelectedIndex
                typDataCurrent(icanal, index).EndInit = fnUDEndInit(icanal).Value
                typDataCurrent(icanal, index).EndFinal = fnUDEndFinal(icanal).Value
                typDataCurrent(icanal, index).FlagByPass = fcmbFlagByPass(icanal).SelectedIndex
                ' The command offset is saved, and its controls shown, only for type 35; for other
                ' types the stored offset is left as it was.
                If typDataCurrent(0, index).ID = 35 Then
                    typDataCurrent(icanal, index).OffsetCmd = fnUDOffsetCmd(icanal).Value
                    lblOffsetCmd.Visible = True
                    nUDOffset_cmd.Visible = True
                Else
                    lblOffsetCmd.Visible = False
                    nUDOffset_cmd.Visible = False
                End If

                picLogo.Visible = False
                gbDevice.Visible = True
                ' Types 20 and 33 use all four channel tabs. Tabs 1 to 3 are toggled only when the
                ' visible count is 1 (show them) or 4 (hide them); any other count leaves the tabs
                ' unchanged.
                If typDataCurrent(0, index).ID = 20 Or typDataCurrent(0, index).ID = 33 Then
                    If GetNumberOfTabVisible() = 1 Then


                        tabModbus.TabPages(1).PageVisible = True
                        tabModbus.TabPages(2).PageVisible = True
                        tabModbus.TabPages(3).PageVisible = True
                    End If

                    ' The channel 1 address-range controls follow the same type test.
                    lblfaixaEnd.Visible = True
                    nUDEndInit_C1.Visible = True
                    Label16.Visible = True
                    nUDEndFinal_C1.Visible = True
                Else

                    If GetNumberOfTabVisible() = 4 Then
                        tabModbus.TabPages(1).PageVisible = False
                        tabModbus.TabPages(2).PageVisible = False
                        tabModbus.TabPages(3).PageVisible = False
                    End If

                    lblfaixaEnd.Visible = False
                    nUDEndInit_C1.Visible = False
                    Label16.Visible = False
                    nUDEndFinal_C1.Visible = False
                End If


            Else
                ' For a node not starting with C the device box is hidden. Here index is still 0,
                ' so the upload-button test below reads entry 0's type.
                picLogo.Visible = True
                gbDevice.Visible = False
            End If

            ' Only type 21 shows the upload button.
            If typDataCurrent(0, index).ID = 21 Then
                cmdUploadConfig.Visible = True
            Else
                cmdUploadConfig.Visible = False
            End If


        Catch ex As Exception

        End Try


    End Sub

    Private Sub TSL_InterfaceCard_Click(sender As Object, e As EventArgs) Handles TSL_InterfaceCard.Click

    End Sub

    Private Sub nUDEndInit_C1_Click(sender As Object, e As EventArgs) Handles nUDEndInit_C1.Click

    End Sub

    Private Sub nUDEndInit_C1_ValueChanged(sender As Object, e As EventArgs) Handles nUDEndInit_C1.ValueChanged

    End Sub

    Private Sub SckUDP_ConnectEvent(sender As Object, e As EventArgs) Handles SckUDP.ConnectEvent

    End Sub

    Private Sub SckUDP_Error(sender As Object, e As AxMSWinsockLib.DMSWinsockControlEvents_ErrorEvent) Handles SckUDP.Error

    End Sub

    Private Sub SckUDP_SendComplete(sender As Object, e As EventArgs) Handles SckUDP.SendComplete

    End Sub

    Private Sub PanelControl1_Paint(sender As Object, e As PaintEventArgs) Handles PanelControl1.Paint

    End Sub

    Private Sub trwGate_NodeMouseHover(sender As Object, e As TreeNodeMouseHoverEventArgs) Handles trwGate.NodeMouseHover
        Dim numTest As String = 0

    End Sub

    Private Sub trwGate_DragDrop(sender As Object, e As DragEventArgs) Handles trwGate.DragDrop
        Dim numTest As String = 0
    End Sub

    Private Sub trwGate_DragOver(sender As Object, e As DragEventArgs) Handles trwGate.DragOver
        Dim numTest As String = 0
    End Sub

    ''' <summary>
    ''' Mode 2 needs ID 21 and firmware version 1.0.25 or later, compared as major, then minor, then revision.
    ''' </summary>
    Private Sub cmbMode_C4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMode_C4.SelectedIndexChanged
        If cmbMode_C4.SelectedIndex = 2 Then
            If Not (typDataCurrent(0, gintIndexNode).ID = 21 And (typDataCurrent(0, gintIndexNode).FirmV.Major > 1 Or (typDataCurrent(0, gintIndexNode).FirmV.Major = 1 And (typDataCurrent(0, gintIndexNode).FirmV.Minor > 0 Or typDataCurrent(0, gintIndexNode).FirmV.Revision >= 25)))) Then
                MsgBox("Função não disponível para esta versão de firmware.", vbExclamation)
                ' Setting index 0 raises this event again, but with index 0 the check is skipped,
                ' so it does not loop.
                cmbMode_C4.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub cmbMode_C1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMode_C1.SelectedIndexChanged
        If cmbMode_C1.SelectedIndex = 2 Then
            ' Type 21 with firmware 1.0.24 is refused, while 1.0.25, 1.1.0 and 2.0.0 are accepted.
            ' Any type other than 21 is refused whatever its version. The device checked is the
            ' one gintIndexNode last got from the tab-change handler.
            If Not (typDataCurrent(0, gintIndexNode).ID = 21 And (typDataCurrent(0, gintIndexNode).FirmV.Major > 1 Or (typDataCurrent(0, gintIndexNode).FirmV.Major = 1 And (typDataCurrent(0, gintIndexNode).FirmV.Minor > 0 Or typDataCurrent(0, gintIndexNode).FirmV.Revision >= 25)))) Then
                MsgBox("Função não disponível para esta versão de firmware.", vbExclamation)
                ' Returning to index 0 re-enters this handler without repeating the message.
                cmbMode_C1.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub cmbMode_C2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMode_C2.SelectedIndexChanged
        If cmbMode_C2.SelectedIndex = 2 Then
            ' And and Or evaluate both sides here, which does no harm because every operand is a
            ' plain field read.
            If Not (typDataCurrent(0, gintIndexNode).ID = 21 And (typDataCurrent(0, gintIndexNode).FirmV.Major > 1 Or (typDataCurrent(0, gintIndexNode).FirmV.Major = 1 And (typDataCurrent(0, gintIndexNode).FirmV.Minor > 0 Or typDataCurrent(0, gintIndexNode).FirmV.Revision >= 25)))) Then
                MsgBox("Função não disponível para esta versão de firmware.", vbExclamation)
                cmbMode_C2.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub cmbMode_C3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMode_C3.SelectedIndexChanged
        If cmbMode_C3.SelectedIndex = 2 Then
            ' The version limit is repeated in each of the four handlers, so changing it means
            ' changing all of them.
            If Not (typDataCurrent(0, gintIndexNode).ID = 21 And (typDataCurrent(0, gintIndexNode).FirmV.Major > 1 Or (typDataCurrent(0, gintIndexNode).FirmV.Major = 1 And (typDataCurrent(0, gintIndexNode).FirmV.Minor > 0 Or typDataCurrent(0, gintIndexNode).FirmV.Revision >= 25)))) Then
                MsgBox("Função não disponível para esta versão de firmware.", vbExclamation)
                cmbMode_C3.SelectedIndex = 0
            End If
        End If
    End Sub

End Class
