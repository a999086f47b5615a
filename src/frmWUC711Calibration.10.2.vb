' Button handlers of the calibration form build fixed eight-character command frames and append
' them to the shared gAsyncCmmdSend array, each with a command index and a TimeOut of 1000; none
' of them transmits anything itself. Each handler first refuses to act while
' gblnIsCommPolling.IsCommPoll is set, showing a message, and then does nothing unless bit 0 of
' gintOnLineStatus is set. Every frame starts with Chr(gbytID), an "@" and the two bytes of
' gintSenhaCalibWUI211 (high byte first), followed by an operation byte, a channel byte and two
' data bytes. Each sixteen-button group shares one handler, which turns the clicked button into a
' channel number from 0 to 15 that sets both the channel byte and the offset of the command index.
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.IO.StringReader
Imports System.IO.StringWriter
Partial Public Class frmWUC711Calibration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles all sixteen PT100 current buttons. The clicked button gives channel k from 0 to 15,
    ''' the entry gets CommandIndex 136 + k, and the frame carries operation byte &amp;HC, channel k
    ''' and two zero data bytes. For example, a click on cmdCorrentePT100_C5 gives k = 4 and
    ''' CommandIndex 140.
    ''' </summary>
    Private Sub cmdCorrentePT100_Click(sender As Object, e As EventArgs) Handles cmdCorrentePT100_C1.Click, cmdCorrentePT100_C2.Click, cmdCorrentePT100_C3.Click, cmdCorrentePT100_C4.Click, cmdCorrentePT100_C5.Click, cmdCorrentePT100_C6.Click, cmdCorrentePT100_C7.Click, cmdCorrentePT100_C8.Click, cmdCorrentePT100_C9.Click, cmdCorrentePT100_C10.Click, cmdCorrentePT100_C11.Click, cmdCorrentePT100_C12.Click, cmdCorrentePT100_C13.Click, cmdCorrentePT100_C14.Click, cmdCorrentePT100_C15.Click, cmdCorrentePT100_C16.Click
        Dim lngTemp As Long = 0
        Dim strBuffer As String = ""
        Dim k As Integer = 0

        ' This check comes before anything else, so no entry is appended while IsCommPoll is set.
        ' The message text comes from GetStrings at 133, offset by gintLanguage.
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Only bit 0 of gintOnLineStatus is tested; when it is clear, the click is ignored without
        ' any message.
        If (gintOnLineStatus And 1) <> 0 Then
            ' The array grows by one slot at the end, and ReDim Preserve keeps the entries already
            ' in it, so the new one lands at index lngTemp. For example, with entries at 0 to 2,
            ' UBound is 2 and the new entry goes at 3.
            lngTemp = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngTemp)

            ' Buttons are matched by reference with Equals. The chain sets only k and
            ' CommandIndex, and the frame is built once after it.
            If (sender.Equals(cmdCorrentePT100_C1)) Then
                k = 0
                gAsyncCmmdSend(lngTemp).CommandIndex = 136

            ElseIf (sender.Equals(cmdCorrentePT100_C2)) Then
                k = 1
                gAsyncCmmdSend(lngTemp).CommandIndex = 137

            ElseIf (sender.Equals(cmdCorrentePT100_C3)) Then

                k = 2
                gAsyncCmmdSend(lngTemp).CommandIndex = 138
            ElseIf (sender.Equals(cmdCorrentePT100_C4)) Then

                k = 3
                gAsyncCmmdSend(lngTemp).CommandIndex = 139
            ElseIf (sender.Equals(cmdCorrentePT100_C5)) Then

                k = 4
                gAsyncCmmdSend(lngTemp).CommandIndex = 140
            ElseIf (sender.Equals(cmdCorrentePT100_C6)) Then

                k = 5
                gAsyncCmmdSend(lngTemp).CommandIndex = 141
            ElseIf (sender.Equals(cmdCorrentePT100_C7)) Then

                k = 6
                gAsyncCmmdSend(lngTemp).CommandIndex = 142
            ElseIf (sender.Equals(cmdCorrentePT100_C8)) Then

                k = 7
                gAsyncCmmdSend(lngTemp).CommandIndex = 143
            ElseIf (sender.Equals(cmdCorrentePT100_C9)) Then

                k = 8
                gAsyncCmmdSend(lngTemp).CommandIndex = 144
            ElseIf (sender.Equals(cmdCorrentePT100_C10)) Then

                k = 9
                gAsyncCmmdSend(lngTemp).CommandIndex = 145
            ElseIf (sender.Equals(cmdCorrentePT100_C11)) Then

                k = 10
                gAsyncCmmdSend(lngTemp).CommandIndex = 146
            ElseIf (sender.Equals(cmdCorrentePT100_C12)) Then

                k = 11
                gAsyncCmmdSend(lngTemp).CommandIndex = 147
            ElseIf (sender.Equals(cmdCorrentePT100_C13)) Then

                k = 12
                gAsyncCmmdSend(lngTemp).CommandIndex = 148
            ElseIf (sender.Equals(cmdCorrentePT100_C14)) Then

                k = 13
                gAsyncCmmdSend(lngTemp).CommandIndex = 149
            ElseIf (sender.Equals(cmdCorrentePT100_C15)) Then

                k = 14
                gAsyncCmmdSend(lngTemp).CommandIndex = 150
            ElseIf (sender.Equals(cmdCorrentePT100_C16)) Then

                k = 15
                gAsyncCmmdSend(lngTemp).CommandIndex = 151

            End If

            'stamp ID of the WUC711 to the token
            strBuffer = Chr(gbytID) + "@" + Chr(gintSenhaCalibWUI211 \ 256) + Chr(gintSenhaCalibWUI211 Mod 256) + Chr(&HC) + Chr(k) + vbNullChar + vbNullChar
            ' The frame is 8 characters long. If gintSenhaCalibWUI211 were 300, its two bytes
            ' would be Chr(1) and Chr(44), since 300 \ 256 = 1 and 300 Mod 256 = 44.
            gAsyncCmmdSend(lngTemp).Buffer = strBuffer
            gAsyncCmmdSend(lngTemp).TimeOut = 1000
        End If

    End Sub

    ''' <summary>
    ''' Same pattern for the sixteen 20 mA span buttons, with operation byte &amp;H12 and
    ''' CommandIndex 61 + k, so cmdSpanCorrente_20mA_C16 gives k = 15 and index 76. The Handles
    ''' clause lists the buttons in reverse order, which does not change the result because the
    ''' sender, not the list order, picks k.
    ''' </summary>
    Private Sub cmdSpanCorrente_20mA_C1_Click(sender As Object, e As EventArgs) Handles cmdSpanCorrente_20mA_C16.Click, cmdSpanCorrente_20mA_C15.Click, cmdSpanCorrente_20mA_C14.Click, cmdSpanCorrente_20mA_C13.Click, cmdSpanCorrente_20mA_C12.Click, cmdSpanCorrente_20mA_C11.Click, cmdSpanCorrente_20mA_C10.Click, cmdSpanCorrente_20mA_C9.Click, cmdSpanCorrente_20mA_C8.Click, cmdSpanCorrente_20mA_C7.Click, cmdSpanCorrente_20mA_C6.Click, cmdSpanCorrente_20mA_C5.Click, cmdSpanCorrente_20mA_C4.Click, cmdSpanCorrente_20mA_C3.Click, cmdSpanCorrente_20mA_C2.Click, cmdSpanCorrente_20mA_C1.Click

        Dim lngTemp As Long = 0
        Dim strBuffer As String = ""


        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And 1) <> 0 Then
            Dim str As String = ""
            Dim k As Integer = 0

            lngTemp = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngTemp)

            If (sender.Equals(cmdSpanCorrente_20mA_C1)) Then
                k = 0
                gAsyncCmmdSend(lngTemp).CommandIndex = 61

            ElseIf (sender.Equals(cmdSpanCorrente_20mA_C2)) Then
                k = 1

                gAsyncCmmdSend(lngTemp).CommandIndex = 62

            ElseIf (sender.Equals(cmdSpanCorrente_20mA_C3)) Then

                k = 2
                gAsyncCmmdSend(lngTemp).CommandIndex = 63

            ElseIf (sender.Equals(cmdSpanCorrente_20mA_C4)) Then

                k = 3
                gAsyncCmmdSend(lngTemp).CommandIndex = 64

            ElseIf (sender.Equals(cmdSpanCorrente_20mA_C5)) Then

                k = 4
                gAsyncCmmdSend(lngTemp).CommandIndex = 65

            ElseIf (sender.Equals(cmdSpanCorrente_20mA_C6)) Then

                k = 5
                gAsyncCmmdSend(lngTemp).CommandIndex = 66

            ElseIf (sender.Equals(cmdSpanCorrente_20mA_C7)) Then

                k = 6
                gAsyncCmmdSend(lngTemp).CommandIndex = 67

            ElseIf (sender.Equals(cmdSpanCorrente_20mA_C8)) Then

                k = 7

                gAsyncCmmdSend(lngTemp).CommandIndex = 68
            ElseIf (sender.Equals(cmdSpanCorrente_20mA_C9)) Then

                k = 8

                gAsyncCmmdSend(lngTemp).CommandIndex = 69
            ElseIf (sender.Equals(cmdSpanCorrente_20mA_C10)) Then

                k = 9

                gAsyncCmmdSend(lngTemp).CommandIndex = 70
            ElseIf (sender.Equals(cmdSpanCorrente_20mA_C11)) Then

                k = 10

                gAsyncCmmdSend(lngTemp).CommandIndex = 71
            ElseIf (sender.Equals(cmdSpanCorrente_20mA_C12)) Then

                k = 11
                gAsyncCmmdSend(lngTemp).CommandIndex = 72
            ElseIf (sender.Equals(cmdSpanCorrente_20mA_C13)) Then

                k = 12
                gAsyncCmmdSend(lngTemp).CommandIndex = 73
            ElseIf (sender.Equals(cmdSpanCorrente_20mA_C14)) Then

                k = 13

                gAsyncCmmdSend(lngTemp).CommandIndex = 74
            ElseIf (sender.Equals(cmdSpanCorrente_20mA_C15)) Then

                k = 14

                gAsyncCmmdSend(lngTemp).CommandIndex = 75

            ElseIf (sender.Equals(cmdSpanCorrente_20mA_C16)) Then

                k = 15
                gAsyncCmmdSend(lngTemp).CommandIndex = 76

            End If
            ' The two zero data bytes keep this frame at the same 8-character length as the
            ' others.
            str = vbNullChar + vbNullChar

            strBuffer = Chr(gbytID) + "@" + Chr(gintSenhaCalibWUI211 \ 256) + Chr(gintSenhaCalibWUI211 Mod 256) + Chr(&H12) + Chr(k) + str


            gAsyncCmmdSend(lngTemp).Buffer = strBuffer

            gAsyncCmmdSend(lngTemp).TimeOut = 1000

        End If
    End Sub

    ''' <summary>
    ''' Has an empty body. A click on cmdSpanCorrente_20mA_C6 also runs the shared span handler
    ''' above, so the command for channel 5 with CommandIndex 66 is still appended.
    ''' </summary>
    Private Sub cmdSpanCorrente_20mA_C6_Click(sender As Object, e As EventArgs) Handles cmdSpanCorrente_20mA_C6.Click

    End Sub
    ''' <summary>
    ''' Likewise empty; C2 clicks still reach the shared span handler, which appends channel 1 with
    ''' CommandIndex 62.
    ''' </summary>
    Private Sub cmdSpanCorrente_20mA_C2_Click(sender As Object, e As EventArgs) Handles cmdSpanCorrente_20mA_C2.Click

    End Sub

    ''' <summary>
    ''' Empty handler for the form's MouseCaptureChanged event, so capture changes have no effect
    ''' here.
    ''' </summary>
    Private Sub frmGeneralCalibration_MouseCaptureChanged(sender As Object, e As EventArgs) Handles Me.MouseCaptureChanged

    End Sub

    ''' <summary>
    ''' Has no Handles clause and an empty body, so it does nothing even if attached to an event
    ''' some other way.
    ''' </summary>
    Private Sub tabPT100_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Empty handler for tabCorrente clicks.
    ''' </summary>
    Private Sub tabCorrente_1_Click(sender As Object, e As EventArgs) Handles tabCorrente.Click

    End Sub

    ''' <summary>
    ''' Handles the sixteen PT100 zero buttons and appends two entries per click, not one. Pass 1
    ''' gets CommandIndex 104 + k with operation byte &amp;HD, and pass 2 gets 120 + k with
    ''' operation byte &amp;H15; both carry channel k and two zero data bytes. For example,
    ''' cmdZeroPT100_C3 appends index 106 and then index 122, both for channel 2.
    ''' </summary>
    Private Sub cmdZeroPT100_C1_Click(sender As Object, e As EventArgs) Handles cmdZeroPT100_C1.Click, cmdZeroPT100_C2.Click, cmdZeroPT100_C3.Click, cmdZeroPT100_C4.Click, cmdZeroPT100_C5.Click, cmdZeroPT100_C6.Click, cmdZeroPT100_C7.Click, cmdZeroPT100_C8.Click, cmdZeroPT100_C9.Click, cmdZeroPT100_C10.Click, cmdZeroPT100_C11.Click, cmdZeroPT100_C12.Click, cmdZeroPT100_C13.Click, cmdZeroPT100_C14.Click, cmdZeroPT100_C15.Click, cmdZeroPT100_C16.Click
        Dim lngTemp As Long = 0
        Dim strBuffer As String = ""
        Dim k As Integer = 0


        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And 1) <> 0 Then
            Dim x As Integer = 0
            For x = 1 To 2


                ' Each pass grows the array separately, so within one click the &HD entry is
                ' appended before the &H15 entry for the same channel.
                lngTemp = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(lngTemp)

                ' The sender match repeats on both passes and yields the same k each time; only
                ' the CommandIndex differs by pass.
                If (sender.Equals(cmdZeroPT100_C1)) Then
                    k = 0

                    If x = 1 Then

                        gAsyncCmmdSend(lngTemp).CommandIndex = 104
                    Else

                        gAsyncCmmdSend(lngTemp).CommandIndex = 120
                    End If


                ElseIf (sender.Equals(cmdZeroPT100_C2)) Then
                    k = 1
                    If x = 1 Then

                        gAsyncCmmdSend(lngTemp).CommandIndex = 105
                    Else

                        gAsyncCmmdSend(lngTemp).CommandIndex = 121
                    End If
                ElseIf (sender.Equals(cmdZeroPT100_C3)) Then

                    k = 2
                    If x = 1 Then

                        gAsyncCmmdSend(lngTemp).CommandIndex = 106
                    Else

                        gAsyncCmmdSend(lngTemp).CommandIndex = 122
                    End If
                ElseIf (sender.Equals(cmdZeroPT100_C4)) Then

                    k = 3
                    If x = 1 Then

                        gAsyncCmmdSend(lngTemp).CommandIndex = 107
                    Else

                        gAsyncCmmdSend(lngTemp).CommandIndex = 123
                    End If
                ElseIf (sender.Equals(cmdZeroPT100_C5)) Then

                    k = 4
                    If x = 1 Then

                        gAsyncCmmdSend(lngTemp).CommandIndex = 108
                    Else

                        gAsyncCmmdSend(lngTemp).CommandIndex = 124
                    End If

                ElseIf (sender.Equals(cmdZeroPT100_C6)) Then

                    k = 5
                    If x = 1 Then

                        gAsyncCmmdSend(lngTemp).CommandIndex = 109
                    Else

                        gAsyncCmmdSend(lngTemp).CommandIndex = 125
                    End If

                ElseIf (sender.Equals(cmdZeroPT100_C7)) Then

                    k = 6

                    If x = 1 Then

                        gAsyncCmmdSend(lngTemp).CommandIndex = 110
                    Else

                        gAsyncCmmdSend(lngTemp).CommandIndex = 126
                    End If

                ElseIf (sender.Equals(cmdZeroPT100_C8)) Then

                    k = 7

                    If x = 1 Then

                        gAsyncCmmdSend(lngTemp).CommandIndex = 111
                    Else

                        gAsyncCmmdSend(lngTemp).CommandIndex = 127
                    End If

                ElseIf (sender.Equals(cmdZeroPT100_C9)) Then

                    k = 8

                    If x = 1 Then

                        gAsyncCmmdSend(lngTemp).CommandIndex = 112
                    Else

                        gAsyncCmmdSend(lngTemp).CommandIndex = 128
                    End If

                ElseIf (sender.Equals(cmdZeroPT100_C10)) Then

                    k = 9

                    If x = 1 Then

                        gAsyncCmmdSend(lngTemp).CommandIndex = 113
                    Else

                        gAsyncCmmdSend(lngTemp).CommandIndex = 129
                    End If

                ElseIf (sender.Equals(cmdZeroPT100_C11)) Then

                    k = 10

                    If x = 1 Then

                        gAsyncCmmdSend(lngTemp).CommandIndex = 114
                    Else

                        gAsyncCmmdSend(lngTemp).CommandIndex = 130
                    End If

                ElseIf (sender.Equals(cmdZeroPT100_C12)) Then

                    k = 11

                    If x = 1 Then

                        gAsyncCmmdSend(lngTemp).CommandIndex = 115
                    Else

                        gAsyncCmmdSend(lngTemp).CommandIndex = 131
                    End If

                ElseIf (sender.Equals(cmdZeroPT100_C13)) Then

                    k = 12

                    If x = 1 Then

                        gAsyncCmmdSend(lngTemp).CommandIndex = 116
                    Else

                        gAsyncCmmdSend(lngTemp).CommandIndex = 132
                    End If

                ElseIf (sender.Equals(cmdZeroPT100_C14)) Then

                    k = 13

                    If x = 1 Then

                        gAsyncCmmdSend(lngTemp).CommandIndex = 117
                    Else

                        gAsyncCmmdSend(lngTemp).CommandIndex = 133
                    End If

                ElseIf (sender.Equals(cmdZeroPT100_C15)) Then

                    k = 14

                    If x = 1 Then

                        gAsyncCmmdSend(lngTemp).CommandIndex = 118
                    Else

                        gAsyncCmmdSend(lngTemp).CommandIndex = 134
                    End If

                ElseIf (sender.Equals(cmdZeroPT100_C16)) Then

                    k = 15

                    If x = 1 Then

                        gAsyncCmmdSend(lngTemp).CommandIndex = 119
                    Else

                        gAsyncCmmdSend(lngTemp).CommandIndex = 135
                    End If

                End If

                ' The pass number picks the operation byte; otherwise the frame has the same
                ' layout as in the other channel handlers.
                If x = 1 Then

                    'stamp ID of the WUC711 to the token

                    strBuffer = Chr(gbytID) + "@" + Chr(gintSenhaCalibWUI211 \ 256) + Chr(gintSenhaCalibWUI211 Mod 256) + Chr(&HD) + Chr(k) + vbNullChar + vbNullChar
                    gAsyncCmmdSend(lngTemp).Buffer = strBuffer

                    gAsyncCmmdSend(lngTemp).TimeOut = 1000
                Else

                    strBuffer = Chr(gbytID) + "@" + Chr(gintSenhaCalibWUI211 \ 256) + Chr(gintSenhaCalibWUI211 Mod 256) + Chr(&H15) + Chr(k) + vbNullChar + vbNullChar
                    gAsyncCmmdSend(lngTemp).Buffer = strBuffer
                    gAsyncCmmdSend(lngTemp).TimeOut = 1000
                End If

            Next x

        End If
    End Sub

    ''' <summary>
    ''' Single-button handler with no channel. The frame carries operation byte &amp;HE followed by
    ''' three zero bytes in place of the channel and data positions, and the entry gets CommandIndex
    ''' 79.
    ''' </summary>
    Private Sub cmdSpanPT100_620mV_Click(sender As Object, e As EventArgs) Handles cmdSpanPT100_620mV.Click

        Dim lngTemp As Long = 0
        Dim strBuffer As String = ""


        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And 1) <> 0 Then

            lngTemp = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngTemp)


            'stamp ID of the WUC711 to the token
            strBuffer = Chr(gbytID) + "@" + Chr(gintSenhaCalibWUI211 \ 256) + Chr(gintSenhaCalibWUI211 Mod 256) + Chr(&HE) + vbNullChar + vbNullChar + vbNullChar

            gAsyncCmmdSend(lngTemp).Buffer = strBuffer
            gAsyncCmmdSend(lngTemp).TimeOut = 1000

            ' Here CommandIndex is set after Buffer and TimeOut; the order does not matter,
            ' because within this method the entry is only filled in, not sent.
            gAsyncCmmdSend(lngTemp).CommandIndex = 79

        End If
    End Sub

    ''' <summary>
    ''' Same as the 620 mV handler but with operation byte &amp;H16 and CommandIndex 81. The three
    ''' trailing zero bytes again fill the channel and data positions.
    ''' </summary>
    Private Sub cmdSpanPT100_1_Linha_Click(sender As Object, e As EventArgs) Handles cmdSpanPT100_1_Linha.Click
        Dim lngTemp As Long = 0
        Dim strBuffer As String = ""


        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And 1) <> 0 Then

            lngTemp = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngTemp)


            'stamp ID of the WUC711 to the token
            strBuffer = Chr(gbytID) + "@" + Chr(gintSenhaCalibWUI211 \ 256) + Chr(gintSenhaCalibWUI211 Mod 256) + Chr(&H16) + vbNullChar + vbNullChar + vbNullChar

            gAsyncCmmdSend(lngTemp).Buffer = strBuffer
            gAsyncCmmdSend(lngTemp).TimeOut = 1000

            gAsyncCmmdSend(lngTemp).CommandIndex = 81

        End If
    End Sub

    ''' <summary>
    ''' Empty handler; no handler in this file reads txtSpanPT100_75mV_Linha.
    ''' </summary>
    Private Sub txtSpanPT100_75mV_Linha_TextChanged(sender As Object, e As EventArgs) Handles txtSpanPT100_75mV_Linha.TextChanged

    End Sub

    ''' <summary>
    ''' Sends a temperature setpoint typed into txtPT100_1Temp_In. The text is checked and converted
    ''' before the array grows, so an empty or non-numeric entry shows a message and leaves
    ''' gAsyncCmmdSend untouched. The frame uses operation byte &amp;H17, a zero channel byte and
    ''' the two setpoint bytes, and the entry gets CommandIndex 82.
    ''' </summary>
    Private Sub cmdPT100_1Temp_Click(sender As Object, e As EventArgs) Handles cmdPT100_1Temp.Click
        Dim lngTemp As Long = 0
        Dim strBuffer As String = ""


        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Input is validated only when bit 0 is set, so while offline even bad text produces no
        ' message.
        If (gintOnLineStatus And 1) <> 0 Then

            Dim entrada As String = ""
            Dim entDM As Integer = 0

            ' Empty text is rejected by the Else branch with the same message as non-numeric text.
            If txtPT100_1Temp_In.Text.Length > 0 Then
                If Not IsNumeric(txtPT100_1Temp_In.Text) Then
                    MsgBox(GetStrings(&HFA + gintLanguage), MsgBoxStyle.Exclamation)
                    Exit Sub
                End If

                ' The setpoint is sent in tenths as a 16-bit value, high byte first. For example,
                ' "25.3" gives 253, sent as Chr(0) + Chr(253), and "100" gives 1000, sent as
                ' Chr(3) + Chr(232). A negative setpoint goes as its 16-bit two's complement.
                entDM = CInt(CSng(txtPT100_1Temp_In.Text) * 10) And &HFFFF
                entrada = Chr(entDM \ 256) + Chr(entDM Mod 256)
            Else
                MsgBox(GetStrings(&HFA + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' Reached only after the setpoint has passed both checks, so a rejected entry never
            ' leaves an empty slot in the array.
            lngTemp = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngTemp)

            ' Unlike the channel handlers, the sixth byte is zero and the setpoint fills the last
            ' two bytes, keeping the frame at 8 characters.
            strBuffer = Chr(gbytID) + "@" + Chr(gintSenhaCalibWUI211 \ 256) + Chr(gintSenhaCalibWUI211 Mod 256) + Chr(&H17) + vbNullChar + entrada
            gAsyncCmmdSend(lngTemp).Buffer = strBuffer
            gAsyncCmmdSend(lngTemp).TimeOut = 1000

            gAsyncCmmdSend(lngTemp).CommandIndex = 82

            ' The output box is emptied only once the entry has been appended; rejected input or
            ' an offline state leaves its old text in place.
            Me.txtPT100_1Temp_Out.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Empty handler for changes to txtPT100_1Temp_Out, including the clearing done by the setpoint
    ''' handler.
    ''' </summary>
    Private Sub txtPT100_1Temp_Out_TextChanged(sender As Object, e As EventArgs) Handles txtPT100_1Temp_Out.TextChanged

    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only if attached to an event some other way. It builds
    ''' operation &amp;H12 with a fixed channel byte of 12, the same bytes the span handler builds
    ''' for cmdSpanCorrente_20mA_C13, but tags the entry with CommandIndex 56 instead of 73.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs)
        Dim lngTemp As Long = 0
        Dim strBuffer As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And 1) <> 0 Then
            Dim str As String = ""

            lngTemp = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngTemp)

            str = vbNullChar + vbNullChar
            ' The channel byte is the constant &HC rather than a k taken from the sender, so every
            ' call produces an identical frame.
            strBuffer = Chr(gbytID) + "@" + Chr(gintSenhaCalibWUI211 \ 256) + Chr(gintSenhaCalibWUI211 Mod 256) + Chr(&H12) + Chr(&HC) + str

            gAsyncCmmdSend(lngTemp).Buffer = strBuffer
            gAsyncCmmdSend(lngTemp).TimeOut = 1000

            gAsyncCmmdSend(lngTemp).CommandIndex = 56

        End If

    End Sub

    ''' <summary>
    ''' Also has no Handles clause. Its frame is operation &amp;H12 with channel byte 10, the same
    ''' bytes cmdSpanCorrente_20mA_C11 produces, yet its CommandIndex is 54 rather than 71.
    ''' </summary>
    Private Sub cmdCorrPT100mAC11_Click(sender As Object, e As EventArgs)
        Dim lngTemp As Long = 0
        Dim strBuffer As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If (gintOnLineStatus And 1) <> 0 Then
            Dim str As String = ""

            lngTemp = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngTemp)

            ' As in the span handler, two zero data bytes complete the 8-character frame.
            str = vbNullChar + vbNullChar

            strBuffer = Chr(gbytID) + "@" + Chr(gintSenhaCalibWUI211 \ 256) + Chr(gintSenhaCalibWUI211 Mod 256) + Chr(&H12) + Chr(&HA) + str

            gAsyncCmmdSend(lngTemp).Buffer = strBuffer
            gAsyncCmmdSend(lngTemp).TimeOut = 1000
            gAsyncCmmdSend(lngTemp).CommandIndex = 54
        End If

    End Sub
End Class
