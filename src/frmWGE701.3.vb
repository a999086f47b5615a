' Handles each UDP datagram the gateway sends back on the Winsock control. It decodes discovery
' replies and parameter-change replies, stores a discovered device as a new column of the shared
' typDataCurrent array, and fills the form's controls and tree view from that record. The reply
' kind comes from the first ten characters: a leading space or "2" selects a one-byte or two-byte
' type code, and the type code then selects a single-port or four-port field layout. Discovery
' replies pass through decoding, address formatting, storage and display in that order. ChangeALL
' replies instead reset the progress display and restart the search through cmdLocalizar_Click.
' Option Compare Text makes every string comparison here case-insensitive, so the reply tags also
' match in other letter cases.
Option Compare Text

Imports VB = Microsoft.VisualBasic
Imports System.IO.Ports
Imports System.DateTime
Imports System.Convert
Imports AxMSWinsockLib
Imports System.Threading

Partial Friend Class frmWGE701
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The datagram is read as a String through GetData with vbString, so each character carries
    ''' one byte and Asc turns it back into a number. All field positions below are 1-based Mid
    ''' positions. If a datagram is shorter than a position being read, Mid returns an empty string
    ''' and Asc raises ArgumentException. That failure, like any other in the decoding, ends in the
    ''' outer Catch, which shows the logo and an error box.
    ''' </summary>
    Private Sub SckUDP_DataArrival(ByVal eventSender As System.Object, ByVal eventArgs As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent) Handles SckUDP.DataArrival
        ' Set to 1 for a discovery reply and 2 for a ChangeALL reply, and left at 0 otherwise. The
        ' tree update near the end branches on it.
        Dim intControle As Integer = 0
        ' Holds the device type code. It is an Integer because the "2" layout builds the code from
        ' two bytes.
        Dim byt_TipoEq As Integer = 0
        Dim str_data As String = ""
        Dim I As Integer = 0
        Dim Device_MAC_Aux As String
        Dim Device_IP_Aux As String
        Dim Device_Mask_Aux As String
        Dim Device_MAC As String = ""
        Dim Device_IP As String = ""
        Dim Device_Mask As String = ""
        Dim Gateway_IP As String = ""
        Dim intBR() As Integer
        Dim intTimeOut() As Integer
        Dim intParid() As Integer
        Dim intSerial() As Integer
        Dim intFirmV_major() As Integer
        Dim intFirmV_minor() As Integer
        Dim intFirmV_revision() As Integer
        Dim intEndi() As Integer
        Dim intEndf() As Integer
        Dim intFlagByPass() As Integer
        ' Filled only for type 35, and only at index 0.
        Dim intOffsetComm() As Long
        Dim intKeepAlive() As Integer

        ' When True, the handler pauses 200 ms before re-running the search after a ChangeALL
        ' reply.
        Dim I_enable As Boolean = False
        ' Raw four bytes of the gateway address, read only for type 26.
        Dim Str_Gateway As String = ""


        'Get recived data
        Dim intSize As Integer
        intSize = eventArgs.bytesTotal

        Try

            ' The status label is cleared and the upload button hidden until the type is known;
            ' the button is shown again further down only for type 21.
            TSL_InterfaceCard.Text = ""
            Me.cmdUploadConfig.Visible = False

            ' Raised while a reply is being decoded and cleared only after the controls are
            ' filled. The ChangeALL returns and the error paths therefore leave it True.
            fblnDataArrivalState = True

            ' Reads at most 1024 characters of the pending datagram.
            Call SckUDP.GetData(str_data, vbString, 1024)

            ' Only replies starting with a space or "2" are accepted. Any other datagram shows an
            ' error box and returns before any device data is touched.
            If Mid(str_data, 1, 1) = " " Or Mid(str_data, 1, 1) = "2" Then
                'Disp(Gateway) send response to the Broadcast FindDevices command
                If Mid(str_data, 1, 10) = " RequestIP" Then
                    ' In the space layout the type code is the single byte at 11, followed by IP
                    ' at 12-15, MAC at 16-21, mask at 22-25 and per-port fields from 26.
                    byt_TipoEq = Asc(Mid(str_data, 11, 1))
                    intControle = 1

                    ' Single-port layout: baud code at 26, timeout at 27-28, parity at 29, serial
                    ' at 30-31, firmware major, minor and revision at 32-34. Two-byte values are
                    ' high byte first; for example, timeout bytes 1 and 44 give 1*256+44 = 300.
                    If byt_TipoEq = 16 Or byt_TipoEq = 32 Or byt_TipoEq = 21 Or byt_TipoEq = 35 Then
                        Device_IP = Mid(str_data, 12, 4)
                        Device_MAC = Mid(str_data, 16, 6)
                        Device_Mask = Mid(str_data, 22, 4)

                        ReDim intBR(0)
                        ReDim intTimeOut(0)
                        ReDim intParid(0)
                        ReDim intSerial(0)
                        ReDim intFirmV_major(0)
                        ReDim intFirmV_minor(0)
                        ReDim intFirmV_revision(0)

                        intBR(0) = Asc(Mid(str_data, 26, 1))
                        intTimeOut(0) = (Asc(Mid(str_data, 27, 1)) * 256) + Asc(Mid(str_data, 28, 1))
                        intParid(0) = Asc(Mid(str_data, 29, 1))
                        intSerial(0) = (Asc(Mid(str_data, 30, 1)) * 256) + Asc(Mid(str_data, 31, 1))
                        intFirmV_major(0) = Asc(Mid(str_data, 32, 1))
                        intFirmV_minor(0) = Asc(Mid(str_data, 33, 1))
                        intFirmV_revision(0) = Asc(Mid(str_data, 34, 1))
                        ' The bypass byte at 35 is read for every type except 21 once the minor
                        ' version is 2 or more, whatever the major version, and always for type
                        ' 35.
                        If (byt_TipoEq <> 21 And intFirmV_minor(0) >= 2) Or byt_TipoEq = 35 Then 'V1.3C or newer SE10 gateway
                            ReDim intFlagByPass(0)
                            intFlagByPass(0) = Asc(Mid(str_data, 35, 1))
                        End If
                        ' Type 35 adds a two-byte command offset at 36-37, high byte first. For
                        ' type 35 this overlaps the position the bypass test above just read.
                        If byt_TipoEq = 35 Then 'V1.33 or newer LME-110 gateway
                            ReDim intOffsetComm(0)
                            intOffsetComm(0) = (Asc(Mid(str_data, 36, 1)) * 256) + Asc(Mid(str_data, 37, 1))
                        End If

                        ' Type 21 with firmware 1.0.25 or newer carries the bypass flag at 35 and the
                        ' keep-alive value at 36.
                        If byt_TipoEq = 21 And (intFirmV_major(0) > 1 Or (intFirmV_major(0) = 1 And (intFirmV_minor(0) > 0 Or intFirmV_revision(0) >= 25))) Then
                            ReDim intFlagByPass(0)
                            intFlagByPass(0) = Asc(Mid(str_data, 35, 1))
                            ReDim intKeepAlive(0)
                            intKeepAlive(0) = Asc(Mid(str_data, 36, 1))
                        End If

                        ' Single-port records carry no address range, so start and end addresses
                        ' are stored as 0.
                        ReDim intEndi(0)
                        intEndi(0) = 0
                        ReDim intEndf(0)
                        intEndf(0) = 0
                    Else

                        ' Any type code outside the single-port set takes the four-port layout.
                        ' Port 0 has the full block at 26-36, which includes serial, firmware, and
                        ' start and end address. Ports 1 to 3 each have a six-byte block at 37, 43
                        ' and 49: baud, two-byte timeout, parity, start, end. Serial and firmware
                        ' exist only for port 0, so entries 1 to 3 of those arrays stay 0.
                        Device_IP = Mid(str_data, 12, 4)
                        Device_MAC = Mid(str_data, 16, 6)
                        Device_Mask = Mid(str_data, 22, 4)

                        ReDim intBR(3)
                        ReDim intTimeOut(3)
                        ReDim intParid(3)
                        ReDim intSerial(3)
                        ReDim intFirmV_major(3)
                        ReDim intFirmV_minor(3)
                        ReDim intFirmV_revision(3)
                        ReDim intEndi(3)
                        ReDim intEndf(3)
                        ReDim intFlagByPass(3)

                        intBR(0) = Asc(Mid(str_data, 26, 1))
                        intTimeOut(0) = (Asc(Mid(str_data, 27, 1)) * 256) + Asc(Mid(str_data, 28, 1))
                        intParid(0) = Asc(Mid(str_data, 29, 1))
                        intSerial(0) = (Asc(Mid(str_data, 30, 1)) * 256) + Asc(Mid(str_data, 31, 1))
                        intFirmV_major(0) = Asc(Mid(str_data, 32, 1))
                        intFirmV_minor(0) = Asc(Mid(str_data, 33, 1))
                        intFirmV_revision(0) = Asc(Mid(str_data, 34, 1))
                        intEndi(0) = Asc(Mid(str_data, 35, 1))
                        intEndf(0) = Asc(Mid(str_data, 36, 1))
                        intBR(1) = Asc(Mid(str_data, 37, 1))
                        intTimeOut(1) = (Asc(Mid(str_data, 38, 1)) * 256) + Asc(Mid(str_data, 39, 1))
                        intParid(1) = Asc(Mid(str_data, 40, 1))
                        intEndi(1) = Asc(Mid(str_data, 41, 1))
                        intEndf(1) = Asc(Mid(str_data, 42, 1))
                        intBR(2) = Asc(Mid(str_data, 43, 1))
                        intTimeOut(2) = (Asc(Mid(str_data, 44, 1)) * 256) + Asc(Mid(str_data, 45, 1))
                        intParid(2) = Asc(Mid(str_data, 46, 1))
                        intEndi(2) = Asc(Mid(str_data, 47, 1))
                        intEndf(2) = Asc(Mid(str_data, 48, 1))
                        intBR(3) = Asc(Mid(str_data, 49, 1))
                        intTimeOut(3) = (Asc(Mid(str_data, 50, 1)) * 256) + Asc(Mid(str_data, 51, 1))
                        intParid(3) = Asc(Mid(str_data, 52, 1))
                        intEndi(3) = Asc(Mid(str_data, 53, 1))
                        ' The last end address depends on the type: 20 takes position 53, 33 takes
                        ' position 55, and any other type leaves it at 0.
                        If byt_TipoEq = 20 Then
                            intEndf(3) = Asc(Mid(str_data, 53, 1))
                        ElseIf byt_TipoEq = 33 Then
                            intEndf(3) = Asc(Mid(str_data, 55, 1))
                        End If

                        ' The firmware test accepts 1.2.3 and later. For example, 1.2.3 passes
                        ' through the third clause, 1.3.0 through the second and 2.0.0 through the
                        ' first, while 1.2.2 fails. One bypass byte is copied to all four ports;
                        ' each port's own bit is picked out when the record is stored.
                        If (intFirmV_major(0) > 1 Or (intFirmV_major(0) = 1 And intFirmV_minor(0) > 2) Or (intFirmV_major(0) = 1 And intFirmV_minor(0) = 2 And intFirmV_revision(0) >= 3)) And byt_TipoEq = 20 Then 'V1.2C or newer
                            intFlagByPass(0) = Asc(Mid(str_data, 54, 1))
                            intFlagByPass(1) = Asc(Mid(str_data, 54, 1))
                            intFlagByPass(2) = Asc(Mid(str_data, 54, 1))
                            intFlagByPass(3) = Asc(Mid(str_data, 54, 1))
                        ElseIf byt_TipoEq = 33 Then 'For the moment all the equipments are sent in the same operation mode (Transparent)
                            intFlagByPass(0) = Asc(Mid(str_data, 54, 1))
                            intFlagByPass(1) = Asc(Mid(str_data, 54, 1))
                            intFlagByPass(2) = Asc(Mid(str_data, 54, 1))
                            intFlagByPass(3) = Asc(Mid(str_data, 54, 1))
                        End If
                    End If

                    ' Stops the progress bar and the command timers, restores the button captions
                    ' and reports the connection. The device group shown here is hidden again when
                    ' the tree is updated below.
                    progBar.Value = 0
                    progBar.Visible = False
                    msngStartTime = 0
                    tmrProgress.Enabled = False
                    tmrSendCmd.Enabled = False
                    cmdLocalizar.Text = "Find"
                    stbGeral.Items.Item(0).Text = "Device connected."
                    picLogo.Visible = False
                    gbDevice.Visible = True
                    cmdEnviar.Text = "Send"

                    'Disp(Gateway) send response to the Broadcast FindDevices command
                ElseIf Mid(str_data, 1, 10) = "2RequestIP" Then
                    ' The two-byte type code is high byte first at 11-12; for example, bytes 0 and
                    ' 20 give 20. Every later field sits one position further right than in the
                    ' space layout: IP at 13, MAC at 17, mask at 23, per-port fields from 27.
                    byt_TipoEq = Asc(Mid(str_data, 11, 1)) * 256 + Asc(Mid(str_data, 12, 1))
                    intControle = 1

                    ' A type code that matches none of these branches leaves the addresses and
                    ' arrays empty. The MAC formatting below then raises, and the outer Catch
                    ' reports the error.
                    If byt_TipoEq = 16 Or byt_TipoEq = 21 Or byt_TipoEq = 32 Or byt_TipoEq = 35 Then
                        Device_IP = Mid(str_data, 13, 4)
                        Device_MAC = Mid(str_data, 17, 6)
                        Device_Mask = Mid(str_data, 23, 4)

                        ReDim intBR(0)
                        ReDim intTimeOut(0)
                        ReDim intParid(0)
                        ReDim intSerial(0)
                        ReDim intFirmV_major(0)
                        ReDim intFirmV_minor(0)
                        ReDim intFirmV_revision(0)

                        intBR(0) = Asc(Mid(str_data, 27, 1))
                        intTimeOut(0) = (Asc(Mid(str_data, 28, 1)) * 256) + Asc(Mid(str_data, 29, 1))
                        intParid(0) = Asc(Mid(str_data, 30, 1))
                        intSerial(0) = (Asc(Mid(str_data, 31, 1)) * 256) + Asc(Mid(str_data, 32, 1))
                        intFirmV_major(0) = Asc(Mid(str_data, 33, 1))
                        intFirmV_minor(0) = Asc(Mid(str_data, 34, 1))
                        intFirmV_revision(0) = Asc(Mid(str_data, 35, 1))
                        ' In this layout the bypass and keep-alive reads are alternatives. Type 21
                        ' from firmware 1.0.25 reads bypass at 36 and keep-alive at 37; for
                        ' example, 1.0.24 reads neither, while 1.1.0 reads both.
                        If (byt_TipoEq <> 21 And intFirmV_minor(0) >= 2) Or byt_TipoEq = 35 Then 'V1.3C or newer SE10 gateway
                            ReDim intFlagByPass(0)
                            intFlagByPass(0) = Asc(Mid(str_data, 36, 1))
                        ElseIf byt_TipoEq = 21 And (intFirmV_major(0) > 1 Or (intFirmV_major(0) = 1 And (intFirmV_minor(0) > 0 Or intFirmV_revision(0) >= 25))) Then
                            ReDim intFlagByPass(0)
                            intFlagByPass(0) = Asc(Mid(str_data, 36, 1))
                            ReDim intKeepAlive(0)
                            intKeepAlive(0) = Asc(Mid(str_data, 37, 1))
                        End If
                        ' The type 35 offset is at 37-38, high byte first, one position after the
                        ' space layout.
                        If byt_TipoEq = 35 Then  'V1.33 or newer LME-110 gateway
                            ReDim intOffsetComm(0)
                            intOffsetComm(0) = (Asc(Mid(str_data, 37, 1)) * 256) + Asc(Mid(str_data, 38, 1))
                        End If
                        ReDim intEndi(0)
                        intEndi(0) = 0
                        ReDim intEndf(0)
                        intEndf(0) = 0
                    ElseIf byt_TipoEq = 20 Then
                        Device_IP = Mid(str_data, 13, 4)
                        Device_MAC = Mid(str_data, 17, 6)
                        Device_Mask = Mid(str_data, 23, 4)

                        ReDim intBR(3)
                        ReDim intTimeOut(3)
                        ReDim intParid(3)
                        ReDim intSerial(3)
                        ReDim intFirmV_major(3)
                        ReDim intFirmV_minor(3)
                        ReDim intFirmV_revision(3)
                        ReDim intEndi(3)
                        ReDim intEndf(3)
                        ReDim intFlagByPass(3)

                        intBR(0) = Asc(Mid(str_data, 27, 1))
                        intTimeOut(0) = (Asc(Mid(str_data, 28, 1)) * 256) + Asc(Mid(str_data, 29, 1))
                        intParid(0) = Asc(Mid(str_data, 30, 1))
                        intSerial(0) = (Asc(Mid(str_data, 31, 1)) * 256) + Asc(Mid(str_data, 32, 1))
                        intFirmV_major(0) = Asc(Mid(str_data, 33, 1))
                        intFirmV_minor(0) = Asc(Mid(str_data, 34, 1))
                        intFirmV_revision(0) = Asc(Mid(str_data, 35, 1))
                        intEndi(0) = Asc(Mid(str_data, 36, 1))
                        intEndf(0) = Asc(Mid(str_data, 37, 1))
                        intBR(1) = Asc(Mid(str_data, 38, 1))
                        intTimeOut(1) = (Asc(Mid(str_data, 39, 1)) * 256) + Asc(Mid(str_data, 40, 1))
                        intParid(1) = Asc(Mid(str_data, 41, 1))
                        intEndi(1) = Asc(Mid(str_data, 42, 1))
                        intEndf(1) = Asc(Mid(str_data, 43, 1))
                        intBR(2) = Asc(Mid(str_data, 44, 1))
                        intTimeOut(2) = (Asc(Mid(str_data, 45, 1)) * 256) + Asc(Mid(str_data, 46, 1))
                        intParid(2) = Asc(Mid(str_data, 47, 1))
                        intEndi(2) = Asc(Mid(str_data, 48, 1))
                        intEndf(2) = Asc(Mid(str_data, 49, 1))
                        intBR(3) = Asc(Mid(str_data, 50, 1))
                        intTimeOut(3) = (Asc(Mid(str_data, 51, 1)) * 256) + Asc(Mid(str_data, 52, 1))
                        intParid(3) = Asc(Mid(str_data, 53, 1))
                        intEndi(3) = Asc(Mid(str_data, 54, 1))
                        intEndf(3) = Asc(Mid(str_data, 55, 1))

                        ' This is the same 1.2.3-or-later firmware test as the space layout,
                        ' reading the shared bypass byte one position later.
                        If (intFirmV_major(0) > 1 Or (intFirmV_major(0) = 1 And intFirmV_minor(0) > 2) Or (intFirmV_major(0) = 1 And intFirmV_minor(0) = 2 And intFirmV_revision(0) >= 3)) And byt_TipoEq = 20 Then 'V1.2C or newer
                            intFlagByPass(0) = Asc(Mid(str_data, 55, 1))
                            intFlagByPass(1) = Asc(Mid(str_data, 55, 1))
                            intFlagByPass(2) = Asc(Mid(str_data, 55, 1))
                            intFlagByPass(3) = Asc(Mid(str_data, 55, 1))
                        End If
                    ElseIf byt_TipoEq = 26 Then
                        ' Type 26 carries only the serial number and firmware (31 to 35) plus a
                        ' 4-byte gateway address. The gateway sits at 27 for firmware 2.3 or
                        ' newer, and at 37 otherwise.
                        Device_IP = Mid(str_data, 13, 4)
                        Device_MAC = Mid(str_data, 17, 6)
                        Device_Mask = Mid(str_data, 23, 4)

                        ReDim intSerial(0)
                        ReDim intFirmV_major(0)
                        ReDim intFirmV_minor(0)
                        ReDim intFirmV_revision(0)

                        intSerial(0) = (Asc(Mid(str_data, 31, 1)) * 256) + Asc(Mid(str_data, 32, 1))
                        intFirmV_major(0) = Asc(Mid(str_data, 33, 1))
                        intFirmV_minor(0) = Asc(Mid(str_data, 34, 1))
                        intFirmV_revision(0) = Asc(Mid(str_data, 35, 1))


                        ' Examples: firmware 2.3.0 or 3.0.0 takes the gateway from 27, while 2.2.9
                        ' takes it from 37.
                        If (intFirmV_major(0) > 2 Or (intFirmV_major(0) = 2 And intFirmV_minor(0) >= 3)) Then
                            Str_Gateway = Mid(str_data, 27, 4)
                        Else
                            Str_Gateway = Mid(str_data, 37, 4)
                        End If

                        'Creating the unused fields to compatibilize with other entries
                        ReDim intBR(0)
                        intBR(0) = 0
                        ReDim intTimeOut(0)
                        intTimeOut(0) = 0
                        ReDim intParid(0)
                        intParid(0) = 0
                        ReDim intEndi(0)
                        intEndi(0) = 0
                        ReDim intEndf(0)
                        intEndf(0) = 0
                        ReDim intFlagByPass(0)
                        intFlagByPass(0) = 0
                    End If

                    progBar.Value = 0
                    progBar.Visible = False
                    msngStartTime = 0
                    tmrProgress.Enabled = False
                    tmrSendCmd.Enabled = False
                    cmdLocalizar.Text = "Find"
                    stbGeral.Items.Item(0).Text = "Device connected."
                    picLogo.Visible = False
                    gbDevice.Visible = True
                    cmdEnviar.Text = "Send"

                    'Disp(Gateway) send response to the command ChangeAll
                ElseIf Mid(str_data, 1, 10) = " ChangeALL" Then
                    ' ChangeALL replies put IP at 17, MAC at 21, mask at 27 and fields from 31.
                    ' The type code is not in the reply; it is taken from port 0 of the record at
                    ' gintIndexNode. That index must still point at the device that was changed.
                    Device_IP = Mid(str_data, 17, 4)
                    Device_MAC = Mid(str_data, 21, 6)
                    Device_Mask = Mid(str_data, 27, 4)
                    byt_TipoEq = typDataCurrent(0, gintIndexNode).ID

                    intControle = 2
                    If byt_TipoEq = 16 Or byt_TipoEq = 21 Or byt_TipoEq = 32 Or byt_TipoEq = 35 Then
                        'Obtain the parameteres sent in the the ChangeALL answer
                        ReDim intBR(0)
                        ReDim intTimeOut(0)
                        ReDim intParid(0)
                        ReDim intSerial(0)
                        ReDim intFirmV_major(0)
                        ReDim intFirmV_minor(0)
                        ReDim intFirmV_revision(0)

                        intBR(0) = Asc(Mid(str_data, 31, 1))
                        intTimeOut(0) = (Asc(Mid(str_data, 32, 1)) * 256) + Asc(Mid(str_data, 33, 1))
                        intParid(0) = Asc(Mid(str_data, 34, 1))
                        intSerial(0) = (Asc(Mid(str_data, 35, 1)) * 256) + Asc(Mid(str_data, 36, 1))
                        intFirmV_major(0) = Asc(Mid(str_data, 37, 1))
                        intFirmV_minor(0) = Asc(Mid(str_data, 38, 1))
                        intFirmV_revision(0) = Asc(Mid(str_data, 39, 1))
                        ' The bypass byte at 40 is read for types 32 and 35, and for type 16 from
                        ' minor version 2.
                        If byt_TipoEq = 32 Or byt_TipoEq = 35 Or ((byt_TipoEq = 16 Or byt_TipoEq = 20) And intFirmV_minor(0) >= 2) Then 'V1.33 or newer and SE10 gateway
                            ReDim intFlagByPass(0)
                            intFlagByPass(0) = Asc(Mid(str_data, 40, 1))
                        End If
                        If byt_TipoEq = 35 Then 'V1.33 or newer LME-110 gateway
                            ReDim intOffsetComm(0)
                            intOffsetComm(0) = (Asc(Mid(str_data, 41, 1)) * 256) + Asc(Mid(str_data, 42, 1))
                        End If
                        ' Type 21 from firmware 1.0.25 has bypass at 40 and keep-alive at 41.
                        ' These are five positions after the space-layout discovery reply,
                        ' matching the shift of the field block from 26 to 31.
                        If byt_TipoEq = 21 And (intFirmV_major(0) > 1 Or (intFirmV_major(0) = 1 And (intFirmV_minor(0) > 0 Or intFirmV_revision(0) >= 25))) Then
                            ReDim intFlagByPass(0)
                            intFlagByPass(0) = Asc(Mid(str_data, 40, 1))
                            ReDim intKeepAlive(0)
                            intKeepAlive(0) = Asc(Mid(str_data, 41, 1))
                        End If

                    ElseIf byt_TipoEq = 20 Then

                        ReDim intBR(3)
                        ReDim intTimeOut(3)
                        ReDim intParid(3)
                        ReDim intSerial(3)
                        ReDim intFirmV_major(3)
                        ReDim intFirmV_minor(3)
                        ReDim intFirmV_revision(3)
                        ReDim intEndi(3)
                        ReDim intEndf(3)
                        ReDim intFlagByPass(3)

                        intBR(0) = Asc(Mid(str_data, 31, 1))
                        intTimeOut(0) = (Asc(Mid(str_data, 32, 1)) * 256) + Asc(Mid(str_data, 33, 1))
                        intParid(0) = Asc(Mid(str_data, 34, 1))
                        intSerial(0) = (Asc(Mid(str_data, 35, 1)) * 256) + Asc(Mid(str_data, 36, 1))
                        intFirmV_major(0) = Asc(Mid(str_data, 37, 1))
                        intFirmV_minor(0) = Asc(Mid(str_data, 38, 1))
                        intFirmV_revision(0) = Asc(Mid(str_data, 39, 1))
                        intEndi(0) = Asc(Mid(str_data, 40, 1))
                        intEndf(0) = Asc(Mid(str_data, 41, 1))
                        intBR(1) = Asc(Mid(str_data, 42, 1))
                        intTimeOut(1) = (Asc(Mid(str_data, 43, 1)) * 256) + Asc(Mid(str_data, 44, 1))
                        intParid(1) = Asc(Mid(str_data, 45, 1))
                        intEndi(1) = Asc(Mid(str_data, 46, 1))
                        intEndf(1) = Asc(Mid(str_data, 47, 1))
                        intBR(2) = Asc(Mid(str_data, 48, 1))
                        intTimeOut(2) = (Asc(Mid(str_data, 49, 1)) * 256) + Asc(Mid(str_data, 50, 1))
                        intParid(2) = Asc(Mid(str_data, 51, 1))
                        intEndi(2) = Asc(Mid(str_data, 52, 1))
                        intEndf(2) = Asc(Mid(str_data, 53, 1))
                        intBR(3) = Asc(Mid(str_data, 54, 1))
                        intTimeOut(3) = (Asc(Mid(str_data, 55, 1)) * 256) + Asc(Mid(str_data, 56, 1))
                        intParid(3) = Asc(Mid(str_data, 57, 1))
                        intEndi(3) = Asc(Mid(str_data, 58, 1))
                        intEndf(3) = Asc(Mid(str_data, 58, 1))

                        If (intFirmV_major(0) > 1 Or (intFirmV_major(0) = 1 And intFirmV_minor(0) > 2) Or (intFirmV_major(0) = 1 And intFirmV_minor(0) = 2 And intFirmV_revision(0) >= 3)) And byt_TipoEq = 20 Then 'V1.2C or newer
                            intFlagByPass(0) = Asc(Mid(str_data, 59, 1))
                            intFlagByPass(1) = Asc(Mid(str_data, 59, 1))
                            intFlagByPass(2) = Asc(Mid(str_data, 59, 1))
                            intFlagByPass(3) = Asc(Mid(str_data, 59, 1))
                        End If
                    ElseIf byt_TipoEq = 26 Then
                        ReDim intBR(0)
                        ReDim intTimeOut(0)
                        ReDim intParid(0)
                        ReDim intSerial(0)
                        ReDim intFirmV_major(0)
                        ReDim intFirmV_minor(0)
                        ReDim intFirmV_revision(0)

                        intBR(0) = Asc(Mid(str_data, 31, 1))
                        intTimeOut(0) = (Asc(Mid(str_data, 32, 1)) * 256) + Asc(Mid(str_data, 33, 1))
                        intParid(0) = Asc(Mid(str_data, 34, 1))
                        intSerial(0) = (Asc(Mid(str_data, 35, 1)) * 256) + Asc(Mid(str_data, 36, 1))
                        intFirmV_major(0) = Asc(Mid(str_data, 37, 1))
                        intFirmV_minor(0) = Asc(Mid(str_data, 38, 1))
                        intFirmV_revision(0) = Asc(Mid(str_data, 39, 1))

                        If (byt_TipoEq = 16 Or byt_TipoEq = 32) And intFirmV_minor(0) >= 2 Then
                            ReDim intFlagByPass(0)
                            intFlagByPass(0) = Asc(Mid(str_data, 40, 1))
                        End If
                        ' Marks that a 200 ms pause should come before the search is restarted.
                        I_enable = True

                    End If

                    ' Nothing decoded from a ChangeALL reply is written to typDataCurrent. The
                    ' progress display and tmrCmdChangePrm are stopped, and the Find button's
                    ' handler is invoked before returning.
                    progBar.Value = 0
                    progBar.Visible = False
                    msngStartTime = 0
                    tmrProgress.Enabled = False
                    tmrCmdChangePrm.Enabled = False
                    cmdEnviar.Text = "Send"
                    stbGeral.Items(0).Text = "Parameters has changed."

                    If I_enable Then
                        ' Sleep blocks this handler for 200 ms before the Find handler runs.
                        System.Threading.Thread.Sleep(200)
                        I_enable = False
                    End If
                    cmdLocalizar_Click(cmdLocalizar, New System.EventArgs())

                    Exit Sub

                ElseIf Mid(str_data, 1, 10) = "2ChangeALL" Then
                    ' The "2" ChangeALL reply yields only serial at 32-33 and firmware at 34-36.
                    ' The 200 ms pause is always taken on this path.
                    Device_IP = Mid(str_data, 17, 4)
                    Device_MAC = Mid(str_data, 21, 6)
                    Device_Mask = Mid(str_data, 27, 4)
                    byt_TipoEq = typDataCurrent(0, gintIndexNode).ID

                    intControle = 2

                    ReDim intSerial(0)
                    ReDim intFirmV_major(0)
                    ReDim intFirmV_minor(0)
                    ReDim intFirmV_revision(0)

                    intSerial(0) = (Asc(Mid(str_data, 32, 1)) * 256) + Asc(Mid(str_data, 33, 1))
                    intFirmV_major(0) = Asc(Mid(str_data, 34, 1))
                    intFirmV_minor(0) = Asc(Mid(str_data, 35, 1))
                    intFirmV_revision(0) = Asc(Mid(str_data, 36, 1))

                    I_enable = True
                    progBar.Value = 0
                    progBar.Visible = False
                    msngStartTime = 0
                    tmrProgress.Enabled = False
                    tmrCmdChangePrm.Enabled = False
                    cmdEnviar.Text = "Send"
                    stbGeral.Items(0).Text = "Parameters has changed."

                    If I_enable Then
                        System.Threading.Thread.Sleep(200)
                        I_enable = False
                    End If
                    cmdLocalizar_Click(cmdLocalizar, New System.EventArgs())

                    Exit Sub
                ElseIf Mid(str_data, 2, 9) = "ChangeMAC" Then

                End If
            Else
                MsgBox("Error while getting the data from the gateway.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
                Exit Sub
            End If

            'Convert MAC Address to a string variable
            For I = 1 To 6
                ' Each of the six MAC bytes becomes two uppercase hex digits, separated by dots;
                ' for example, bytes 0, 26, 43 start the result as "00.1A.2B". Device_MAC_Aux
                ' starts as Nothing, which concatenates as an empty string.
                If I <> 1 Then
                    If Len(Hex(Asc(Mid(Device_MAC, I, 1)))) = 1 Then
                        Device_MAC_Aux = Device_MAC_Aux + ".0" + Hex(Asc(Mid(Device_MAC, I, 1)))
                    Else
                        Device_MAC_Aux = Device_MAC_Aux + "." + Hex(Asc(Mid(Device_MAC, I, 1)))
                    End If
                Else
                    If Len(Hex(Asc(Mid(Device_MAC, I, 1)))) = 1 Then
                        Device_MAC_Aux = Device_MAC_Aux + "0" + Hex(Asc(Mid(Device_MAC, I, 1)))
                    Else
                        Device_MAC_Aux = Device_MAC_Aux + Hex(Asc(Mid(Device_MAC, I, 1)))
                    End If
                End If
            Next I

            'Add in the TextBox. It can do the verification to see alredy exists
            txtMacAddress.Text = Device_MAC_Aux

            'Convert IP Address to a string variable
            For I = 1 To Len(Device_IP)
                If I <> 1 Then
                    Device_IP_Aux = Device_IP_Aux + "." + CStr(Asc(Mid(Device_IP, I, 1)))
                Else
                    Device_IP_Aux = Device_IP_Aux + CStr(Asc(Mid(Device_IP, I, 1)))
                End If
            Next I
            'Add in the TextBox that displays the current value
            txtIPAddress.Text = Device_IP_Aux

            'Add in the TextBox that displays the current value
            fstrIPAddressC = Device_IP_Aux

            'Convert Mask Address to a string variable
            For I = 1 To Len(Device_Mask)
                If I <> 1 Then
                    If Len(Hex(Asc(Mid(Device_Mask, I, 1)))) = 1 Then
                        Device_Mask_Aux = Device_Mask_Aux + ".0" + CStr(Asc(Mid(Device_Mask, I, 1)))
                    Else
                        Device_Mask_Aux = Device_Mask_Aux + "." + CStr(Asc(Mid(Device_Mask, I, 1)))
                    End If
                Else
                    If Len(Hex(Asc(Mid(Device_Mask, I, 1)))) = 1 Then
                        Device_Mask_Aux = Device_Mask_Aux + "0" + CStr(Asc(Mid(Device_Mask, I, 1)))
                    Else
                        Device_Mask_Aux = Device_Mask_Aux + CStr(Asc(Mid(Device_Mask, I, 1)))
                    End If
                End If
            Next I

            'Factorry current values
            'Add in the TextBox that displays the current value
            fstrMaskC = Device_Mask_Aux
            txtMask.Text = Device_Mask_Aux

            'Converting the data of the Gateway (only for SE10)
            If byt_TipoEq = 26 Then
                ''Gateway
                For I = 1 To Len(Str_Gateway)
                    ' Only type 26 carries a gateway. It is formatted as dotted decimal like the
                    ' IP and stored in fstrGatewayC.
                    If I <> 1 Then
                        Gateway_IP = Gateway_IP + "." + CStr(Asc(Mid(Str_Gateway, I, 1)))
                    Else
                        Gateway_IP = Gateway_IP + CStr(Asc(Mid(Str_Gateway, I, 1)))
                    End If
                Next I
                'Factorry current values
                'Add in the factorry TextBox
                fstrGatewayC = Gateway_IP
                txtGateway.Text = Gateway_IP
            End If


            Dim total_nodes As Int16 = 0
            '' get number of devices in net, show it on treeview
            total_nodes = UBound(typDataCurrent, 2) + 1
            gintIndexNode = total_nodes
            Dim byt_index As Integer = 0

            If byt_TipoEq = 16 Or byt_TipoEq = 21 Or byt_TipoEq = 32 Or byt_TipoEq = 35 Then 'Model WED-701
                ' ReDim Preserve can only grow the last dimension, so the port dimension stays 0
                ' to 3 and one column is added. byt_index is the highest port row filled: 0 for
                ' single-port types and 3 for four-port types. A type outside all three sets gets
                ' no new column, so the writes below fall outside the array and end in the outer
                ' Catch.
                ReDim Preserve typDataCurrent(3, total_nodes)
                byt_index = 0

                'General Tab
                Me.lblfaixaEnd.Visible = False
                Me.nUDEndInit_C1.Visible = False
                Me.Label16.Visible = False
                Me.nUDEndFinal_C1.Visible = False
                Me.txtGateway.Visible = False
                Me.lblGateway.Visible = False

                ' The command-offset controls are shown only for type 35.
                If byt_TipoEq = 35 Then
                    Me.lblOffsetCmd.Visible = True
                    Me.nUDOffset_cmd.Visible = True
                Else
                    Me.lblOffsetCmd.Visible = False
                    Me.nUDOffset_cmd.Visible = False
                End If
            ElseIf byt_TipoEq = 20 Or byt_TipoEq = 33 Then 'Modelo WGE-711 ou LME-220
                ReDim Preserve typDataCurrent(3, total_nodes)
                byt_index = 3

                'General Tab
                Me.lblfaixaEnd.Visible = True
                Me.nUDEndInit_C1.Visible = True
                Me.Label16.Visible = True
                Me.txtGateway.Visible = False
                Me.lblGateway.Visible = False
                ' The fourth end-address control and its label are shown only for type 33.
                If byt_TipoEq = 20 Then
                    Me.nUDEndFinal_C4.Visible = False
                    Me.Label21.Visible = False
                ElseIf byt_TipoEq = 33 Then
                    Me.nUDEndFinal_C4.Visible = True
                    Me.Label21.Visible = True
                End If
            ElseIf byt_TipoEq = 26 Then  ' Modelo WUC-712
                ReDim Preserve typDataCurrent(3, total_nodes)
                byt_index = 0

                'General Tab
                Me.lblfaixaEnd.Visible = False
                Me.nUDEndInit_C1.Visible = False
                Me.Label16.Visible = False
                Me.txtGateway.Visible = True
                Me.lblGateway.Visible = True

            End If
            '-------------------------------------------------------------
            If byt_TipoEq = 26 And (intFirmV_major(0) > 2 Or (intFirmV_major(0) = 2 And intFirmV_minor(0) >= 3)) Then  'SE10 V2.3 or newer
                ' Type 26 from firmware 2.3 gets a single record holding serial, firmware and
                ' gateway, with every serial setting zeroed.
                typDataCurrent(0, total_nodes).ID = byt_TipoEq
                typDataCurrent(0, total_nodes).IP = Device_IP_Aux
                typDataCurrent(0, total_nodes).Mac = Device_MAC_Aux
                typDataCurrent(0, total_nodes).Mask = Device_Mask_Aux
                typDataCurrent(0, total_nodes).BR = 0
                typDataCurrent(0, total_nodes).TimeOut = 0
                typDataCurrent(0, total_nodes).Parity = 0
                typDataCurrent(0, total_nodes).serial = intSerial(0)
                typDataCurrent(0, total_nodes).FirmV.Major = intFirmV_major(0)
                typDataCurrent(0, total_nodes).FirmV.Minor = intFirmV_minor(0)
                typDataCurrent(0, total_nodes).FirmV.Revision = intFirmV_revision(0)
                typDataCurrent(0, total_nodes).EndInit = 0
                typDataCurrent(0, total_nodes).EndFinal = 0
                typDataCurrent(0, total_nodes).FlagByPass = 0
                typDataCurrent(0, total_nodes).Gateway = Gateway_IP

            Else
                ' Copies each port entry from the decoded arrays into the new column.
                For I = 0 To byt_index  ''loops for each serial port: 4 per WGE-711 and 1 per WED-701, SE10
                    typDataCurrent(I, total_nodes).ID = byt_TipoEq
                    typDataCurrent(I, total_nodes).IP = Device_IP_Aux
                    typDataCurrent(I, total_nodes).Mac = Device_MAC_Aux
                    typDataCurrent(I, total_nodes).Mask = Device_Mask_Aux
                    typDataCurrent(I, total_nodes).BR = intBR(I)
                    typDataCurrent(I, total_nodes).TimeOut = intTimeOut(I)
                    typDataCurrent(I, total_nodes).Parity = intParid(I)
                    typDataCurrent(I, total_nodes).serial = intSerial(I)
                    typDataCurrent(I, total_nodes).FirmV.Major = intFirmV_major(I)
                    typDataCurrent(I, total_nodes).FirmV.Minor = intFirmV_minor(I)
                    typDataCurrent(I, total_nodes).FirmV.Revision = intFirmV_revision(I)
                    typDataCurrent(I, total_nodes).EndInit = intEndi(I)
                    typDataCurrent(I, total_nodes).EndFinal = intEndf(I)

                    If (byt_TipoEq <> 21 And intFirmV_minor(0) >= 2) Or byt_TipoEq = 33 Or byt_TipoEq = 35 Then  'V1.3C or newer for SE10 gateway
                        typDataCurrent(I, total_nodes).FlagByPass = (intFlagByPass(I) And 2 ^ I) / (2 ^ I)
                    End If

                    If byt_TipoEq = 26 Then
                        typDataCurrent(I, total_nodes).Gateway = Gateway_IP
                    End If
                    If byt_TipoEq = 35 Then
                        ' intOffsetComm has only entry 0. It is read only for type 35, where
                        ' byt_index is 0.
                        typDataCurrent(I, total_nodes).OffsetCmd = intOffsetComm(I)
                    End If

                    If byt_TipoEq = 21 And (intFirmV_major(0) > 1 Or (intFirmV_major(0) = 1 And (intFirmV_minor(0) > 0 Or intFirmV_revision(0) >= 25))) Then
                        ' Type 21 stores the whole bypass byte rather than a single bit, together
                        ' with the keep-alive value.
                        typDataCurrent(I, total_nodes).FlagByPass = intFlagByPass(I)
                        typDataCurrent(I, total_nodes).KeepAlive = intKeepAlive(0)
                    End If

                Next I
            End If

            Dim garritix_Type As String = String.Empty
            'Display the informed variable
            If byt_TipoEq = 20 Or byt_TipoEq = 33 Then 'WGE711
                ' Tabs 1 to 3 of tabModbus are made visible for four-port types when fewer than
                ' four tabs are counted as visible. Any exception while toggling them is ignored.
                ' The caption of tab 3 and the title of GroupBox1 then depend on the type.
                If GetNumberOfTabVisible() < 4 Then
                    Try
                        tabModbus.TabPages.Item(1).PageVisible = True
                        tabModbus.TabPages.Item(2).PageVisible = True
                        tabModbus.TabPages.Item(3).PageVisible = True
                    Catch ex As Exception

                    End Try
                End If
                If byt_TipoEq = 20 Then
                    garritix_Type = "WGE-711"
                    Me.tabModbus.TabPages.Item(3).Text = "Port RS-232"
                    Me.GroupBox1.Text = "Modbus Settings - RS 232"
                ElseIf byt_TipoEq = 33 Then
                    garritix_Type = "LME-220"
                    Me.tabModbus.TabPages.Item(3).Text = "Port RS485-4"
                    Me.GroupBox1.Text = "Modbus Settings - RS 485"
                End If

            ElseIf byt_TipoEq = 16 Or byt_TipoEq = 21 Or byt_TipoEq = 26 Or byt_TipoEq = 32 Or byt_TipoEq = 35 Then  ' Modelo de equipamento novo
                ' For single-port types the same three tabs are hidden when four are counted as
                ' visible. garritix_Type becomes the label of the tree node.
                If GetNumberOfTabVisible() = 4 Then
                    Try
                        tabModbus.TabPages.Item(1).PageVisible = False
                        tabModbus.TabPages.Item(2).PageVisible = False
                        tabModbus.TabPages.Item(3).PageVisible = False
                    Catch ex As Exception

                    End Try
                End If
                If byt_TipoEq = 21 Then
                    garritix_Type = "WED701" 'Equipamento
                ElseIf byt_TipoEq = 16 Then
                    garritix_Type = "WGE-701" 'Equipamento
                ElseIf byt_TipoEq = 26 Then
                    garritix_Type = "WUC712"
                ElseIf byt_TipoEq = 32 Then
                    garritix_Type = "WGE-201"
                ElseIf byt_TipoEq = 35 Then
                    garritix_Type = "LME-110"
                ElseIf byt_TipoEq = 33 Then
                    garritix_Type = "LME-220"
                End If
            End If

            ' The summary fields always show port 0 of the new record. The firmware is shown as,
            ' for example, "V1.2.3".
            txtIPAddress.Text = typDataCurrent(0, total_nodes).IP
            txtMacAddress.Text = typDataCurrent(0, total_nodes).Mac
            txtMask.Text = typDataCurrent(0, total_nodes).Mask
            txtSerialShow.Text = typDataCurrent(0, total_nodes).serial
            lblFirmVersionShow.Text = "V" + typDataCurrent(0, total_nodes).FirmV.Major.ToString + "." + typDataCurrent(0, total_nodes).FirmV.Minor.ToString + "." + typDataCurrent(0, total_nodes).FirmV.Revision.ToString

            ' Type 26 shows its gateway and hides page 1 of tabGeneral; every other type shows
            ' that page.
            If byt_TipoEq = 26 Then
                txtGateway.Text = typDataCurrent(0, total_nodes).Gateway

                'General TabPage
                Me.tabGeneral.TabPages.Item(1).PageVisible = False
            Else
                'General TabPage
                Me.tabGeneral.TabPages.Item(1).PageVisible = True
            End If

            If byt_TipoEq <> 26 Then
                For I = 0 To byt_index
                    ' The raw baud and parity codes are used directly as list positions, so the
                    ' combo items must stay in device code order. A code outside a combo's range,
                    ' or an address outside a NumericUpDown's range, raises
                    ' ArgumentOutOfRangeException and ends in the outer Catch.
                    fcmbBR(I).SelectedIndex = typDataCurrent(I, total_nodes).BR
                    ftxtTimeOut(I).Text = typDataCurrent(I, total_nodes).TimeOut
                    fcmbParidade(I).SelectedIndex = typDataCurrent(I, total_nodes).Parity
                    fnUDEndInit(I).Value = typDataCurrent(I, total_nodes).EndInit
                    fnUDEndFinal(I).Value = typDataCurrent(I, total_nodes).EndFinal

                    ' These are the same conditions as in storage. The mode combo therefore
                    ' receives the 0 or 1 bit, except for type 21, where it receives the whole
                    ' stored byte.
                    If (byt_TipoEq <> 21 And intFirmV_minor(0) >= 2) Or byt_TipoEq = 33 Or byt_TipoEq = 35 Then  'V1.3C or newer for SE10 gateway
                        fcmbFlagByPass(I).SelectedIndex = typDataCurrent(I, total_nodes).FlagByPass
                    ElseIf byt_TipoEq = 21 And (intFirmV_major(0) > 1 Or (intFirmV_major(0) = 1 And (intFirmV_minor(0) > 0 Or intFirmV_revision(0) >= 25))) Then
                        fcmbFlagByPass(I).SelectedIndex = typDataCurrent(I, total_nodes).FlagByPass
                        fnUDKeepAlive(I).Value = typDataCurrent(I, total_nodes).KeepAlive
                    End If
                    If byt_TipoEq = 35 Then
                        fnUDOffsetCmd(I).Value = typDataCurrent(I, total_nodes).OffsetCmd
                    End If
                Next I
            End If
            fblnDataArrivalState = False

            ' The upload button appears only for type 21. The mode selector follows the same type
            ' and firmware test used for the bypass flag.
            If byt_TipoEq = 21 Then
                Me.cmdUploadConfig.Visible = True
                cmbMode_C1.Visible = False
                lblMode_C1.Visible = False
            Else
                Me.cmdUploadConfig.Visible = False
                If (byt_TipoEq <> 21 And intFirmV_minor(0) >= 2) Or byt_TipoEq = 33 Or byt_TipoEq = 35 Then  'V1.3C or newer and SE10 gateway

                    cmbMode_C1.Visible = True
                    lblMode_C1.Visible = True
                Else
                    cmbMode_C1.Visible = False
                    lblMode_C1.Visible = False
                End If
            End If


            Try
                If intControle = 1 Then
                    If total_nodes = 1 Then

                        trwGate.Nodes.Clear()
                        nodx = trwGate.Nodes.Add("Root", "Wirebus Gateway")
                        nodx = trwGate.Nodes.Find("Root", True)(0).Nodes.Add("Eq", "Web Server Series")
                    End If
                    If Not IsNothing(nodx) Then
                        nodx = trwGate.Nodes.Find("Eq", True)(0).Nodes.Add("C" & CStr(total_nodes), garritix_Type & ": IP: " & Device_IP_Aux)
                        nodx.EnsureVisible()
                    Else
                        ' If nodx is Nothing, the tree is rebuilt with only the Root and Eq nodes,
                        ' and this reply's device gets no node.
                        trwGate.Nodes.Clear()
                        nodx = trwGate.Nodes.Add("Root", "Wirebus Gateway")
                        nodx = trwGate.Nodes.Find("Root", True)(0).Nodes.Add("Eq", "Web Server Series")
                    End If
                    ' After each discovery reply the Eq node is selected and checked. The logo
                    ' then replaces the device group that was shown during decoding.
                    tabGeneral.SelectedTabPageIndex = 0
                    trwGate.SelectedNode = trwGate.Nodes.Item(0).Nodes.Item(0)
                    noSelected = trwGate.SelectedNode
                    noSelected.Checked = True
                    picLogo.Visible = True
                    gbDevice.Visible = False
                Else
                    nodx.Text = garritix_Type & ": MAC: " & Device_MAC_Aux
                End If

            Catch ex As Exception
                ' Any failure while updating the tree restores the logo view, stops
                ' tmrCmdChangePrm and re-runs the search.
                picLogo.Visible = True
                gbDevice.Visible = False
                tmrCmdChangePrm.Enabled = False
                cmdEnviar.Text = "Send"
                cmdLocalizar_Click(cmdLocalizar, New System.EventArgs())
                Exit Sub
            End Try

            'Status RS485 interface
            TSL_InterfaceCard.Text = ""
        Catch ex As Exception
            ' Reached by any decoding, storage or display failure. The logo view is restored and
            ' an error box is shown; fblnDataArrivalState is left True.
            picLogo.Visible = True
            gbDevice.Visible = False

            MsgBox("Error while getting the data from the gateway.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            Exit Sub
        End Try

    End Sub
End Class
