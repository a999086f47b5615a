' Click handlers on the calibration form turn button presses into device command frames and queue
' them by appending an entry to the shared gAsyncCmmdSend array with a buffer, a TimeOut of 1000
' and a CommandIndex that tags the request. No handler here sends anything itself. Each handler
' acts only when bit 0 of gintOnLineStatus is set. Calibration handlers build a frame of the
' device ID, '@', the two bytes of gintSenhaCalibWBT306, a command code and four value bytes. The
' output and control handlers build register-write frames addressed by offsets from
' MDBFunInt_GetOffsetWBT306, and two of them also store the new values through
' MDBFunInt_UpdateConfigWBT306.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Management

Partial Public Class frmWBT306_Calibracao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Queues calibration command code 6 with a float value of 0 and CommandIndex 512.
    ''' </summary>
    Private Sub cmdSpanCorr20mA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSpanCorr20mA.Click
        ' Only acts on a real event, so a direct call with Nothing arguments does nothing.
        If eventSender Is Nothing OrElse eventArgs Is Nothing Then Exit Sub
        Dim intNtx As Long
        Dim strbuf As String

        ' Bit 0 of gintOnLineStatus must be set; when it is clear the click queues nothing.
        If (gintOnLineStatus And 1) <> 0 Then
            Dim ValToSend As Single
            Dim strval4bytes As String
            Dim bytevaltosend() As Byte
            Dim valA, valB As Integer

            ValToSend = 0.0#

            strval4bytes = ""
            ValToSend = 0#
            ' FunBln_Convert_FloatTo4Bytes fills bytevaltosend, and indices 0 to 3 are read below,
            ' so it must leave at least four bytes there.
            FunBln_Convert_FloatTo4Bytes(ValToSend, bytevaltosend) 'convert to long .. 4 bytes
            ' valA packs bytes 3 and 2 and valB packs bytes 1 and 0. For example, byte 3 = 1 and
            ' byte 2 = 2 give valA = 1*256+2 = 258.
            valA = bytevaltosend(3) * 256 + bytevaltosend(2)
            valB = bytevaltosend(1) * 256 + bytevaltosend(0)

            ' Splitting valA and then valB into high and low parts emits the array bytes in index
            ' order 3, 2, 1, 0, which is reversed from the array order; 258 splits back to Chr(1)
            ' & Chr(2).
            strval4bytes = Chr(valA \ 256) & Chr(valA Mod 256) & Chr(valB \ 256) & Chr(valB Mod 256)

            ' Grows the shared queue by one slot. gAsyncCmmdSend must already be allocated,
            ' because UBound throws on an unallocated array, and ReDim Preserve keeps the entries
            ' already queued.
            intNtx = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intNtx)

            ' The frame is device ID, '@', password high byte, password low byte, command code and
            ' four value bytes, nine characters in all. The password splits with \ 256 and Mod
            ' 256, so 300 gives Chr(1) and Chr(44), and it must lie in 0 to 65535 for both parts
            ' to be valid Chr arguments.
            strbuf = Chr(gbytID) & "@" & Chr(gintSenhaCalibWBT306 \ 256) & Chr(gintSenhaCalibWBT306 Mod 256) & Chr(6) & strval4bytes
            gAsyncCmmdSend(intNtx).Buffer = strbuf
            gAsyncCmmdSend(intNtx).TimeOut = 1000
            ' CommandIndex tags this request in the queue; each calibration handler here uses its
            ' own number except Button1_Click, which repeats 516.
            gAsyncCmmdSend(intNtx).CommandIndex = 512
        End If
    End Sub

    ''' <summary>
    ''' Same frame as cmdSpanCorr20mA_Click, with command code 7, value 0 and CommandIndex 513.
    ''' </summary>
    Private Sub cmdZeroAD1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZeroAD1.Click
        If eventSender Is Nothing OrElse eventArgs Is Nothing Then Exit Sub
        Dim intNtx As Long
        Dim strbuf As String

        If (gintOnLineStatus And 1) <> 0 Then
            Dim ValToSend As Single
            Dim strval4bytes As String
            Dim bytevaltosend() As Byte
            Dim valA, valB As Integer

            ValToSend = 0.0#

            strval4bytes = ""
            ValToSend = 0#
            FunBln_Convert_FloatTo4Bytes(ValToSend, bytevaltosend) 'convert to long .. 4 bytes
            valA = bytevaltosend(3) * 256 + bytevaltosend(2)
            valB = bytevaltosend(1) * 256 + bytevaltosend(0)

            strval4bytes = Chr(valA \ 256) & Chr(valA Mod 256) & Chr(valB \ 256) & Chr(valB Mod 256)

            intNtx = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intNtx)

            strbuf = Chr(gbytID) & "@" & Chr(gintSenhaCalibWBT306 \ 256) & Chr(gintSenhaCalibWBT306 Mod 256) & Chr(&H7) & strval4bytes 'Zero AD1
            gAsyncCmmdSend(intNtx).Buffer = strbuf
            gAsyncCmmdSend(intNtx).TimeOut = 1000
            gAsyncCmmdSend(intNtx).CommandIndex = 513
        End If
    End Sub

    ''' <summary>
    ''' Same frame again with command code 8 and CommandIndex 514, but the value sent is 10000
    ''' instead of 0.
    ''' </summary>
    Private Sub cmdSpanAD1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSpanAD1.Click
        If eventSender Is Nothing OrElse eventArgs Is Nothing Then Exit Sub
        Dim intNtx As Long
        Dim strbuf As String

        If (gintOnLineStatus And 1) <> 0 Then
            Dim ValToSend As Single
            Dim strval4bytes As String
            Dim bytevaltosend() As Byte
            Dim valA, valB As Integer

            ValToSend = 0.0#

            strval4bytes = ""
            ' The only calibration handler here that converts a nonzero value.
            ValToSend = 10000.0#
            FunBln_Convert_FloatTo4Bytes(ValToSend, bytevaltosend) 'convert to long .. 4 bytes
            valA = bytevaltosend(3) * 256 + bytevaltosend(2)
            valB = bytevaltosend(1) * 256 + bytevaltosend(0)

            strval4bytes = Chr(valA \ 256) & Chr(valA Mod 256) & Chr(valB \ 256) & Chr(valB Mod 256)

            intNtx = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intNtx)

            strbuf = Chr(gbytID) & "@" & Chr(gintSenhaCalibWBT306 \ 256) & Chr(gintSenhaCalibWBT306 Mod 256) & Chr(&H8) & strval4bytes 'Span AD1
            gAsyncCmmdSend(intNtx).Buffer = strbuf
            gAsyncCmmdSend(intNtx).TimeOut = 1000
            gAsyncCmmdSend(intNtx).CommandIndex = 514
        End If
    End Sub

    ''' <summary>
    ''' Command code &amp;HB (11) with value 0 and CommandIndex 516.
    ''' </summary>
    Private Sub cmdVC2DA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If eventSender Is Nothing OrElse eventArgs Is Nothing Then Exit Sub
        Dim intNtx As Long
        Dim strbuf As String

        If (gintOnLineStatus And 1) <> 0 Then
            Dim ValToSend As Single
            Dim strval4bytes As String
            Dim bytevaltosend() As Byte
            Dim valA, valB As Integer

            ValToSend = 0.0#

            strval4bytes = ""
            ValToSend = 0#
            FunBln_Convert_FloatTo4Bytes(ValToSend, bytevaltosend) 'convert to long .. 4 bytes
            valA = bytevaltosend(3) * 256 + bytevaltosend(2)
            valB = bytevaltosend(1) * 256 + bytevaltosend(0)

            strval4bytes = Chr(valA \ 256) & Chr(valA Mod 256) & Chr(valB \ 256) & Chr(valB Mod 256)

            intNtx = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intNtx)

            strbuf = Chr(gbytID) & "@" & Chr(gintSenhaCalibWBT306 \ 256) & Chr(gintSenhaCalibWBT306 Mod 256) & Chr(&HB) & strval4bytes ' VC2DA
            gAsyncCmmdSend(intNtx).Buffer = strbuf
            gAsyncCmmdSend(intNtx).TimeOut = 1000
            gAsyncCmmdSend(intNtx).CommandIndex = 516
        End If
    End Sub
    ''' <summary>
    ''' Although named for VC3DA, this handler is wired to cmdVC4DA.Click; it sends command code
    ''' &amp;HC (12) with value 0 and CommandIndex 517.
    ''' </summary>
    Private Sub cmdVC3DA_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdVC4DA.Click
        If eventSender Is Nothing OrElse eventArgs Is Nothing Then Exit Sub
        Dim intNtx As Long
        Dim strbuf As String

        If (gintOnLineStatus And 1) <> 0 Then
            Dim ValToSend As Single
            Dim strval4bytes As String
            Dim bytevaltosend() As Byte
            Dim valA, valB As Integer

            ValToSend = 0.0#

            strval4bytes = ""
            ValToSend = 0#
            FunBln_Convert_FloatTo4Bytes(ValToSend, bytevaltosend) 'convert to long .. 4 bytes
            valA = bytevaltosend(3) * 256 + bytevaltosend(2)
            valB = bytevaltosend(1) * 256 + bytevaltosend(0)

            strval4bytes = Chr(valA \ 256) & Chr(valA Mod 256) & Chr(valB \ 256) & Chr(valB Mod 256)

            intNtx = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intNtx)

            strbuf = Chr(gbytID) & "@" & Chr(gintSenhaCalibWBT306 \ 256) & Chr(gintSenhaCalibWBT306 Mod 256) & Chr(&HC) & strval4bytes ' VC3DA
            gAsyncCmmdSend(intNtx).Buffer = strbuf
            gAsyncCmmdSend(intNtx).TimeOut = 1000
            gAsyncCmmdSend(intNtx).CommandIndex = 517
        End If
    End Sub

    ''' <summary>
    ''' Command code 13 with CommandIndex 518; the four value bytes are written directly as Chr(0)
    ''' rather than going through the float conversion.
    ''' </summary>
    Private Sub cmdZeroPT100_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If eventSender Is Nothing OrElse eventArgs Is Nothing Then Exit Sub
        Dim intNtx As Long
        Dim strbuf As String
        Dim strval4bytes As String

        If (gintOnLineStatus And 1) <> 0 Then
            strval4bytes = ""
            strval4bytes = Chr(0) & Chr(0) & Chr(0) & Chr(0)

            intNtx = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intNtx)

            strbuf = Chr(gbytID) & "@" & Chr(gintSenhaCalibWBT306 \ 256) & Chr(gintSenhaCalibWBT306 Mod 256) & Chr(13) & strval4bytes 'Zero PT100
            gAsyncCmmdSend(intNtx).Buffer = strbuf
            gAsyncCmmdSend(intNtx).TimeOut = 1000
            gAsyncCmmdSend(intNtx).CommandIndex = 518
        End If
    End Sub
    ''' <summary>
    ''' Command code 14 with four Chr(0) value bytes and CommandIndex 519.
    ''' </summary>
    Private Sub cmdSpanPT100_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If eventSender Is Nothing OrElse eventArgs Is Nothing Then Exit Sub
        Dim intNtx As Long
        Dim strbuf As String
        Dim strval4bytes As String

        If (gintOnLineStatus And 1) <> 0 Then
            strval4bytes = ""
            strval4bytes = Chr(0) & Chr(0) & Chr(0) & Chr(0)

            intNtx = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intNtx)

            strbuf = Chr(gbytID) & "@" & Chr(gintSenhaCalibWBT306 \ 256) & Chr(gintSenhaCalibWBT306 Mod 256) & Chr(14) & strval4bytes ' Span PT100
            gAsyncCmmdSend(intNtx).Buffer = strbuf
            gAsyncCmmdSend(intNtx).TimeOut = 1000
            gAsyncCmmdSend(intNtx).CommandIndex = 519
        End If
    End Sub
    ''' <summary>
    ''' Command code 15 with four Chr(0) value bytes and CommandIndex 520.
    ''' </summary>
    Private Sub cmdSaidaCurr1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaidaCurr1.Click
        If eventSender Is Nothing OrElse eventArgs Is Nothing Then Exit Sub
        Dim intNtx As Long
        Dim strbuf As String
        Dim strval4bytes As String

        If (gintOnLineStatus And 1) <> 0 Then
            strval4bytes = ""
            strval4bytes = Chr(0) & Chr(0) & Chr(0) & Chr(0)

            intNtx = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intNtx)

            strbuf = Chr(gbytID) & "@" & Chr(gintSenhaCalibWBT306 \ 256) & Chr(gintSenhaCalibWBT306 Mod 256) & Chr(15) & strval4bytes
            gAsyncCmmdSend(intNtx).Buffer = strbuf
            gAsyncCmmdSend(intNtx).TimeOut = 1000
            gAsyncCmmdSend(intNtx).CommandIndex = 520
        End If
    End Sub
    ''' <summary>
    ''' Command code 16 with four Chr(0) value bytes and CommandIndex 521.
    ''' </summary>
    Private Sub cmdSaidaCurr2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaidaCurr2.Click
        If eventSender Is Nothing OrElse eventArgs Is Nothing Then Exit Sub
        Dim intNtx As Long
        Dim strbuf As String
        Dim strval4bytes As String

        If (gintOnLineStatus And 1) <> 0 Then
            strval4bytes = ""
            strval4bytes = Chr(0) & Chr(0) & Chr(0) & Chr(0)

            intNtx = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intNtx)

            strbuf = Chr(gbytID) & "@" & Chr(gintSenhaCalibWBT306 \ 256) & Chr(gintSenhaCalibWBT306 Mod 256) & Chr(16) & strval4bytes
            gAsyncCmmdSend(intNtx).Buffer = strbuf
            gAsyncCmmdSend(intNtx).TimeOut = 1000
            gAsyncCmmdSend(intNtx).CommandIndex = 521
        End If
    End Sub

    ''' <summary>
    ''' Writes one 16-bit value to the register at DA2's offset, using a frame of device ID,
    ''' function 6, offset high/low and value high/low, tagged CommandIndex 557.
    ''' </summary>
    Private Sub cmdDA2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If eventSender Is Nothing OrElse eventArgs Is Nothing Then Exit Sub
        Dim intNtx As Long
        Dim strbuf As String

        If (gintOnLineStatus And 1) <> 0 Then
            intNtx = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intNtx)
            Dim intValConvert As Integer
            Dim intOffSet As Integer
            intValConvert = 0
            ' Maps a negative value to its 16-bit two's complement. For example, -5 becomes 65536
            ' - 5 = 65531, sent as Chr(255) & Chr(251); with intValConvert fixed at 0 this branch
            ' is not taken.
            If intValConvert < 0 Then intValConvert = 65536 - intValConvert * -1
            ' The offset must be in 0 to 65535 for its high/low Chr split to be valid.
            intOffSet = MDBFunInt_GetOffsetWBT306("DA2")
            strbuf = Chr(gbytID) & Chr(6) & Chr(intOffSet \ 256) & Chr(intOffSet Mod 256) & Chr(intValConvert \ 256) & Chr(intValConvert Mod 256)
            gAsyncCmmdSend(intNtx).Buffer = strbuf
            gAsyncCmmdSend(intNtx).Buffer = strbuf
            gAsyncCmmdSend(intNtx).TimeOut = 1000
            gAsyncCmmdSend(intNtx).CommandIndex = 557
        End If
    End Sub
    ''' <summary>
    ''' Command code 10 with value 0; its CommandIndex 516 is the same as cmdVC2DA_Click's.
    ''' </summary>
    Private Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click
        If eventSender Is Nothing OrElse eventArgs Is Nothing Then Exit Sub
        Dim intNtx As Long
        Dim strbuf As String

        If (gintOnLineStatus And 1) <> 0 Then
            Dim ValToSend As Single
            Dim strval4bytes As String
            Dim bytevaltosend() As Byte
            Dim valA, valB As Integer

            ValToSend = 0.0#

            strval4bytes = ""
            ValToSend = 0#
            FunBln_Convert_FloatTo4Bytes(ValToSend, bytevaltosend) 'convert to long .. 4 bytes
            valA = bytevaltosend(3) * 256 + bytevaltosend(2)
            valB = bytevaltosend(1) * 256 + bytevaltosend(0)

            strval4bytes = Chr(valA \ 256) & Chr(valA Mod 256) & Chr(valB \ 256) & Chr(valB Mod 256)

            intNtx = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intNtx)

            strbuf = Chr(gbytID) & "@" & Chr(gintSenhaCalibWBT306 \ 256) & Chr(gintSenhaCalibWBT306 Mod 256) & Chr(10) & strval4bytes ' zera o VC
            gAsyncCmmdSend(intNtx).Buffer = strbuf
            gAsyncCmmdSend(intNtx).TimeOut = 1000
            gAsyncCmmdSend(intNtx).CommandIndex = 516
        End If
    End Sub

#Region "Abas"


    Private Sub tabGeral_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tabGeral.Click

    End Sub

    ''' <summary>
    ''' Rebuilds the two-bit CTRL setting, stores it in the configuration database and queues a
    ''' single-register write of it to the device with CommandIndex 558.
    ''' </summary>
    Private Sub cmdHabilitaXS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHabilitaXS.Click
        Dim AA As Integer
        Dim intA As Integer
        Dim AUX As Integer
        Dim FHAB As Integer
        Dim cfgshut As Boolean

        If (gintOnLineStatus And 1) <> 0 Then

            Dim wbtID As Integer
            Dim nomeequi As String

            ' Fills wbtID and nomeequi; only nomeequi is used, to pick the equipment's _Config
            ' table.
            Sub_GetIDandNomeEqui(wbtID, nomeequi)

            intA = 0
            AUX = 0
            FHAB = 0
            cfgshut = False

            Dim strSQL As String
            Dim Config_PMP As Single

            ' Removing ']' from the name keeps the bracketed table name from closing early; the
            ' query selects the row whose Mnemonico is CTRL.
            strSQL = "SELECT * FROM [" & Replace(nomeequi, "]", "") & "_Config] WHERE Mnemonico = '" & "CTRL" & "' ;"

            ' A result of -1 is treated as no stored value, which leaves bit 1 at 0.
            Config_PMP = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If Config_PMP = -1 Then
            Else
                ' Keeps only bit 1 (value 2) of the stored setting, and AUX becomes 1 when that
                ' bit is set.
                intA = Config_PMP And 2 '10
                If intA = 0 Then
                    AUX = 0
                Else
                    AUX = 1
                End If
            End If

            '.......Converte de binário para decimal

            If optCtlrXSHabilita.Checked Then
                ' Bit 0 is inverted: checking the enable option clears it, and unchecking sets it.
                FHAB = 0
            Else
                FHAB = 1
            End If

            ' Moves the preserved flag back to bit 1. For example, stored 3 with the option
            ' unchecked gives AUX = 2 and FHAB = 1, so the new value is 3; with the option checked
            ' the value is 2.
            AUX = AUX * 2.0

            Config_PMP = (FHAB Or AUX)

            ' The frame below is queued whatever value the database update returns here.
            AA = MDBFunInt_UpdateConfigWBT306("CTRL", Config_PMP)

            If AA > 0 Then
            Else
                cfgshut = False
            End If

            Dim intNtx As Long
            Dim strval4bytes As String

            intNtx = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intNtx)

            ' Config_PMP is 0 to 3 at this point, so the negative wrap does not apply and the high
            ' value byte is 0.
            If Config_PMP < 0 Then Config_PMP = &H10000 - (Config_PMP * -1)
            intA = MDBFunInt_GetOffsetWBT306("CTRL")
            ' Same single-register layout as cmdDA2_Click: ID, 6, CTRL offset high/low, value
            ' high/low.
            strval4bytes = Chr(gbytID) & Chr(6) & Chr(intA \ 256) & Chr(intA Mod 256) & Chr(Config_PMP \ 256) & Chr(Config_PMP Mod 256)
            gAsyncCmmdSend(intNtx).Buffer = strval4bytes
            gAsyncCmmdSend(intNtx).TimeOut = 1000
            gAsyncCmmdSend(intNtx).CommandIndex = 558
        End If

    End Sub

    ''' <summary>
    ''' Stores the DA1, DA2 and DA4 outputs in the configuration database, then queues one frame
    ''' that writes four 16-bit values starting at DA1's offset, tagged CommandIndex 559.
    ''' </summary>
    Private Sub cmdSendCmdDAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSendCmdDAs.Click
        Dim strbuf As String
        Dim strrecebe As String
        Dim aa As Boolean
        Dim outDA1 As Single
        Dim outDA2 As Single
        Dim outDA3 As Single
        Dim outDA4 As Single
        Dim IntNtx As Long, j As Integer
        If (gintOnLineStatus And 1) <> 0 Then

            strbuf = ""
            aa = False

            outDA1 = nDUDA1.Value
            ' A negative setting becomes its 16-bit two's complement before it is stored and sent.
            ' For example, -2 becomes 65536 - 2 = 65534, sent as Chr(255) & Chr(254).
            If outDA1 < 0 Then outDA1 = &H10000 - (outDA1 * -1)

            ' The wrapped value, not the control's original value, is what gets stored.
            If MDBFunInt_UpdateConfigWBT306("DA1", outDA1) > 0 Then
            Else
                aa = False
            End If


            outDA2 = nDUDA2.Value
            If outDA2 < 0 Then outDA2 = &H10000 - (outDA2 * -1)
            If MDBFunInt_UpdateConfigWBT306("DA2", outDA2) > 0 Then
            Else
                aa = False
            End If

            ' The third output is always sent as 0 and is not written to the database.
            outDA3 = CSng(0)


            outDA4 = nDUDA4.Value
            If outDA4 < 0 Then outDA4 = &H10000 - (outDA4 * -1)
            If MDBFunInt_UpdateConfigWBT306("DA4", outDA4) > 0 Then
            Else
                aa = False
            End If


            IntNtx = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(IntNtx)

            ' Eight data bytes, high then low for DA1, DA2, DA3 and DA4 in that order; each value
            ' must be 0 to 65535 for its two Chr calls to be valid.
            strbuf = Chr(outDA1 \ 256) & Chr(outDA1 Mod 256) & Chr(outDA2 \ 256) & Chr(outDA2 Mod 256) & Chr(outDA3 \ 256) & Chr(outDA3 Mod 256) & Chr(outDA4 \ 256) & Chr(outDA4 Mod 256)

            j = MDBFunInt_GetOffsetWBT306("DA1")
            ' The frame is ID, function 16, DA1 offset high/low, register count 0 and 4, byte
            ' count 8, then the data, so the four values are addressed as consecutive registers
            ' starting at DA1's offset.
            strrecebe = Chr(gbytID) & Chr(16) & Chr(j \ 256) & Chr(j Mod 256) & Chr(0) & Chr(4) & Chr(8) & strbuf

            gAsyncCmmdSend(IntNtx).Buffer = strrecebe
            gAsyncCmmdSend(IntNtx).TimeOut = 1000
            gAsyncCmmdSend(IntNtx).CommandIndex = 559

        End If
    End Sub

#End Region


End Class
