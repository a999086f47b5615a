' Builds calibration command frames for a WMT305 device and queues them by appending entries to
' the shared gAsyncCmmdSend array, each entry holding the frame as a string of byte-valued
' characters, a TimeOut of 1000 and a CommandIndex that tags the request. Every handler does
' nothing unless bit 0 of gintOnLineStatus is set. All frames share one layout: the device ID byte
' gbytID, an "@", the calibration password gintSenhaCalibWMT305 split high byte first, one command
' byte, then a payload. Write handlers take the payload from a NumericUpDown, read handlers send
' two zero bytes, and the coefficient writers send four bytes produced by
' FunBln_Convert_FloatTo4Bytes. The clock handler queues five frames in one click.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmWMT305_Calibracao
    Inherits System.Windows.Forms.Form

    '///=================== Calibracao frm305 ======================
    Private Sub cmdEnviarRelogio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarRelogio.Click

        ' With Option Strict Off the masked Integer is treated as a Boolean, so any odd
        ' gintOnLineStatus value passes and an even one makes the click a no-op with nothing
        ' queued.
        If (gintOnLineStatus And 1) Then

            ''///envia data e hora para o equipamento
            Dim Buffer As String = ""
            Dim iEnvioOk As Boolean = False
            Dim i As Integer = 0
            'Crio data e hora
            Dim RelogioPcDate As Date = dtpDataRelogioPC.Value
            ' Date and time come from two separate pickers, so the day, month and year are taken
            ' only from the date picker and the hour, minute and second only from the time picker.
            Dim RelogioPcTime As Date = dtpTimeRelogioPC.Value

            Dim Mes As Integer = Month(RelogioPcDate)
            Dim Dia As Integer = RelogioPcDate.Day
            Dim Hora As Integer = Hour(RelogioPcTime)
            Dim Minuto As Integer = Minute(RelogioPcTime)
            Dim Segundo As Integer = Second(RelogioPcTime)

            ' The year is sent as a two-digit offset so it fits the two-byte payload, e.g. 2024
            ' gives 24 and 1999 gives 99.
            Dim ano As Integer = Year(RelogioPcDate)
            If (Year(RelogioPcDate) < 2000) Then
                ano = Year(RelogioPcDate) - 1900
            Else
                ano = Year(RelogioPcDate) - 2000
            End If

            '@ Calibra o relogio do equipamento WMT305
            '******************************************************************************************************************
            Dim liBufferLen As Int64 = 0
            Dim lsTempBuffer As String = ""
            ' Appends five frames in a fixed order (minute, hour, day, month, year) with command
            ' bytes 31 to 35 and CommandIndex 1932 to 1936; the seconds value read above is not
            ' sent.
            For i = 1 To 5 Step 1
                ' Growing by one with ReDim Preserve keeps entries already queued and places the
                ' new frame at the end, so frames keep the order in which they were added.
                liBufferLen = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(liBufferLen)
                gAsyncCmmdSend(liBufferLen).TimeOut = 1000
                If i = 1 Then 'MINUTO
                    ' Payload is the value as two bytes, high byte first: minute 45 gives Chr(0) &
                    ' Chr(45). The password is split the same way, e.g. 1234 gives Chr(4) &
                    ' Chr(210).
                    lsTempBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & Chr(31) & _
                                    Chr(Minuto \ 256) & Chr(Minuto Mod 256)
                    gAsyncCmmdSend(liBufferLen).Buffer = lsTempBuffer
                    gAsyncCmmdSend(liBufferLen).CommandIndex = 1932
                ElseIf i = 2 Then 'HORA
                    lsTempBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & Chr(32) & _
                                    Chr(Hora \ 256) & Chr(Hora Mod 256)
                    gAsyncCmmdSend(liBufferLen).Buffer = lsTempBuffer
                    gAsyncCmmdSend(liBufferLen).CommandIndex = 1933
                ElseIf i = 3 Then 'Dia
                    lsTempBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & Chr(33) & _
                                    Chr(Dia \ 256) & Chr(Dia Mod 256)
                    gAsyncCmmdSend(liBufferLen).Buffer = lsTempBuffer
                    gAsyncCmmdSend(liBufferLen).CommandIndex = 1934
                ElseIf i = 4 Then 'MES
                    lsTempBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & Chr(34) & _
                                    Chr(Mes \ 256) & Chr(Mes Mod 256)
                    gAsyncCmmdSend(liBufferLen).Buffer = lsTempBuffer
                    gAsyncCmmdSend(liBufferLen).CommandIndex = 1935
                ElseIf i = 5 Then 'ANO
                    lsTempBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & Chr(35) & _
                                    Chr(ano \ 256) & Chr(ano Mod 256)
                    gAsyncCmmdSend(liBufferLen).Buffer = lsTempBuffer
                    gAsyncCmmdSend(liBufferLen).CommandIndex = 1936
                End If

            Next
        End If
    End Sub

    '@Descricao RSS Carrier F1 - Nominal
    Private Sub cmdEnviar_Def_RF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviar_Def_RF1.Click

        Dim liBufferLen As Int64 = 0
        Dim lsTempBuffer As String = ""

        If (gintOnLineStatus And 1) Then

            liBufferLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(liBufferLen)

            Dim lsngTemp As Single = 0

            ' The NumericUpDown Decimal is narrowed to Single, and the \ operator below converts
            ' it to a whole number before dividing, so a fractional setting is rounded rather than
            ' truncated.
            lsngTemp = nUD_Def_RF1.Value

            ' Command byte 11 with the value as two bytes high first, e.g. 300 gives Chr(1) &
            ' Chr(44); only 0 to 65535 fits in the two bytes.
            lsTempBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & _
                                    Chr(11) & Chr(lsngTemp \ 256) & Chr(lsngTemp Mod 256)
            gAsyncCmmdSend(liBufferLen).Buffer = lsTempBuffer
            gAsyncCmmdSend(liBufferLen).TimeOut = 1000
            gAsyncCmmdSend(liBufferLen).CommandIndex = 1945

        End If
    End Sub

    '@Descricao RSS Carrier F1 - Read
    Private Sub cmdLER_Def_RF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLER_Def_RF1.Click

        Dim liBufferLen As Int64 = 0
        Dim lsTempBuffer As String = ""

        If (gintOnLineStatus And 1) Then

            liBufferLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(liBufferLen)

            ' Left at 0, so a read frame always carries a payload of two zero bytes after its
            ' command byte.
            Dim lsngTemp As Single = 0

            ' Read request with command byte 36, queued as CommandIndex 1944, one below the
            ' matching write's 1945.
            lsTempBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & _
                                    Chr(36) & Chr(lsngTemp \ 256) & Chr(lsngTemp Mod 256)
            gAsyncCmmdSend(liBufferLen).Buffer = lsTempBuffer
            gAsyncCmmdSend(liBufferLen).TimeOut = 1000
            gAsyncCmmdSend(liBufferLen).CommandIndex = 1944

        End If
    End Sub

    '@Descricao RSS Attenuator F1 - Nominal
    Private Sub cmdEnviar_Aten_RF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviar_Aten_RF1.Click

        Dim liBufferLen As Int64 = 0
        Dim lsTempBuffer As String = ""

        If (gintOnLineStatus And 1) Then

            liBufferLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(liBufferLen)

            Dim lsngTemp As Single = 0
            ' The attenuator value goes out with command byte 12 in the same two-byte high-first
            ' form as the carrier value.
            lsngTemp = nUD_Aten_RF1.Value
            lsTempBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & _
                                    Chr(12) & Chr(lsngTemp \ 256) & Chr(lsngTemp Mod 256)
            gAsyncCmmdSend(liBufferLen).Buffer = lsTempBuffer
            gAsyncCmmdSend(liBufferLen).TimeOut = 1000
            ' CommandIndex values are not in command-byte order here: F1 attenuator write is 1948
            ' while its read is 1949.
            gAsyncCmmdSend(liBufferLen).CommandIndex = 1948

        End If
    End Sub

    '@Descricao RSS Carrier F2 - Nominal
    Private Sub cmdEnviar_Def_RF2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviar_Def_RF2.Click
        Dim liBufferLen As Int64 = 0
        Dim lsTempBuffer As String = ""

        If (gintOnLineStatus And 1) Then

            liBufferLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(liBufferLen)

            Dim lsngTemp As Single = 0
            ' F2 carrier write uses command byte 13 and CommandIndex 1947; its read below uses
            ' byte 38 and 1946.
            lsngTemp = nUD_Def_RF2.Value
            lsTempBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & _
                                    Chr(13) & Chr(lsngTemp \ 256) & Chr(lsngTemp Mod 256)
            gAsyncCmmdSend(liBufferLen).Buffer = lsTempBuffer
            gAsyncCmmdSend(liBufferLen).TimeOut = 1000
            gAsyncCmmdSend(liBufferLen).CommandIndex = 1947

        End If
    End Sub

    '@Descricao RSS Carrier F2 - Read
    Private Sub cmdLER_Def_RF2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLER_Def_RF2.Click
        Dim liBufferLen As Int64 = 0
        Dim lsTempBuffer As String = ""

        If (gintOnLineStatus And 1) Then

            liBufferLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(liBufferLen)

            Dim lsngTemp As Single = 0

            ' The read frame has the same length as a write frame because the zero payload is
            ' still appended.
            lsTempBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & _
                                    Chr(38) & Chr(lsngTemp \ 256) & Chr(lsngTemp Mod 256)
            gAsyncCmmdSend(liBufferLen).Buffer = lsTempBuffer
            gAsyncCmmdSend(liBufferLen).TimeOut = 1000
            gAsyncCmmdSend(liBufferLen).CommandIndex = 1946

        End If
    End Sub

    '@Descricao RSS Attenuator F1 - Read
    Private Sub cmdLER_Aten_RF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLER_Aten_RF1.Click

        Dim liBufferLen As Int64 = 0
        Dim lsTempBuffer As String = ""

        If (gintOnLineStatus And 1) Then

            liBufferLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(liBufferLen)

            Dim lsngTemp As Single = 0
            ' F1 attenuator read uses command byte 37, between the F1 carrier read (36) and the F2
            ' carrier read (38).
            lsTempBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & _
                                    Chr(37) & Chr(lsngTemp \ 256) & Chr(lsngTemp Mod 256)
            gAsyncCmmdSend(liBufferLen).Buffer = lsTempBuffer
            gAsyncCmmdSend(liBufferLen).TimeOut = 1000
            gAsyncCmmdSend(liBufferLen).CommandIndex = 1949

        End If
    End Sub


    '@Descricao RSS Attenuator F2 - Nominal
    Private Sub cmdEnviar_Aten_RF2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviar_Aten_RF2.Click
        Dim liBufferLen As Int64 = 0
        Dim lsTempBuffer As String = ""

        If (gintOnLineStatus And 1) Then

            liBufferLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(liBufferLen)

            Dim lsngTemp As Single = 0
            ' F2 attenuator write uses command byte 14 and CommandIndex 1951, so the four write
            ' command bytes run 11 to 14.
            lsngTemp = nUD_Aten_RF2.Value
            lsTempBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & _
                                    Chr(14) & Chr(lsngTemp \ 256) & Chr(lsngTemp Mod 256)
            gAsyncCmmdSend(liBufferLen).Buffer = lsTempBuffer
            gAsyncCmmdSend(liBufferLen).TimeOut = 1000
            gAsyncCmmdSend(liBufferLen).CommandIndex = 1951

        End If
    End Sub

    '@Descricao RSS Attenuator F2 - Read
    Private Sub cmdLER_Aten_RF2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLER_Aten_RF2.Click
        Dim liBufferLen As Int64 = 0
        Dim lsTempBuffer As String = ""

        If (gintOnLineStatus And 1) Then

            liBufferLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(liBufferLen)

            Dim lsngTemp As Single = 0

            ' F2 attenuator read uses command byte 39 and CommandIndex 1950.
            lsTempBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & _
                                    Chr(39) & Chr(lsngTemp \ 256) & Chr(lsngTemp Mod 256)
            gAsyncCmmdSend(liBufferLen).Buffer = lsTempBuffer
            gAsyncCmmdSend(liBufferLen).TimeOut = 1000
            gAsyncCmmdSend(liBufferLen).CommandIndex = 1950

        End If
    End Sub

    ''' <summary>
    ''' Queues a read of the F1 "A" temperature compensation coefficient: command byte 40 with a
    ''' two-zero-byte payload and CommandIndex 1957.
    ''' </summary>
    Private Sub cmdReadCoefCompTemp_F1_A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadCoefCompTemp_F1_A.Click

        Dim liBufferLen As Int64 = 0
        Dim lsTempBuffer As String = ""

        If (gintOnLineStatus And 1) Then

            liBufferLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(liBufferLen)

            Dim lsngTemp As Single = 0
            lsTempBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & _
                                    Chr(40) & Chr(lsngTemp \ 256) & Chr(lsngTemp Mod 256)
            gAsyncCmmdSend(liBufferLen).Buffer = lsTempBuffer
            gAsyncCmmdSend(liBufferLen).TimeOut = 1000
            gAsyncCmmdSend(liBufferLen).CommandIndex = 1957

        End If
    End Sub

    ''' <summary>
    ''' Queues a write of the F1 "A" temperature compensation coefficient as a four-byte payload, so
    ''' its frame is two bytes longer than the others in this class.
    ''' </summary>
    Private Sub cmdWriteCoefCompTemp_F1_A_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWriteCoefCompTemp_F1_A.Click

        Dim liBufferLen As Int64 = 0
        Dim lsTempBuffer As String = ""

        If (gintOnLineStatus And 1) Then

            liBufferLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(liBufferLen)

            Dim lsngTemp As Single = 0
            lsngTemp = nUDCoefCompTemp_F1_A.Value

            Dim lsngTempData() As Byte

            ' Fills lsngTempData with four bytes for the Single; only indexes 0 to 3 are read
            ' below, so the array must hold at least four elements.
            Call FunBln_Convert_FloatTo4Bytes(lsngTemp, lsngTempData)

            Dim lintStart As Integer = 0
            Dim lintEnd As Integer = 0
            Dim lasComandData As String = ""

            ' Pairs the bytes so they go out from index 3 down to index 0: bytes (0)=&H11,
            ' (1)=&H22, (2)=&H33, (3)=&H44 give lintStart &H4433 and lintEnd &H2211, sent as 44 33
            ' 22 11.
            lintStart = CInt(lsngTempData(3)) * 256 + CInt(lsngTempData(2))
            lintEnd = CInt(lsngTempData(1)) * 256 + CInt(lsngTempData(0))

            ' Each pair is split back into high then low byte, so every character stays within 0
            ' to 255 because each part came from a single byte.
            lasComandData = Chr(lintStart \ 256) & Chr(lintStart Mod 256) & _
                            Chr(lintEnd \ 256) & Chr(lintEnd Mod 256)

            ' Command byte 19 is followed directly by the four coefficient bytes with no length
            ' field; CommandIndex 1952 tags this write.
            lsTempBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & _
                            Chr(19) & lasComandData

            gAsyncCmmdSend(liBufferLen).Buffer = lsTempBuffer
            gAsyncCmmdSend(liBufferLen).TimeOut = 1000
            gAsyncCmmdSend(liBufferLen).CommandIndex = 1952

        End If
    End Sub

    ''' <summary>
    ''' Same four-byte coefficient write as the "A" handler, differing only in the source control,
    ''' command byte 20 and CommandIndex 1953.
    ''' </summary>
    Private Sub cmdWriteCoefCompTemp_F1_B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWriteCoefCompTemp_F1_B.Click

        Dim liBufferLen As Int64 = 0
        Dim lsTempBuffer As String = ""

        If (gintOnLineStatus And 1) Then

            liBufferLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(liBufferLen)

            Dim lsngTemp As Single = 0
            lsngTemp = nUDCoefCompTemp_F1_B.Value

            Dim lsngTempData() As Byte

            Call FunBln_Convert_FloatTo4Bytes(lsngTemp, lsngTempData)

            Dim lintStart As Integer = 0
            Dim lintEnd As Integer = 0
            Dim lasComandData As String = ""

            ' Same reordering as for "A": the byte at index 3 is sent first and the byte at index
            ' 0 last.
            lintStart = CInt(lsngTempData(3)) * 256 + CInt(lsngTempData(2))
            lintEnd = CInt(lsngTempData(1)) * 256 + CInt(lsngTempData(0))

            lasComandData = Chr(lintStart \ 256) & Chr(lintStart Mod 256) & _
                            Chr(lintEnd \ 256) & Chr(lintEnd Mod 256)

            lsTempBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & _
                            Chr(20) & lasComandData

            gAsyncCmmdSend(liBufferLen).Buffer = lsTempBuffer
            gAsyncCmmdSend(liBufferLen).TimeOut = 1000
            gAsyncCmmdSend(liBufferLen).CommandIndex = 1953

        End If
    End Sub

End Class
