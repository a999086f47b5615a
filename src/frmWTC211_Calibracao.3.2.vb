' Builds short command frames for the calibration dialog's buttons and appends them to the shared
' gAsyncCmmdSend queue rather than writing to a port directly. Each sending handler follows the
' same steps: it checks bit 0 of gintOnLineStatus, grows the queue by one slot with ReDim
' Preserve, and fills that slot. The slot gets a frame made of the device ID byte, "@", the two
' bytes of gintSenhaCalibWTC211, a command code and zero or value payload bytes, plus a timeout of
' 1000 and its own CommandIndex. The zero and mV buttons differ only in command code and
' CommandIndex, and the two default commands first ask the user to confirm. Reset only clears
' on-screen fields, and reading the serial is delegated to MDC_SubSendCmd11.
Option Strict Off
Option Explicit On
Partial Public Class frmWTC211_Calibracao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Queues command code 11 with two zero payload bytes, tagged with CommandIndex 1702; the steps
    ''' below are the same pattern every sending handler in this form repeats.
    ''' </summary>
    Private Sub cmdSpanPT100_620mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lngBuffSize As Long
        Dim strStart As String

        lngBuffSize = 0
        strStart = ""

        ' With Option Strict Off the Integer result of the bitwise And serves as the condition: a
        ' status of 3 has bit 0 set and passes, while a status of 2 gives 0 and skips the whole
        ' block, so nothing is queued and the user sees no message.
        If gintOnLineStatus And 1 Then
            ' UBound returns the last index, so adding 1 addresses a new slot just past the end:
            ' with entries 0 to 2 already queued, lngBuffSize becomes 3. UBound raises an error if
            ' the array was never dimensioned, so the queue must exist before any button is
            ' clicked.
            lngBuffSize = UBound(gAsyncCmmdSend) + 1

            ' Preserve keeps the commands already waiting in the queue; a plain ReDim would
            ' discard them and leave only the new slot.
            ReDim Preserve gAsyncCmmdSend(lngBuffSize)

            ' Frame layout is ID byte, "@", high byte then low byte of gintSenhaCalibWTC211,
            ' command code, payload. With a value of 1234 the two bytes are 1234 \ 256 = 4 and
            ' 1234 Mod 256 = 210, so the value is sent big-endian.
            strStart = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(11) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngBuffSize).Buffer = strStart
            ' Every handler in this form stores the same timeout of 1000 with its entry.
            gAsyncCmmdSend(lngBuffSize).TimeOut = 1000

            ' The CommandIndex differs for each handler in this form (1702 to 1721), so a queued
            ' entry can be told apart from the others by the button that created it.
            gAsyncCmmdSend(lngBuffSize).CommandIndex = 1702
        End If
    End Sub
    ''' <summary>
    ''' Reading the serial number is delegated entirely to MDC_SubSendCmd11; this handler does no
    ''' online check of its own.
    ''' </summary>
    Private Sub cmdLerSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerSerial.Click
        MDC_SubSendCmd11()
    End Sub
    ''' <summary>
    ''' Queues command code 21 carrying the number from nUDSerial as two payload bytes, tagged with
    ''' CommandIndex 1705.
    ''' </summary>
    Private Sub cmdEnviarSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarSerial.Click
        Dim lngBuffSize As Long
        Dim strStart As String

        lngBuffSize = 0
        strStart = ""

        If gintOnLineStatus And 1 Then
            lngBuffSize = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngBuffSize)

            ' The serial is split big-endian like the password: a control value of 1000 gives 1000
            ' \ 256 = 3 for the high byte and 1000 Mod 256 = 232 for the low byte.
            strStart = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(21) & Chr(CLng(nUDSerial.Value) \ 256) & Chr(nUDSerial.Value Mod 256)
            gAsyncCmmdSend(lngBuffSize).Buffer = strStart
            gAsyncCmmdSend(lngBuffSize).TimeOut = 1000

            gAsyncCmmdSend(lngBuffSize).CommandIndex = 1705
        End If
    End Sub
    Private Sub cmdSpanSAnaTensao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtSpanPT100_700mV_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtSpanSAnaTensao_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtSpanSAnaTensaoAD_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' After confirmation, blanks the twenty zero, PT100 span, mV zero and mV span text boxes
    ''' suffixed C0 to C4. Nothing is queued, so only what the form shows changes, not anything held
    ''' by the device.
    ''' </summary>
    Private Sub cmdResetCalib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetCalib.Click
        Dim intResp As DialogResult
        intResp = New DialogResult

        intResp = MessageBox.Show("Deseja realmente resetar a calibração?", "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        ' Any answer other than Yes leaves every field as it was.
        If intResp = DialogResult.Yes Then
            txtZeroC0.Text = ""
            txtZeroC1.Text = ""
            txtZeroC2.Text = ""
            txtZeroC3.Text = ""
            txtZeroC4.Text = ""

            txtSpanPT100C0.Text = ""
            txtSpanPT100C1.Text = ""
            txtSpanPT100C2.Text = ""
            txtSpanPT100C3.Text = ""
            txtSpanPT100C4.Text = ""

            txtZeroMVC0.Text = ""
            txtZeroMVC1.Text = ""
            txtZeroMVC2.Text = ""
            txtZeroMVC3.Text = ""
            txtZeroMVC4.Text = ""

            txtSpanMVC0.Text = ""
            txtSpanMVC1.Text = ""
            txtSpanMVC2.Text = ""
            txtSpanMVC3.Text = ""
            txtSpanMVC4.Text = ""
        Else
        End If
    End Sub

    ''' <summary>
    ''' Closes the dialog without sending anything; entries already appended to gAsyncCmmdSend are
    ''' left in place.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Queues command code 23 with four zero payload bytes under CommandIndex 1703, but only after
    ''' the user answers Yes and only while bit 0 of gintOnLineStatus is set.
    ''' </summary>
    Private Sub cmdDefaultCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefaultCal.Click
        Dim intResp As DialogResult
        intResp = New DialogResult

        intResp = MessageBox.Show("Deseja realmente enviar o comando Default Calibração?", "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        ' Answering No ends the handler at once; answering Yes while offline also queues nothing
        ' and shows no message.
        If intResp = DialogResult.Yes Then
            Dim lngBuffSize As Long
            Dim strStart As String

            lngBuffSize = 0
            strStart = ""

            If gintOnLineStatus And 1 Then
                lngBuffSize = UBound(gAsyncCmmdSend) + 1

                ReDim Preserve gAsyncCmmdSend(lngBuffSize)

                strStart = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(23) & Chr(0) & Chr(0) & Chr(0) & Chr(0)
                gAsyncCmmdSend(lngBuffSize).Buffer = strStart
                gAsyncCmmdSend(lngBuffSize).TimeOut = 1000

                gAsyncCmmdSend(lngBuffSize).CommandIndex = 1703
            End If
        Else
        End If

    End Sub

    ''' <summary>
    ''' Same confirm-then-queue flow as the default calibration button, but sends command code 24
    ''' with two zero payload bytes under CommandIndex 1706.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim intResp As DialogResult
        intResp = New DialogResult

        intResp = MessageBox.Show("Deseja realmente enviar o comando Default Modbus?", "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If intResp = DialogResult.Yes Then
            Dim lngBuffSize As Long
            Dim strStart As String

            lngBuffSize = 0
            strStart = ""

            If gintOnLineStatus And 1 Then
                lngBuffSize = UBound(gAsyncCmmdSend) + 1

                ReDim Preserve gAsyncCmmdSend(lngBuffSize)

                strStart = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(24) & Chr(0) & Chr(0)
                gAsyncCmmdSend(lngBuffSize).Buffer = strStart
                gAsyncCmmdSend(lngBuffSize).TimeOut = 1000

                gAsyncCmmdSend(lngBuffSize).CommandIndex = 1706
            End If
        Else
        End If
    End Sub

    ''' <summary>
    ''' Zero for C1: command code 2, three zero payload bytes, CommandIndex 1708. The C2 to C4
    ''' handlers that follow step the code to 3, 4 and 5 and the index to 1709, 1710 and 1711.
    ''' </summary>
    Private Sub cmdZeroC1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroC1.Click
        Dim lngBuffSize As Long
        Dim strStart As String

        lngBuffSize = 0
        strStart = ""

        If gintOnLineStatus And 1 Then
            lngBuffSize = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngBuffSize)

            strStart = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(2) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngBuffSize).Buffer = strStart
            gAsyncCmmdSend(lngBuffSize).TimeOut = 1000

            gAsyncCmmdSend(lngBuffSize).CommandIndex = 1708
        End If
    End Sub

    ''' <summary>
    ''' Zero for C2: command code 3 with three zero payload bytes, CommandIndex 1709.
    ''' </summary>
    Private Sub cmdZeroC2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroC2.Click
        Dim lngBuffSize As Long
        Dim strStart As String

        lngBuffSize = 0
        strStart = ""

        If gintOnLineStatus And 1 Then
            lngBuffSize = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngBuffSize)

            strStart = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(3) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngBuffSize).Buffer = strStart
            gAsyncCmmdSend(lngBuffSize).TimeOut = 1000

            gAsyncCmmdSend(lngBuffSize).CommandIndex = 1709
        End If
    End Sub

    ''' <summary>
    ''' Zero for C3: command code 4 with three zero payload bytes, CommandIndex 1710.
    ''' </summary>
    Private Sub cmdZeroC3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroC3.Click
        Dim lngBuffSize As Long
        Dim strStart As String

        lngBuffSize = 0
        strStart = ""

        If gintOnLineStatus And 1 Then
            lngBuffSize = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngBuffSize)

            strStart = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(4) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngBuffSize).Buffer = strStart
            gAsyncCmmdSend(lngBuffSize).TimeOut = 1000

            gAsyncCmmdSend(lngBuffSize).CommandIndex = 1710
        End If
    End Sub

    ''' <summary>
    ''' Zero for C4: command code 5 with three zero payload bytes, CommandIndex 1711.
    ''' </summary>
    Private Sub cmdZeroC4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroC4.Click
        Dim lngBuffSize As Long
        Dim strStart As String

        lngBuffSize = 0
        strStart = ""

        If gintOnLineStatus And 1 Then
            lngBuffSize = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngBuffSize)

            strStart = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(5) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngBuffSize).Buffer = strStart
            gAsyncCmmdSend(lngBuffSize).TimeOut = 1000

            gAsyncCmmdSend(lngBuffSize).CommandIndex = 1711
        End If
    End Sub
    ''' <summary>
    ''' mV zero for C0: command code 6 with three zero payload bytes, CommandIndex 1712. The C1 to
    ''' C4 handlers below continue with codes 7 to 10 and indexes 1713 to 1716.
    ''' </summary>
    Private Sub cmdZeromVC0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeromVC0.Click
        Dim lngBuffSize As Long
        Dim strStart As String

        lngBuffSize = 0
        strStart = ""

        If gintOnLineStatus And 1 Then
            lngBuffSize = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngBuffSize)

            strStart = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(6) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngBuffSize).Buffer = strStart
            gAsyncCmmdSend(lngBuffSize).TimeOut = 1000

            gAsyncCmmdSend(lngBuffSize).CommandIndex = 1712
        End If
    End Sub
    ''' <summary>
    ''' mV zero for C1: command code 7, CommandIndex 1713.
    ''' </summary>
    Private Sub cmdZeromVC1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeromVC1.Click
        Dim lngBuffSize As Long
        Dim strStart As String

        lngBuffSize = 0
        strStart = ""

        If gintOnLineStatus And 1 Then
            lngBuffSize = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngBuffSize)

            strStart = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(7) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngBuffSize).Buffer = strStart
            gAsyncCmmdSend(lngBuffSize).TimeOut = 1000

            gAsyncCmmdSend(lngBuffSize).CommandIndex = 1713
        End If
    End Sub
    ''' <summary>
    ''' mV zero for C2: command code 8, CommandIndex 1714.
    ''' </summary>
    Private Sub cmdZeromVC2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeromVC2.Click
        Dim lngBuffSize As Long
        Dim strStart As String

        lngBuffSize = 0
        strStart = ""

        If gintOnLineStatus And 1 Then
            lngBuffSize = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngBuffSize)

            strStart = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(8) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngBuffSize).Buffer = strStart
            gAsyncCmmdSend(lngBuffSize).TimeOut = 1000

            gAsyncCmmdSend(lngBuffSize).CommandIndex = 1714
        End If
    End Sub
    ''' <summary>
    ''' mV zero for C3: command code 9, CommandIndex 1715.
    ''' </summary>
    Private Sub cmdZeromVC3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeromVC3.Click
        Dim lngBuffSize As Long
        Dim strStart As String

        lngBuffSize = 0
        strStart = ""

        If gintOnLineStatus And 1 Then
            lngBuffSize = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngBuffSize)

            strStart = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(9) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngBuffSize).Buffer = strStart
            gAsyncCmmdSend(lngBuffSize).TimeOut = 1000

            gAsyncCmmdSend(lngBuffSize).CommandIndex = 1715
        End If
    End Sub
    ''' <summary>
    ''' mV zero for C4: command code 10, CommandIndex 1716.
    ''' </summary>
    Private Sub cmdZeromVC4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeromVC4.Click
        Dim lngBuffSize As Long
        Dim strStart As String

        lngBuffSize = 0
        strStart = ""

        If gintOnLineStatus And 1 Then
            lngBuffSize = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngBuffSize)

            strStart = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(10) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngBuffSize).Buffer = strStart
            gAsyncCmmdSend(lngBuffSize).TimeOut = 1000

            gAsyncCmmdSend(lngBuffSize).CommandIndex = 1716
        End If
    End Sub

    Private Sub cmdZeroPT100_C1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' The Handles clause, not the method name, ties this to cmdZeroMV_C0. It queues command code
    ''' 11 with three zero payload bytes under CommandIndex 1717, and the handlers below continue
    ''' with codes 12 to 15 and indexes 1718 to 1721.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroMV_C0.Click
        Dim lngBuffSize As Long
        Dim strStart As String

        lngBuffSize = 0
        strStart = ""

        If gintOnLineStatus And 1 Then
            lngBuffSize = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngBuffSize)

            strStart = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(11) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngBuffSize).Buffer = strStart
            gAsyncCmmdSend(lngBuffSize).TimeOut = 1000

            gAsyncCmmdSend(lngBuffSize).CommandIndex = 1717
        End If
    End Sub

    ''' <summary>
    ''' Bound through Handles to cmdZeroMV_C1 despite its name; it queues command code 12 with three
    ''' zero payload bytes under CommandIndex 1718.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroMV_C1.Click
        Dim lngBuffSize As Long
        Dim strStart As String

        lngBuffSize = 0
        strStart = ""

        If gintOnLineStatus And 1 Then
            lngBuffSize = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngBuffSize)

            strStart = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(12) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngBuffSize).Buffer = strStart
            gAsyncCmmdSend(lngBuffSize).TimeOut = 1000

            gAsyncCmmdSend(lngBuffSize).CommandIndex = 1718
        End If

    End Sub

    ''' <summary>
    ''' Queues command code 13 with three zero payload bytes under CommandIndex 1719.
    ''' </summary>
    Private Sub cmdZeroMV_C2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroMV_C2.Click
        Dim lngBuffSize As Long
        Dim strStart As String

        lngBuffSize = 0
        strStart = ""

        If gintOnLineStatus And 1 Then
            lngBuffSize = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngBuffSize)

            strStart = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(13) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngBuffSize).Buffer = strStart
            gAsyncCmmdSend(lngBuffSize).TimeOut = 1000

            gAsyncCmmdSend(lngBuffSize).CommandIndex = 1719
        End If
    End Sub

    ''' <summary>
    ''' Queues command code 14 with three zero payload bytes under CommandIndex 1720.
    ''' </summary>
    Private Sub cmdZeroMV_C3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroMV_C3.Click
        Dim lngBuffSize As Long
        Dim strStart As String

        lngBuffSize = 0
        strStart = ""

        If gintOnLineStatus And 1 Then
            lngBuffSize = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngBuffSize)

            strStart = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(14) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngBuffSize).Buffer = strStart
            gAsyncCmmdSend(lngBuffSize).TimeOut = 1000

            gAsyncCmmdSend(lngBuffSize).CommandIndex = 1720
        End If
    End Sub

    ''' <summary>
    ''' Queues command code 15 with three zero payload bytes under CommandIndex 1721, the highest
    ''' index this form uses.
    ''' </summary>
    Private Sub cmdZeroMV_C4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroMV_C4.Click
        Dim lngBuffSize As Long
        Dim strStart As String

        lngBuffSize = 0
        strStart = ""

        If gintOnLineStatus And 1 Then
            lngBuffSize = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngBuffSize)

            strStart = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(15) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngBuffSize).Buffer = strStart
            gAsyncCmmdSend(lngBuffSize).TimeOut = 1000

            gAsyncCmmdSend(lngBuffSize).CommandIndex = 1721
        End If
    End Sub

End Class
