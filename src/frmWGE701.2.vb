' Form logic for editing a gateway's network settings (IP, mask, gateway, MAC, serial number) and
' the settings of four serial channels. The Load handler collects the per-channel controls into
' arrays indexed 0 to 3 and fills the baud-rate and parity lists. Fun_ValidarTodosDados then reads
' the text boxes, checks them against those arrays and the current device record typDataCurrent(0,
' gintIndexNode). Load and FormClosed both call frmMain.sub_AjustaMenuToolBar with different
' flags, so they act as a pair. Option Compare Text makes string comparisons in this file ignore
' case.
Option Compare Text

Imports System.Data.SqlClient


Partial Friend Class frmWGE701
    Inherits System.Windows.Forms.Form
#If Supervisor And Gateway Then

    ''' <summary>
    ''' Controls ending in _C1 to _C4 belong to channels 1 to 4; the Load handler puts them into the
    ''' index arrays declared below.
    ''' </summary>
    Public WithEvents trwGate As System.Windows.Forms.TreeView
    Public WithEvents txtMacAddress As System.Windows.Forms.TextBox
    Public WithEvents cmbParidade_C1 As System.Windows.Forms.ComboBox
    Public WithEvents cmbBR_C1 As System.Windows.Forms.ComboBox
    Public WithEvents txtSerialShow As System.Windows.Forms.TextBox
    Public WithEvents lblFirmVersionShow As Label
    Friend WithEvents picLogo As PictureBox
    Friend WithEvents gbDevice As GroupBox
    Public WithEvents txtTimeOut_C2 As System.Windows.Forms.TextBox
    Public WithEvents cmbParidade_C2 As System.Windows.Forms.ComboBox
    Public WithEvents cmbBR_C2 As System.Windows.Forms.ComboBox
    Public WithEvents txtTimeOut_C3 As System.Windows.Forms.TextBox
    Public WithEvents cmbParidade_C3 As System.Windows.Forms.ComboBox
    Public WithEvents cmbBR_C3 As System.Windows.Forms.ComboBox
    Public WithEvents txtTimeOut_C4 As System.Windows.Forms.TextBox
    Public WithEvents cmbParidade_C4 As System.Windows.Forms.ComboBox
    Public WithEvents cmbBR_C4 As System.Windows.Forms.ComboBox
    Friend WithEvents nUDEndFinal_C1 As NumericUpDown
    Friend WithEvents nUDEndInit_C1 As NumericUpDown
    Friend WithEvents nUDEndFinal_C2 As NumericUpDown
    Friend WithEvents nUDEndInit_C2 As NumericUpDown
    Friend WithEvents nUDEndFinal_C3 As NumericUpDown
    Friend WithEvents nUDEndInit_C3 As NumericUpDown
    Friend WithEvents nUDEndFinal_C4 As NumericUpDown
    Friend WithEvents nUDEndInit_C4 As NumericUpDown
    Public WithEvents cmbMode_C1 As ComboBox
    Public WithEvents cmbMode_C2 As ComboBox
    Public WithEvents cmbMode_C3 As ComboBox
    Public WithEvents cmbMode_C4 As ComboBox
    Public WithEvents txtGateway As System.Windows.Forms.TextBox
    Public WithEvents txtMask As System.Windows.Forms.TextBox
    Public WithEvents txtIPAddress As System.Windows.Forms.TextBox
    Friend WithEvents TSL_InterfaceCard As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents nUDOffset_cmd As System.Windows.Forms.NumericUpDown
    Public WithEvents txtTimeOut_C1 As System.Windows.Forms.TextBox
    Friend WithEvents nUD_KeepAlive As NumericUpDown

    Dim DiscoveryPort As Integer
    ''' <summary>
    ''' These hold the values that validation writes back into the IP, mask and gateway boxes when
    ''' it rejects what was typed.
    ''' </summary>
    Dim fstrIPAddressC As String
    Dim fstrMaskC As String
    Dim fstrGatewayC As String
    Private nodx As TreeNode
    ''' <summary>
    ''' Each array is indexed 0 to 3 for channels C1 to C4 and is Nothing until frmWork_Load has
    ''' run.
    ''' </summary>
    Dim ftxtTimeOut() As TextBox
    Dim fcmbParidade() As ComboBox
    Dim fcmbFlagByPass() As ComboBox
    Dim fcmbBR() As ComboBox
    Dim fnUDEndInit() As System.Windows.Forms.NumericUpDown
    Dim fnUDEndFinal() As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Load fills only element 0 of this array and of fnUDKeepAlive, so elements 1 to 3 stay
    ''' Nothing.
    ''' </summary>
    Dim fnUDOffsetCmd() As System.Windows.Forms.NumericUpDown
    Dim fnUDKeepAlive() As System.Windows.Forms.NumericUpDown


    ''' <summary>
    ''' When this node is set, any mouse movement over the form selects it again in the tree.
    ''' </summary>
    Dim noSelected As TreeNode
#End If

    ''' <summary>
    ''' Returns True only when every field passes. Each rejected field is reset to its fallback
    ''' value and its name is added to one message. Any exception returns False and reports the step
    ''' counter erro, which shows how far the checks got.
    ''' </summary>
    Private Function Fun_ValidarTodosDados() As Boolean
        Dim baddress As Boolean = True
        Dim erro As Integer = 0
        Dim strstr As String = ""
        Try
            baddress = True


            Dim intportaMax As Integer = 0
            erro = 1
            ' For device IDs 16, 21, 26, 32 and 35 only the channel 0 timeout is checked; for any
            ' other ID the timeouts of all four channels are checked.
            If (typDataCurrent(0, gintIndexNode).ID = 16 Or typDataCurrent(0, gintIndexNode).ID = 21 Or typDataCurrent(0, gintIndexNode).ID = 26 Or typDataCurrent(0, gintIndexNode).ID = 32 Or typDataCurrent(0, gintIndexNode).ID = 35) Then
                intportaMax = 0
                erro = 2
            Else
                intportaMax = 3
                erro = 3
            End If


            Dim blIp = False
            Dim strValid As String = ""
            Dim strSplit As Object()
            strValid = "Invalid values for: "
            erro = 4
            ' The first octet is compared to 224 by late-bound numeric conversion, so a
            ' non-numeric octet raises an exception and ends up in the Catch. With fewer than four
            ' parts, reading strSplit(3) also throws.
            strSplit = Split(Me.txtIPAddress.Text, ".")
            strstr = CStr(strSplit(0))
            erro = 5
            If strSplit(0) < 224 Then
                blIp = IsIpAddressValid(Me.txtIPAddress.Text)
                erro = 6
                If strSplit(3) = 255 Then
                    blIp = False
                End If
                If blIp = False Then
                    Me.txtIPAddress.Text = fstrIPAddressC
                    strValid &= "IP Address"
                End If
            Else
                Me.txtIPAddress.Text = fstrIPAddressC
                strValid &= "IP Address"
            End If

            erro = 7
            Dim blgw As Boolean = False
            strSplit = Split(Me.txtGateway.Text, ".")
            ' An empty gateway is accepted: blgw is set to True and the box keeps its text.
            If Not (strSplit(0) = "") Then
                erro = 8
                If strSplit(0) < 224 Then
                    blgw = IsIpAddressValid(Me.txtGateway.Text)
                    erro = 9
                    If blgw = False Then
                        Me.txtGateway.Text = fstrGatewayC
                        strValid &= "Gateway IP"
                    End If
                Else
                    Me.txtGateway.Text = fstrGatewayC
                    strValid &= "Gateway IP"
                End If
                erro = 10
            Else
                blgw = True

            End If
            Dim bSubnet As Boolean = False
            ' Unlike the IP and gateway, the mask gets no first-octet limit and goes straight to
            ' IsIpAddressValid.
            bSubnet = IsIpAddressValid(Me.txtMask.Text)
            If bSubnet = False Then
                Me.txtMask.Text = fstrMaskC
                strValid &= ", Mask"
            End If
            Dim bMac As Boolean = False
            erro = 11
            bMac = CBool(IsMAC(Me.txtMacAddress.Text))
            erro = 12
            If bMac = False Then
                ' A rejected MAC falls back to the value in the current device record, not to a
                ' field of this form.
                Me.txtMacAddress.Text = typDataCurrent(0, gintIndexNode).Mac
                strValid &= ", Mac Address"
            End If
            erro = 13
            Dim bSerial As Boolean = True
            ' A serial above 65535 is rejected. Empty or non-numeric text makes CLng throw, which
            ' ends in the Catch.
            If CLng(Me.txtSerialShow.Text) > 65535 Then
                Me.txtSerialShow.Text = CStr(typDataCurrent(0, gintIndexNode).serial)
                strValid &= ", Serial number"
                bSerial = False
            End If
            Dim boTimeOut As Boolean = True
            erro = 13
            ' Every channel that fails is reset to the same single TimeOut value from the device
            ' record.
            For i As Integer = 0 To intportaMax
                If CLng(Me.ftxtTimeOut(i).Text) > 65535 Then
                    Me.ftxtTimeOut(i).Text = CStr(typDataCurrent(0, gintIndexNode).TimeOut)
                    strValid &= ", Time Out."
                    boTimeOut = False
                End If
            Next i
            ' One message lists every rejected field, and the function then returns False.
            If Not blIp Or Not bMac Or Not bSubnet Or Not bSerial Or Not boTimeOut Or Not blgw Then
                MsgBox(strValid, MsgBoxStyle.Critical)
                baddress = False
            End If

        Catch ex As Exception

            baddress = False
            MsgBox("Fun_ValidarTodosDados, Error number:  " & erro & "  " & strstr, MsgBoxStyle.Critical)
        End Try
        Return baddress
    End Function
    Private Sub Command1_Click()
    End Sub
    ''' <summary>
    ''' Passes False where Load passes True in the fourth and last arguments, reversing the menu and
    ''' toolbar state set on load.
    ''' </summary>
    Private Sub frmWGE701_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGateway, Nothing, True, False, frmMain._tbToolBar_Gateway, Nothing, True, False)
    End Sub


    ''' <summary>
    ''' This Sub has no Handles clause, so InitResizeArray runs only when some code calls it.
    ''' </summary>
    Private Sub Form_Initialize_Renamed()
        InitResizeArray()
    End Sub

    Private Sub frmWork_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        TSL_InterfaceCard.Text = ""
        DiscoveryPort = 4664

        ' ReDim with an upper bound of 3 gives four elements, indexes 0 to 3, matching the four
        ' channels.
        ReDim fcmbBR(3)
        ReDim fcmbParidade(3)
        ReDim fcmbFlagByPass(3)
        ReDim ftxtTimeOut(3)
        ReDim fnUDEndInit(3)
        ReDim fnUDEndFinal(3)
        ReDim fnUDOffsetCmd(3)
        ReDim fnUDKeepAlive(3)

        fcmbBR(0) = Me.cmbBR_C1
        fcmbBR(1) = Me.cmbBR_C2
        fcmbBR(2) = Me.cmbBR_C3
        fcmbBR(3) = Me.cmbBR_C4

        fcmbParidade(0) = Me.cmbParidade_C1
        fcmbParidade(1) = Me.cmbParidade_C2
        fcmbParidade(2) = Me.cmbParidade_C3
        fcmbParidade(3) = Me.cmbParidade_C4

        fcmbFlagByPass(0) = Me.cmbMode_C1
        fcmbFlagByPass(1) = Me.cmbMode_C2
        fcmbFlagByPass(2) = Me.cmbMode_C3
        fcmbFlagByPass(3) = Me.cmbMode_C4

        ftxtTimeOut(0) = Me.txtTimeOut_C1
        ftxtTimeOut(1) = Me.txtTimeOut_C2
        ftxtTimeOut(2) = Me.txtTimeOut_C3
        ftxtTimeOut(3) = Me.txtTimeOut_C4


        fnUDEndInit(0) = Me.nUDEndInit_C1
        fnUDEndInit(1) = Me.nUDEndInit_C2
        fnUDEndInit(2) = Me.nUDEndInit_C3
        fnUDEndInit(3) = Me.nUDEndInit_C4

        fnUDEndFinal(0) = Me.nUDEndFinal_C1
        fnUDEndFinal(1) = Me.nUDEndFinal_C2
        fnUDEndFinal(2) = Me.nUDEndFinal_C3
        fnUDEndFinal(3) = Me.nUDEndFinal_C4

        fnUDOffsetCmd(0) = Me.nUDOffset_cmd
        fnUDKeepAlive(0) = Me.nUD_KeepAlive


        ' Items are added without clearing the lists first, so if this ran again each entry would
        ' appear twice.
        Dim i As Integer = 0
        For i = 0 To fcmbBR.Length - 1
            fcmbBR(i).Items.Add("9600")
            fcmbBR(i).Items.Add("19200")
            fcmbBR(i).Items.Add("38400")
            fcmbBR(i).Items.Add("57600")
            fcmbBR(i).Items.Add("115200")
        Next
        For i = 0 To fcmbParidade.Length - 1
            fcmbParidade(i).Items.Add("NONE")
            fcmbParidade(i).Items.Add("ODD")
            fcmbParidade(i).Items.Add("EVEN")

        Next

        ' The tree is rebuilt with one expanded root node whose key is "Root".
        trwGate.Nodes.Clear()
        nodx = trwGate.Nodes.Add("Root", "Wirebus Gateway")
        nodx.Expand()

        txtSerialShow.Text = ""
        lblFirmVersionShow.Text = ""


        ' The form opens with the logo visible and the device group hidden.
        picLogo.Visible = True
        gbDevice.Visible = False
        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuGateway, Nothing, True, True, frmMain._tbToolBar_Gateway, Nothing, True, True)
    End Sub

    Private Sub MultiPage1_Change()
    End Sub


    Private Sub MMControl1_Done(ByRef NotifyCode As Short)
    End Sub

    Private Sub Frame3_DragDrop(ByRef Source As System.Windows.Forms.Control, ByRef X As Single, ByRef Y As Single)
    End Sub

    Private Sub Picture2_Click()
    End Sub

    ''' <summary>
    ''' Uses the noSelected field to put the tree selection back on that node.
    ''' </summary>
    Private Sub frmWGE701_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If Not IsNothing(noSelected) Then
            Me.trwGate.SelectedNode = noSelected
        End If

    End Sub

    Private Sub frmWork_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize


    End Sub

    ''' <summary>
    ''' Empty handler for the SckUDP ClientSizeChanged event.
    ''' </summary>
    Private Sub SckUDP_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SckUDP.ClientSizeChanged

    End Sub


End Class

