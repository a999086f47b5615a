' Option Compare Text makes every string comparison in this file ignore case, so a tree node named
' "c3" passes the "C" test in the node-click handler. A send timer rebinds a UDP socket on each
' tick and broadcasts a discovery request, while a second timer loops a progress bar once per
' second. Clicking a device node copies that device's stored settings from typDataCurrent into the
' form, then shows or hides tabs and controls by device ID and firmware version. The rest
' validates IPv4 text and limits the address and mask boxes to digits and periods.
Option Compare Text

#Region "Imports"

Imports MSWinsockLib.ProtocolConstants
Imports System.Net
#End Region

Partial Friend Class frmWGE701
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' The four mode labels are shown and hidden together with the matching fcmbFlagByPass combos
	''' in trwGate_NodeClick, one per serial port.
	''' </summary>
	Public WithEvents lblMode_C1 As System.Windows.Forms.Label
	Public WithEvents lblMode_C2 As System.Windows.Forms.Label
	Public WithEvents lblMode_C3 As System.Windows.Forms.Label
	Public WithEvents lblMode_C4 As System.Windows.Forms.Label
	Public WithEvents lblGateway As System.Windows.Forms.Label
	Public WithEvents txtGateway As System.Windows.Forms.TextBox
	Public WithEvents txtMask As System.Windows.Forms.TextBox
	Public WithEvents txtIPAddress As System.Windows.Forms.TextBox
	''' <summary>
	''' Shown only when the selected device's ID is GE_ECR_ID, together with nUDOffset_cmd.
	''' </summary>
	Public WithEvents lblOffsetCmd As System.Windows.Forms.Label

	'------------------------------
	
	Private Sub TabStrip1_Change() 
	End Sub
	
	Private Sub tabGeneral_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) 
	End Sub
	
	''' <summary>
	''' msngStartTime = 0 means no cycle is running. The first tick stores the current Timer value,
	''' which counts seconds since midnight.
	''' </summary>
	Private Sub tmrProgress_Tick(eventSender As System.Object, eventArgs As System.EventArgs) Handles tmrProgress.Tick
        Dim msngPercent As Single

        If msngStartTime = 0 Then
            msngStartTime = DateAndTime.Timer
        End If

        ' Dividing by 1 makes one full cycle last one second. For example, 0.4 s elapsed gives 40.
        msngPercent = 100 * (DateAndTime.Timer - msngStartTime) / 1

        If msngPercent < 100 Then
            progBar.Value = CInt(msngPercent)
        Else
            ' Once a second has passed, the bar is reset to 0 and the start time is cleared, so
            ' the next tick begins a new cycle.
            progBar.Value = 100
            progBar.Value = 0
            msngStartTime = 0
        End If
	End Sub
	
	Private Sub tmrSendCmd_Tick(eventSender As System.Object, eventArgs As System.EventArgs) Handles tmrSendCmd.Tick

        On Error GoTo HANDLER
        ' The socket is closed before it is set up again, because it was bound on the previous
        ' tick and each tick binds it anew.
        SckUDP.Close()

        SckUDP.Protocol = sckUDPProtocol
        ' The request is a broadcast. Replies are expected on DiscoveryPort, the local port bound
        ' below, and the request is sent to ResponsePort.
        SckUDP.RemoteHost = "255.255.255.255"
        SckUDP.LocalPort = DiscoveryPort
        SckUDP.RemotePort = ResponsePort

        If gstrIP_InterfaceSel = "" Then
            cmdLocalizar.Text = "Find"
            stbGeral.Items(0).Text = ""
            progBar.Visible = False
            progBar.Value = 0
            msngStartTime = 0
            tmrProgress.Enabled = False
            tmrSendCmd.Enabled = False

            MsgBox("Please, it is necessary to select the Ethernet interface!", MsgBoxStyle.Exclamation)
            ' With no interface selected, both timers stop and this tick ends without sending.
            Exit Sub
            SckUDP.Bind()
        Else
            ' Binding to the selected interface's address makes the broadcast use that adapter.
            SckUDP.Bind(DiscoveryPort, gstrIP_InterfaceSel)
        End If

        SckUDP.SendData(" RequestIP from " & SckUDP.LocalHostName)

        Exit Sub
HANDLER:
        'SE A PORTA CORRENTE (4049) ESTIVER SENDO USADA POR ALGUM OUTRO
        'APLICATIVO, INCREMENTA O NUMERO DA PORTA PARA TENTAR LOCALIZAR 
        'OS DISPOSITIVOS CONECTADOS A VÁRIOS CLIENTES ETHERNET-SERIAIS
        If Err.Number = 10048 Or Err.Number = 10049 Then
            ' Error 10048 means the port is in use and 10049 means the address could not be
            ' bound. The next tick tries the following local port.
            DiscoveryPort = DiscoveryPort + 1
        End If
    End Sub
	
	''' <summary>
	''' Counts how many of the first four tabModbus pages are visible. The node-click handler uses
	''' it to tell the one-port layout (1) from the four-port layout (4).
	''' </summary>
	Private Function GetNumberOfTabVisible() As Integer
        Dim intCount As Integer = 0

        For i As Integer = 0 To 3
            If tabModbus.TabPages(i).PageVisible Then
                intCount = intCount + 1
            End If
        Next
        Return intCount
	End Function
	
	Private Sub trwGate_NodeClick(eventSender As System.Object, eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles trwGate.NodeMouseClick
        Dim strStr As String
        Dim sIndexNode As Short
        Dim sMode As Short
        Dim i As Integer

        ' Device nodes are named "C" followed by the device's index in typDataCurrent. Any other
        ' node only brings back the logo.
        strStr = eventArgs.Node.Name

        noSelected = trwGate.SelectedNode

        If Mid(strStr, 1, 1) = "C" Then
            ' CShort raises an error if the text after "C" is not numeric.
            sIndexNode = CShort(Mid(strStr, 2))
            gintIndexNode = sIndexNode

            ' The selected tab's Tag gives the port row. Only WGE791_ID and ECU300_ID devices use
            ' more than row 0, so every other device is forced back to 0.
            sMode = CShort(tabModbus.SelectedTabPage.Tag)

            If typDataCurrent(0, sIndexNode).ID <> WGE791_ID And typDataCurrent(0, sIndexNode).ID <> ECU300_ID Then
                sMode = 0
            End If

            ' Row 0 holds the device-wide fields (ID, IP, MAC, mask, serial, firmware) as well as
            ' port 1's settings.
            txtIPAddress.Text = typDataCurrent(0, sIndexNode).IP
            txtMacAddress.Text = typDataCurrent(0, sIndexNode).Mac
            txtMask.Text = typDataCurrent(0, sIndexNode).Mask
            txtSerialShow.Text = typDataCurrent(0, sIndexNode).serial

            lblFirmVersionShow.Text = "V" & typDataCurrent(0, sIndexNode).FirmV.Major & "." & typDataCurrent(0, sIndexNode).FirmV.Minor & "." & typDataCurrent(0, sIndexNode).FirmV.Revision

            If typDataCurrent(0, sIndexNode).ID = WGE802_ID Then
                txtGateway.Text = typDataCurrent(0, sIndexNode).Gateway
                txtGateway.Visible = True
                lblGateway.Visible = True
                cmdUploadConfig.Visible = True
                cmdPwSerial.Visible = False
            Else
                txtGateway.Visible = False
                lblGateway.Visible = False
                cmdUploadConfig.Visible = False
                cmdPwSerial.Visible = True
                nUD_KeepAlive.Visible = False
                lblKeepAlive.Visible = False
                lblMsgKeepAlive.Visible = False
            End If

            fcmbBR(sMode).SelectedIndex = typDataCurrent(sMode, sIndexNode).BR
            ftxtTimeOut(sMode).Text = typDataCurrent(sMode, sIndexNode).TimeOut
            fcmbParidade(sMode).SelectedIndex = typDataCurrent(sMode, sIndexNode).Parity
            fnUDEndInit(sMode).Value = typDataCurrent(sMode, sIndexNode).EndInit
            fnUDEndFinal(sMode).Value = typDataCurrent(sMode, sIndexNode).EndFinal
            fcmbFlagByPass(sMode).SelectedIndex = typDataCurrent(sMode, sIndexNode).FlagByPass
            If typDataCurrent(0, sIndexNode).ID = GE_ECR_ID Then
                fnUDOffsetCmd(sMode).Value = typDataCurrent(sMode, sIndexNode).OffsetCmd
            End If
            ' The firmware is compared as a whole version, so 1.1.10 and 2.0.10 pass and 1.0.10 does not.
            If typDataCurrent(0, sIndexNode).ID = WGE804_ID And (typDataCurrent(0, sIndexNode).FirmV.Major > 1 Or (typDataCurrent(0, sIndexNode).FirmV.Major = 1 And (typDataCurrent(0, sIndexNode).FirmV.Minor > 0 Or typDataCurrent(0, sIndexNode).FirmV.Revision >= 25))) Then
                fnUDKeepAlive(sMode).Value = typDataCurrent(sMode, sIndexNode).KeepAlive
            End If

            picLogo.Visible = False
            gbDevice.Visible = True

            ' For the four-port devices, pages 1–3 are shown only when exactly one page is
            ' visible. A count of 2 or 3 leaves the pages as they are, and the loop below refills
            ' all four ports.
            If typDataCurrent(0, sIndexNode).ID = WGE791_ID Or typDataCurrent(0, sIndexNode).ID = ECU300_ID Then
                If GetNumberOfTabVisible() = 1 Then
                    tabModbus.TabPages(1).PageVisible = True
                    tabModbus.TabPages(2).PageVisible = True
                    tabModbus.TabPages(3).PageVisible = True
                End If

                lblfaixaEnd.Visible = True
                nUDEndInit_C1.Visible = True
                Label16.Visible = True
                nUDEndFinal_C1.Visible = True

                tabGeneral.TabPages(1).PageVisible = True

                For i = 0 To 3
                    fcmbBR(i).SelectedIndex = typDataCurrent(i, sIndexNode).BR
                    ftxtTimeOut(i).Text = typDataCurrent(i, sIndexNode).TimeOut
                    fcmbParidade(i).SelectedIndex = typDataCurrent(i, sIndexNode).Parity
                    fnUDEndInit(i).Value = typDataCurrent(i, sIndexNode).EndInit
                    fnUDEndFinal(i).Value = typDataCurrent(i, sIndexNode).EndFinal
                    fcmbFlagByPass(i).SelectedIndex = typDataCurrent(i, sIndexNode).FlagByPass
                Next
            ElseIf typDataCurrent(0, sIndexNode).ID = 16 Or typDataCurrent(0, sIndexNode).ID = WGE804_ID Or typDataCurrent(0, sIndexNode).ID = WGE802_ID Or typDataCurrent(0, sIndexNode).ID = 32 Or typDataCurrent(0, sIndexNode).ID = GE_ECR_ID Then
                If GetNumberOfTabVisible() = 4 Then
                    tabModbus.TabPages(1).PageVisible = False
                    tabModbus.TabPages(2).PageVisible = False
                    tabModbus.TabPages(3).PageVisible = False
                End If

                lblfaixaEnd.Visible = False
                nUDEndInit_C1.Visible = False
                Label16.Visible = False
                nUDEndFinal_C1.Visible = False

                ' Every single-port device here shows the second general tab except WGE802_ID.
                If typDataCurrent(0, sIndexNode).ID <> WGE802_ID Then
                    tabGeneral.TabPages(1).PageVisible = True
                Else
                    tabGeneral.TabPages(1).PageVisible = False
                End If

                If typDataCurrent(0, sIndexNode).ID = GE_ECR_ID Then
                    lblOffsetCmd.Visible = True
                    nUDOffset_cmd.Visible = True
                Else
                    lblOffsetCmd.Visible = False
                    nUDOffset_cmd.Visible = False
                End If
            End If
        Else
            picLogo.Visible = True
            gbDevice.Visible = False
        End If

        ' This block also runs for non-device nodes. sIndexNode then keeps its default of 0, so it
        ' reads entry (0, 0).
        If typDataCurrent(0, sIndexNode).ID = WGE802_ID Then
            cmdUploadConfig.Visible = True
            ' WGE802_ID devices show no mode controls at all, and WGE804_ID devices show only port
            ' 1's.
            fcmbFlagByPass(0).Visible = False
            fcmbFlagByPass(1).Visible = False
            fcmbFlagByPass(2).Visible = False
            fcmbFlagByPass(3).Visible = False
            lblMode_C1.Visible = False
            lblMode_C2.Visible = False
            lblMode_C3.Visible = False
            lblMode_C4.Visible = False
        ElseIf typDataCurrent(0, sIndexNode).ID = WGE804_ID Then
            ' Same firmware test as above. Only the keep-alive controls depend on it,
            ' and port 1's mode is shown either way.
            If typDataCurrent(0, sIndexNode).FirmV.Major > 1 Or (typDataCurrent(0, sIndexNode).FirmV.Major = 1 And (typDataCurrent(0, sIndexNode).FirmV.Minor > 0 Or typDataCurrent(0, sIndexNode).FirmV.Revision >= 25)) Then
                cmdUploadConfig.Visible = True
                fcmbFlagByPass(0).Visible = True
                lblMode_C1.Visible = True
                nUD_KeepAlive.Visible = True
                lblKeepAlive.Visible = True
                lblMsgKeepAlive.Visible = True
            Else
                cmdUploadConfig.Visible = True
                fcmbFlagByPass(0).Visible = True
                lblMode_C1.Visible = True
                nUD_KeepAlive.Visible = False
                lblKeepAlive.Visible = False
                lblMsgKeepAlive.Visible = False
            End If
        Else
            cmdUploadConfig.Visible = False
            ' For other devices, only the minor number is tested. For example, 1.2.0 shows the
            ' mode controls, while 2.1.0 hides them unless the ID is ECU300_ID or GE_ECR_ID.
            If typDataCurrent(0, sIndexNode).FirmV.Minor >= 2 Or typDataCurrent(0, sIndexNode).ID = ECU300_ID Or typDataCurrent(0, sIndexNode).ID = GE_ECR_ID Then
                fcmbFlagByPass(0).Visible = True
                fcmbFlagByPass(1).Visible = True
                fcmbFlagByPass(2).Visible = True
                fcmbFlagByPass(3).Visible = True
                lblMode_C1.Visible = True
                lblMode_C2.Visible = True
                lblMode_C3.Visible = True
                lblMode_C4.Visible = True
            Else
                fcmbFlagByPass(0).Visible = False
                fcmbFlagByPass(1).Visible = False
                fcmbFlagByPass(2).Visible = False
                fcmbFlagByPass(3).Visible = False
                lblMode_C1.Visible = False
                lblMode_C2.Visible = False
                lblMode_C3.Visible = False
                lblMode_C4.Visible = False
            End If
        End If
	End Sub
	
	Private Sub txtIPAddress_KeyPress(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtIPAddress.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' Keys.Delete has the value 46, which is also the character code of '.', so periods pass
		' here along with backspace (8).
		If Not(KeyAscii = System.Windows.Forms.Keys.Delete Or KeyAscii = System.Windows.Forms.Keys.Back) Then
			' Codes 48 to 57 are the digits 0–9.
			If KeyAscii > 47 And KeyAscii < 58 Then
				
			Else
				' Any other character becomes code 0 and is marked Handled, so the key never
				' reaches the box.
				KeyAscii = 0
			End If
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
    Public Function IsIpAddressValid(ByVal Address As String) As Boolean
        ' Return True if Address is valid.
        Dim ipAddr As IPAddress = Nothing
        ' The parsed address is discarded. Any text that IPAddress.TryParse accepts counts as
        ' valid, including IPv6 forms.
        Return IPAddress.TryParse(Address, ipAddr)
    End Function
    Function IsValidIPAddress(ByVal strIPAddress As String, ByVal pintMac As Integer) As Boolean
        '   Purpose: Validate a string for proper IP address format.
        '      Args: strIPAddress -- string to validate
        '    Return: True upon success, False otherwise
        Dim varArray As Object
        Dim lngCount As Integer
        Dim lngTemp As Integer

        On Error GoTo ExitFunction

        varArray = Split(strIPAddress, ".")

        ' check if all octets are digits between 0 and 255;
        ' when pintMac is 0, the last octet must not be 0
        If (Not IsArray(varArray)) OrElse _
         ((pintMac = 0) AndAlso (varArray(UBound(varArray)) = 0)) Then
            GoTo ExitFunction
        End If
        For lngTemp = LBound(varArray) To UBound(varArray)
            lngCount = lngCount + 1    ' increment number of octets found (IPv4 has 4)
            varArray(lngTemp) = CByte(varArray(lngTemp))   ' cast into byte
        Next
        ' The octet count must be exactly four, so "1.2.3.4.5" gives False even though every part
        ' converts.
        IsValidIPAddress = (lngCount = 4)

        Exit Function
ExitFunction:
        ' notify user in case of error
        If Err.Number Then MsgBox(Err.Description, vbCritical)
    End Function
	
	''' <summary>
	''' Same filter as txtIPAddress_KeyPress: digits, periods and backspace pass, and every other
	''' key is swallowed.
	''' </summary>
	Private Sub txtMask_KeyPress(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMask.KeyPress
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If Not(KeyAscii = System.Windows.Forms.Keys.Delete Or KeyAscii = System.Windows.Forms.Keys.Back) Then
			If KeyAscii > 47 And KeyAscii < 58 Then
				
			Else
				KeyAscii = 0
			End If
		End If
		eventArgs.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
End Class
