' Part of the stand-in for the instruments (stubs/Device): the device's Modbus answers, from a bank of
' 65536 holding registers (all 0 at the start but for the port registers below). What is written is
' stored and read back. Each reply has the layout that the program's code reads (Mod_Comm, frmOnline,
' frmCommPrm, the calibration screens); where it reads nothing, the stand-in puts nothing of its own.
Public Class Instrument

    Public Const ExcIllegalFunction As Byte = 1
    Public Const ExcIllegalValue As Byte = 3
    Public Const ExcGatewayTarget As Byte = &HB

    ''' <summary>Flag byte of the 11h and 51h replies that marks a device of the family (222).</summary>
    Private Const FamilyFlag As Byte = &HDE

    ''' <summary>Name (32 bytes) and date (6 bytes) of the configuration: 19 registers from AAAAh, which
    ''' the download writes (function 10h, or "A" on older firmware) and the scan reads (03h, or "Q").</summary>
    Private Const ConfigNameRegister As Integer = &HAAAA
    Private Const ConfigNameBytes As Integer = 38

    Private ReadOnly mBank(65535) As UShort
    Private ReadOnly mModelId As Integer
    Private ReadOnly mFirmware As Integer()
    Private ReadOnly mSerial As Integer
    Private ReadOnly mPortRegisters As Integer()

    ''' <summary>
    ''' The WMT305 family (ids 36 to 42), at the offsets of Constante's WMT305_Modbus: CLOG (bit 0 the data
    ''' logger on, bit 1 FIFO), PLOG (packets held), ILOG (interval, taken as seconds), the clock (MINUTE,
    ''' HOUR, DAY, MONTH, two-digit YEAR), and the memory from MLOG: packet k at MLOG + 13 * (k - 1), the
    ''' clock then DEFA .. FREQ as the registers held them when it was taken; up to 400 packets (the
    ''' screen's maximum), then the oldest goes with FIFO on, or no more are taken with it off.
    ''' </summary>
    Private Const Wmt305Clog As Integer = 3
    Private Const Wmt305Plog As Integer = 40
    Private Const Wmt305Ilog As Integer = 41
    Private Const Wmt305Clock As Integer = 76
    Private Const Wmt305Memory As Integer = 4096
    Private Const Wmt305PacketWords As Integer = 13
    Private Const Wmt305Packets As Integer = 400
    Private ReadOnly mWmt305 As Boolean
    Private mClockOffset As TimeSpan = TimeSpan.Zero
    Private mNextSample As DateTime = DateTime.MaxValue

    Public Property Address As Integer

    Public Sub New(ByVal opts As Options)
        mModelId = opts.ModelId
        mFirmware = opts.FirmwareParts
        mSerial = opts.Serial
        Address = opts.Address
        mPortRegisters = PortRegisters(mModelId)
        mWmt305 = mModelId >= 36 AndAlso mModelId <= 42 AndAlso mModelId <> 40
        If mPortRegisters IsNot Nothing Then
            ' Address, baud code, parity code and answer delay, as Fun_BlnReadCommPrm reads them.
            Dim rates As Integer() = {1200, 2400, 4800, 9600, 19200, 38400, 57600, 115200}
            Dim baudCode As Integer = Math.Max(0, Array.IndexOf(rates, opts.Baud)) - BaudOffset(mModelId)
            Dim parityCode As Integer = Array.IndexOf(New String() {"NONE", "EVEN", "ODD"}, opts.Parity)
            Dim values As Integer() = {opts.Address, Math.Max(0, baudCode), parityCode, 11}
            For i As Integer = 0 To mPortRegisters.Length - 1
                mBank(mPortRegisters(i)) = CUShort(values(i))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Registers of the serial port settings (address, baud code, parity code, answer delay) for each
    ''' model, as frmCommPrm.Fun_BlnReadCommPrm reads them; the comm-parameter frame writes them in this
    ''' order. Nothing for the models whose screens find them by mnemonic in the database.
    ''' </summary>
    Private Shared Function PortRegisters(ByVal id As Integer) As Integer()
        Select Case id
            Case 1, 5, 6 : Return New Integer() {23, 24, 25}
            Case 4 : Return New Integer() {26, 27}
            Case 10 : Return New Integer() {11, 12, 13, 14}
            Case 11 : Return New Integer() {12, 13, 14, 15}
            Case 12, 13, 14, 15 : Return New Integer() {22, 23, 24, 25}
            Case 22, 40, 24, 25, 27 : Return New Integer() {7, 8, 9, 10}
            Case 30 : Return New Integer() {13, 14, 15, 16}
            Case 31 : Return New Integer() {10, 11, 12, 13}
            Case 36, 37, 38, 39, 41, 42 : Return New Integer() {21, 22, 23, 25}
        End Select
        Return Nothing
    End Function

    ''' <summary>The baud code of these models counts from 9600 (BaudRate table Index 3), see
    ''' Fun_BlnReadCommPrm; the others store the table Index itself.</summary>
    Private Shared Function BaudOffset(ByVal id As Integer) As Integer
        Select Case id
            Case 10, 11, 12, 13, 14, 15, 22, 40, 24, 25, 27, 30, 31, 36, 37, 38, 39, 41, 42 : Return 3
        End Select
        Return 0
    End Function

    ''' <summary>The WMT305's clock registers, as its clock runs.</summary>
    Private Sub ShowClock()
        Dim now As DateTime = DateTime.Now + mClockOffset
        Dim fields As Integer() = {now.Minute, now.Hour, now.Day, now.Month, now.Year Mod 100}
        For i As Integer = 0 To 4
            mBank(Wmt305Clock + i) = CUShort(fields(i))
        Next
    End Sub

    ''' <summary>A 06h or 10h write that reaches the clock registers.</summary>
    Private Shared Function WritesClock(ByVal request As Byte()) As Boolean
        If request.Length < 6 OrElse (request(1) <> &H6 AndAlso request(1) <> &H10) Then Return False
        Dim start As Integer = request(2) * 256 + request(3)
        Dim count As Integer = If(request(1) = &H6, 1, request(4) * 256 + request(5))
        Return start < Wmt305Clock + 5 AndAlso start + count > Wmt305Clock
    End Function

    ''' <summary>After a write, the clock runs from what its registers hold (left as it was when they
    ''' hold no date).</summary>
    Private Sub SetClock()
        Try
            Dim time As New DateTime(2000 + mBank(Wmt305Clock + 4), mBank(Wmt305Clock + 3), mBank(Wmt305Clock + 2), mBank(Wmt305Clock + 1), mBank(Wmt305Clock), 0)
            mClockOffset = time - DateTime.Now
        Catch ex As ArgumentOutOfRangeException
        End Try
    End Sub

    ''' <summary>The WMT305's data logger: while it is on, a packet at once and then one each interval.</summary>
    Private Sub SampleWmt305()
        If (mBank(Wmt305Clog) And 1) = 0 Then
            mNextSample = DateTime.MaxValue
            Return
        End If
        If mNextSample <> DateTime.MaxValue AndAlso DateTime.Now < mNextSample Then Return
        mNextSample = DateTime.Now.AddSeconds(Math.Max(1, CInt(mBank(Wmt305Ilog))))
        Dim count As Integer = Math.Min(CInt(mBank(Wmt305Plog)), Wmt305Packets)
        If count = Wmt305Packets Then
            If (mBank(Wmt305Clog) And 2) = 0 Then Return
            Array.Copy(mBank, Wmt305Memory + Wmt305PacketWords, mBank, Wmt305Memory, (Wmt305Packets - 1) * Wmt305PacketWords)
            count -= 1
        End If
        Dim start As Integer = Wmt305Memory + count * Wmt305PacketWords
        Array.Copy(mBank, Wmt305Clock, mBank, start, 5)
        Array.Copy(mBank, 4, mBank, start + 5, 8)
        mBank(Wmt305Plog) = CUShort(count + 1)
    End Sub

    ''' <summary>The exception reply: the function code with its high bit set, then the code.</summary>
    Public Shared Function Exception(ByVal request As Byte(), ByVal code As Byte) As Byte()
        Return New Byte() {request(0), CByte(request(1) Or &H80), code}
    End Function

    ''' <summary>
    ''' The reply to one request (address, function, data; no CRC), or Nothing for none.
    ''' </summary>
    Public Function Answer(ByVal request As Byte()) As Byte()
        SyncLock mBank
            Dim reply As Byte()
            If mWmt305 Then ShowClock()
            Select Case request(1)
                Case &H3 : reply = ReadRegisters(request)
                Case &H6 : reply = WriteRegister(request)
                Case &H10 : reply = WriteRegisters(request)
                Case &H11 : reply = ReportSlaveId(request)
                Case &H40 : reply = Calibration(request)
                Case &H41 : reply = WriteConfigName(request)
                Case &H51 : reply = ReadConfigName(request)
                Case Else : reply = Exception(request, ExcIllegalFunction)
            End Select
            If mWmt305 Then
                If WritesClock(request) Then SetClock()
                SampleWmt305()
            End If
            ' A write to the address register moves the device to its new address after the reply.
            If mPortRegisters IsNot Nothing AndAlso mBank(mPortRegisters(0)) >= 1 AndAlso mBank(mPortRegisters(0)) <= 247 Then
                Address = mBank(mPortRegisters(0))
            End If
            Return reply
        End SyncLock
    End Function

    ''' <summary>03h: start and count (1 to 127, what the byte count holds); the reply holds the byte
    ''' count and the registers, high byte first.</summary>
    Private Function ReadRegisters(ByVal request As Byte()) As Byte()
        If request.Length <> 6 Then Return Exception(request, ExcIllegalValue)
        Dim start As Integer = request(2) * 256 + request(3)
        Dim count As Integer = request(4) * 256 + request(5)
        If count < 1 OrElse count > 127 OrElse start + count > 65536 Then Return Exception(request, ExcIllegalValue)
        Dim reply(3 + 2 * count - 1) As Byte
        reply(0) = request(0) : reply(1) = request(1) : reply(2) = CByte(2 * count)
        For i As Integer = 0 To count - 1
            reply(3 + 2 * i) = CByte(mBank(start + i) >> 8)
            reply(4 + 2 * i) = CByte(mBank(start + i) And &HFF)
        Next
        Return reply
    End Function

    ''' <summary>06h: one register; the reply echoes the request.</summary>
    Private Function WriteRegister(ByVal request As Byte()) As Byte()
        If request.Length <> 6 Then Return Exception(request, ExcIllegalValue)
        mBank(request(2) * 256 + request(3)) = CUShort(request(4) * 256 + request(5))
        Return CType(request.Clone(), Byte())
    End Function

    ''' <summary>
    ''' 10h: start, count, byte count, values; the reply echoes start and count. A 10h frame without
    ''' that layout is the comm-parameter frame of frmCommPrm (Fun_Bln_ChangeCommPrm,
    ''' Fun_Bln_ChangeCommPrm_WMT305): the new address, baud code, parity code and delay follow the
    ''' function code at once, for the model's port registers; its reply has the same six bytes.
    ''' </summary>
    Private Function WriteRegisters(ByVal request As Byte()) As Byte()
        If request.Length >= 7 Then
            Dim start As Integer = request(2) * 256 + request(3)
            Dim count As Integer = request(4) * 256 + request(5)
            If count >= 1 AndAlso count <= 127 AndAlso request(6) = 2 * count AndAlso request.Length = 7 + 2 * count AndAlso start + count <= 65536 Then
                For i As Integer = 0 To count - 1
                    mBank(start + i) = CUShort(request(7 + 2 * i) * 256 + request(8 + 2 * i))
                Next
                Return Echo(request, 6)
            End If
        End If
        Dim words As Integer = (request.Length - 2) \ 2
        If mPortRegisters IsNot Nothing AndAlso request.Length Mod 2 = 0 AndAlso words >= 2 AndAlso words <= mPortRegisters.Length Then
            For i As Integer = 0 To words - 1
                mBank(mPortRegisters(i)) = CUShort(request(2 + 2 * i) * 256 + request(3 + 2 * i))
            Next
            Return Echo(request, 6)
        End If
        Return Exception(request, ExcIllegalValue)
    End Function

    ''' <summary>
    ''' 11h, report slave id, as frmOnline.cmdProcurar_Click and FunBlnSendCmd11ReportId read it: byte
    ''' count, the family flag (222), the switch byte, the device id (Equipamento Id, 2 bytes), firmware
    ''' version and revision, serial number (2 bytes), sub-revision and status. The WMB101 (11) adds its
    ''' menu index (2 bytes) and alarm status.
    ''' </summary>
    Private Function ReportSlaveId(ByVal request As Byte()) As Byte()
        Dim data As New List(Of Byte) From {
            FamilyFlag, 0, CByte(mModelId >> 8), CByte(mModelId And &HFF),
            CByte(mFirmware(0)), CByte(mFirmware(1)), CByte(mSerial >> 8), CByte(mSerial And &HFF),
            CByte(mFirmware(2)), 0}
        If mModelId = 11 Then data.AddRange(New Byte() {0, 0, 0})
        data.Insert(0, CByte(data.Count))
        data.InsertRange(0, New Byte() {request(0), request(1)})
        Return data.ToArray()
    End Function

    ''' <summary>
    ''' 40h ("@"), the calibration frames: address, "@", password (2 bytes), command, arguments. The
    ''' screens read a reply of 9 bytes: a value and its converter count at bytes 6 to 9, or a float at
    ''' bytes 5 to 8. The stand-in measures nothing: it accepts any password and answers zeros after
    ''' echoing the password.
    ''' </summary>
    Private Function Calibration(ByVal request As Byte()) As Byte()
        Dim reply(8) As Byte
        reply(0) = request(0) : reply(1) = request(1)
        If request.Length > 3 Then reply(2) = request(2) : reply(3) = request(3)
        Return reply
    End Function

    ''' <summary>41h ("A"), older firmware: the configuration name and date, stored where 10h at AAAAh
    ''' puts them. The reply is the address and "A".</summary>
    Private Function WriteConfigName(ByVal request As Byte()) As Byte()
        Dim count As Integer = Math.Min(request.Length - 2, ConfigNameBytes)
        For i As Integer = 0 To count - 1 Step 2
            Dim low As Integer = If(i + 1 < count, request(3 + i), 0)
            mBank(ConfigNameRegister + i \ 2) = CUShort(request(2 + i) * 256 + low)
        Next
        Return New Byte() {request(0), request(1)}
    End Function

    ''' <summary>
    ''' 51h ("Q"), older firmware: as SubReadComd51 and MCO_FunBoolUploadNomeConfigEData read it, byte
    ''' count, the family flag, the device id (2 bytes), the name (32 bytes, from byte 7) and the date
    ''' (year, month, day, hour, minute, second at bytes 39 to 44).
    ''' </summary>
    Private Function ReadConfigName(ByVal request As Byte()) As Byte()
        Dim reply(5 + ConfigNameBytes) As Byte
        reply(0) = request(0) : reply(1) = request(1) : reply(2) = CByte(reply.Length - 3)
        reply(3) = FamilyFlag : reply(4) = CByte(mModelId >> 8) : reply(5) = CByte(mModelId And &HFF)
        For i As Integer = 0 To ConfigNameBytes - 1 Step 2
            reply(6 + i) = CByte(mBank(ConfigNameRegister + i \ 2) >> 8)
            reply(7 + i) = CByte(mBank(ConfigNameRegister + i \ 2) And &HFF)
        Next
        Return reply
    End Function

    Private Shared Function Echo(ByVal request As Byte(), ByVal count As Integer) As Byte()
        Dim reply(count - 1) As Byte
        Array.Copy(request, reply, Math.Min(count, request.Length))
        Return reply
    End Function

End Class
