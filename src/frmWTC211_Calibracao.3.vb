' Click handlers for the calibration screen, each of which queues one command frame for the
' instrument. Every handler does the same steps. It returns at once unless bit 0 of
' gintOnLineStatus is set, grows the shared gAsyncCmmdSend array by one slot with ReDim Preserve,
' and fills that slot with a frame, a TimeOut of 1000 and a CommandIndex. The frames differ only
' in the operation byte, from &H2 to &H14 or &H19, and in one extra trailing zero on the LED test
' frame. Each button has its own CommandIndex from 1708 to 1727. The handlers do not transmit or
' wait for a reply; they only leave the new entry in gAsyncCmmdSend for other code to process.
Partial Public Class frmWTC211_Calibracao
    Inherits Form

#Region "1A Calibração: Zerar entradas 4-20mA"
    ''' <summary>
    ''' First of the handlers that share one body. The notes here hold for all of them, since they
    ''' differ only in the operation byte and the CommandIndex.
    ''' </summary>
    Private Sub cmdZeroC1_Click(sender As Object, e As EventArgs) Handles cmdZeroC1.Click
        ' Holds the index of the slot being added, not a count of entries.
        Dim intSize As Long = 0
        Dim strCommand As String = ""

        ' Bit 0 of gintOnLineStatus gates every handler. When it is clear the click does nothing:
        ' no slot is added and the array is unchanged. Other bits are ignored, so a status of 3
        ' passes and a status of 2 does not.
        If (gintOnLineStatus And &H1) = 0 Then Exit Sub

        ' The new slot is one past the current upper bound. With entries 0 to 4, UBound gives 4
        ' and the new entry goes at index 5. UBound raises an error on an array that was never
        ' dimensioned, so gAsyncCmmdSend must exist before any click.
        intSize = UBound(gAsyncCmmdSend) + 1
        ' Preserve keeps the entries already queued; a plain ReDim would reset them. Each accepted
        ' click grows the array by exactly one slot.
        ReDim Preserve gAsyncCmmdSend(intSize)

        ' Frame layout: byte 0 is gbytID, byte 1 is "@", and bytes 2 and 3 are
        ' gintSenhaCalibWTC211 split high then low. For example, 1234 gives 1234 \ 256 = 4 and
        ' 1234 Mod 256 = 210. Byte 4 is the operation code (&H2 here), and bytes 5 to 7 are zero,
        ' for eight characters in all.
        strCommand = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(&H2) & Chr(&H0) & Chr(&H0) & Chr(&H0)
        gAsyncCmmdSend(intSize).Buffer = strCommand
        ' Every handler uses this same TimeOut, so between entries only the buffer's operation
        ' byte and the CommandIndex vary.
        gAsyncCmmdSend(intSize).TimeOut = 1000
        gAsyncCmmdSend(intSize).CommandIndex = 1708
    End Sub

    ''' <summary>
    ''' Second 4-20mA button, with operation byte &amp;H3 and CommandIndex 1709. For every handler
    ''' except the LED test, CommandIndex equals the operation byte plus 1706.
    ''' </summary>
    Private Sub cmdZeroC2_Click(sender As Object, e As EventArgs) Handles cmdZeroC2.Click
        Dim intSize As Long = 0
        Dim strCommand As String = ""

        If (gintOnLineStatus And &H1) = 0 Then Exit Sub

        intSize = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(intSize)

        strCommand = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(&H3) & Chr(&H0) & Chr(&H0) & Chr(&H0)
        gAsyncCmmdSend(intSize).Buffer = strCommand
        gAsyncCmmdSend(intSize).TimeOut = 1000
        gAsyncCmmdSend(intSize).CommandIndex = 1709
    End Sub

    ''' <summary>
    ''' Third 4-20mA button: &amp;H4 with 1710, both one above the previous handler.
    ''' </summary>
    Private Sub cmdZeroC3_Click(sender As Object, e As EventArgs) Handles cmdZeroC3.Click
        Dim intSize As Long = 0
        Dim strCommand As String = ""

        If (gintOnLineStatus And &H1) = 0 Then Exit Sub

        intSize = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(intSize)

        strCommand = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(&H4) & Chr(&H0) & Chr(&H0) & Chr(&H0)
        gAsyncCmmdSend(intSize).Buffer = strCommand
        gAsyncCmmdSend(intSize).TimeOut = 1000
        gAsyncCmmdSend(intSize).CommandIndex = 1710
    End Sub

    ''' <summary>
    ''' Last of the 4-20mA group: &amp;H5 with 1711.
    ''' </summary>
    Private Sub cmdZeroC4_Click(sender As Object, e As EventArgs) Handles cmdZeroC4.Click
        Dim intSize As Long = 0
        Dim strCommand As String = ""

        If (gintOnLineStatus And &H1) = 0 Then Exit Sub

        intSize = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(intSize)

        strCommand = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(&H5) & Chr(&H0) & Chr(&H0) & Chr(&H0)
        gAsyncCmmdSend(intSize).Buffer = strCommand
        gAsyncCmmdSend(intSize).TimeOut = 1000
        gAsyncCmmdSend(intSize).CommandIndex = 1711
    End Sub
#End Region

#Region "2A Calibração: Zerar entradas de temperatura e milivolts"
    ''' <summary>
    ''' The temperature and millivolt zero group continues the same sequence, starting at operation
    ''' byte &amp;H6 with CommandIndex 1712.
    ''' </summary>
    Private Sub cmdZeromVC0_Click(sender As Object, e As EventArgs) Handles cmdZeromVC0.Click
        Dim intSize As Long = 0
        Dim strCommand As String = ""

        If (gintOnLineStatus And &H1) = 0 Then Exit Sub

        intSize = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(intSize)

        strCommand = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(&H6) & Chr(&H0) & Chr(&H0) & Chr(&H0)
        gAsyncCmmdSend(intSize).Buffer = strCommand
        gAsyncCmmdSend(intSize).TimeOut = 1000
        gAsyncCmmdSend(intSize).CommandIndex = 1712
    End Sub

    ''' <summary>
    ''' Sends &amp;H7 with CommandIndex 1713.
    ''' </summary>
    Private Sub cmdZeromVC1_Click(sender As Object, e As EventArgs) Handles cmdZeromVC1.Click
        Dim intSize As Long = 0
        Dim strCommand As String = ""

        If (gintOnLineStatus And &H1) = 0 Then Exit Sub

        intSize = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(intSize)

        strCommand = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(&H7) & Chr(&H0) & Chr(&H0) & Chr(&H0)
        gAsyncCmmdSend(intSize).Buffer = strCommand
        gAsyncCmmdSend(intSize).TimeOut = 1000
        gAsyncCmmdSend(intSize).CommandIndex = 1713
    End Sub

    ''' <summary>
    ''' Sends &amp;H8 with CommandIndex 1714.
    ''' </summary>
    Private Sub cmdZeromVC2_Click(sender As Object, e As EventArgs) Handles cmdZeromVC2.Click
        Dim intSize As Long = 0
        Dim strCommand As String = ""

        If (gintOnLineStatus And &H1) = 0 Then Exit Sub

        intSize = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(intSize)

        strCommand = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(&H8) & Chr(&H0) & Chr(&H0) & Chr(&H0)
        gAsyncCmmdSend(intSize).Buffer = strCommand
        gAsyncCmmdSend(intSize).TimeOut = 1000
        gAsyncCmmdSend(intSize).CommandIndex = 1714
    End Sub

    ''' <summary>
    ''' Sends &amp;H9 with CommandIndex 1715.
    ''' </summary>
    Private Sub cmdZeromVC3_Click(sender As Object, e As EventArgs) Handles cmdZeromVC3.Click
        Dim intSize As Long = 0
        Dim strCommand As String = ""

        If (gintOnLineStatus And &H1) = 0 Then Exit Sub

        intSize = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(intSize)

        strCommand = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(&H9) & Chr(&H0) & Chr(&H0) & Chr(&H0)
        gAsyncCmmdSend(intSize).Buffer = strCommand
        gAsyncCmmdSend(intSize).TimeOut = 1000
        gAsyncCmmdSend(intSize).CommandIndex = 1715
    End Sub

    ''' <summary>
    ''' Sends &amp;HA with CommandIndex 1716; the next zero handlers continue from &amp;HB.
    ''' </summary>
    Private Sub cmdZeromVC4_Click(sender As Object, e As EventArgs) Handles cmdZeromVC4.Click
        Dim intSize As Long = 0
        Dim strCommand As String = ""

        If (gintOnLineStatus And &H1) = 0 Then Exit Sub

        intSize = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(intSize)

        strCommand = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(&HA) & Chr(&H0) & Chr(&H0) & Chr(&H0)
        gAsyncCmmdSend(intSize).Buffer = strCommand
        gAsyncCmmdSend(intSize).TimeOut = 1000
        gAsyncCmmdSend(intSize).CommandIndex = 1716
    End Sub

    Private Sub cmdZeroPT100_C1_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Named Button11_Click but wired through its Handles clause to cmdZeroMV_C0. The Handles
    ''' clause, not the method name, decides which button runs it. Sends &amp;HB with CommandIndex
    ''' 1717.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles cmdZeroMV_C0.Click
        Dim intSize As Long = 0
        Dim strCommand As String = ""

        If (gintOnLineStatus And &H1) = 0 Then Exit Sub

        intSize = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(intSize)

        strCommand = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(&HB) & Chr(&H0) & Chr(&H0) & Chr(&H0)
        gAsyncCmmdSend(intSize).Buffer = strCommand
        gAsyncCmmdSend(intSize).TimeOut = 1000
        gAsyncCmmdSend(intSize).CommandIndex = 1717
    End Sub

    ''' <summary>
    ''' Named Button10_Click but wired to cmdZeroMV_C1 by its Handles clause. Sends &amp;HC with
    ''' CommandIndex 1718.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles cmdZeroMV_C1.Click
        Dim intSize As Long = 0
        Dim strCommand As String = ""

        If (gintOnLineStatus And &H1) = 0 Then Exit Sub

        intSize = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(intSize)

        strCommand = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(&HC) & Chr(&H0) & Chr(&H0) & Chr(&H0)
        gAsyncCmmdSend(intSize).Buffer = strCommand
        gAsyncCmmdSend(intSize).TimeOut = 1000
        gAsyncCmmdSend(intSize).CommandIndex = 1718
    End Sub

    ''' <summary>
    ''' Sends &amp;HD with CommandIndex 1719.
    ''' </summary>
    Private Sub cmdZeroMV_C2_Click(sender As Object, e As EventArgs) Handles cmdZeroMV_C2.Click
        Dim intSize As Long = 0
        Dim strCommand As String = ""

        If (gintOnLineStatus And &H1) = 0 Then Exit Sub

        intSize = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(intSize)

        strCommand = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(&HD) & Chr(&H0) & Chr(&H0) & Chr(&H0)
        gAsyncCmmdSend(intSize).Buffer = strCommand
        gAsyncCmmdSend(intSize).TimeOut = 1000
        gAsyncCmmdSend(intSize).CommandIndex = 1719
    End Sub

    ''' <summary>
    ''' Sends &amp;HE with CommandIndex 1720.
    ''' </summary>
    Private Sub cmdZeroMV_C3_Click(sender As Object, e As EventArgs) Handles cmdZeroMV_C3.Click
        Dim intSize As Long = 0
        Dim strCommand As String = ""

        If (gintOnLineStatus And &H1) = 0 Then Exit Sub

        intSize = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(intSize)

        strCommand = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(&HE) & Chr(&H0) & Chr(&H0) & Chr(&H0)
        gAsyncCmmdSend(intSize).Buffer = strCommand
        gAsyncCmmdSend(intSize).TimeOut = 1000
        gAsyncCmmdSend(intSize).CommandIndex = 1720
    End Sub

    ''' <summary>
    ''' Last zero handler: &amp;HF with CommandIndex 1721.
    ''' </summary>
    Private Sub cmdZeroMV_C4_Click(sender As Object, e As EventArgs) Handles cmdZeroMV_C4.Click
        Dim intSize As Long = 0
        Dim strCommand As String = ""

        If (gintOnLineStatus And &H1) = 0 Then Exit Sub

        intSize = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(intSize)

        strCommand = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(&HF) & Chr(&H0) & Chr(&H0) & Chr(&H0)
        gAsyncCmmdSend(intSize).Buffer = strCommand
        gAsyncCmmdSend(intSize).TimeOut = 1000
        gAsyncCmmdSend(intSize).CommandIndex = 1721
    End Sub
#End Region

#Region "3A Calibração: Span entradas milivolts"
    ''' <summary>
    ''' The span group follows straight on from the zero groups, using operation bytes &amp;H10 to
    ''' &amp;H14 with CommandIndex 1722 to 1726. Here &amp;H10 goes with 1722.
    ''' </summary>
    Private Sub cmdSpanMV_C0_Click(sender As Object, e As EventArgs) Handles cmdSpanMV_C0.Click
        Dim intSize As Long = 0
        Dim strCommand As String = ""

        If (gintOnLineStatus And &H1) = 0 Then Exit Sub

        intSize = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(intSize)

        strCommand = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(&H10) & Chr(&H0) & Chr(&H0) & Chr(&H0)
        gAsyncCmmdSend(intSize).Buffer = strCommand
        gAsyncCmmdSend(intSize).TimeOut = 1000
        gAsyncCmmdSend(intSize).CommandIndex = 1722
    End Sub

    ''' <summary>
    ''' Sends &amp;H11 with CommandIndex 1723.
    ''' </summary>
    Private Sub cmdSpanMV_C1_Click(sender As Object, e As EventArgs) Handles cmdSpanMV_C1.Click
        Dim intSize As Long = 0
        Dim strCommand As String = ""

        If (gintOnLineStatus And &H1) = 0 Then Exit Sub

        intSize = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(intSize)

        strCommand = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(&H11) & Chr(&H0) & Chr(&H0) & Chr(&H0)
        gAsyncCmmdSend(intSize).Buffer = strCommand
        gAsyncCmmdSend(intSize).TimeOut = 1000
        gAsyncCmmdSend(intSize).CommandIndex = 1723
    End Sub

    ''' <summary>
    ''' Sends &amp;H12 with CommandIndex 1724.
    ''' </summary>
    Private Sub cmdSpanMV_C2_Click(sender As Object, e As EventArgs) Handles cmdSpanMV_C2.Click
        Dim intSize As Long = 0
        Dim strCommand As String = ""

        If (gintOnLineStatus And &H1) = 0 Then Exit Sub

        intSize = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(intSize)

        strCommand = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(&H12) & Chr(&H0) & Chr(&H0) & Chr(&H0)
        gAsyncCmmdSend(intSize).Buffer = strCommand
        gAsyncCmmdSend(intSize).TimeOut = 1000
        gAsyncCmmdSend(intSize).CommandIndex = 1724
    End Sub

    ''' <summary>
    ''' Sends &amp;H13 with CommandIndex 1725.
    ''' </summary>
    Private Sub cmdSpanMV_C3_Click(sender As Object, e As EventArgs) Handles cmdSpanMV_C3.Click
        Dim intSize As Long = 0
        Dim strCommand As String = ""

        If (gintOnLineStatus And &H1) = 0 Then Exit Sub

        intSize = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(intSize)

        strCommand = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(&H13) & Chr(&H0) & Chr(&H0) & Chr(&H0)
        gAsyncCmmdSend(intSize).Buffer = strCommand
        gAsyncCmmdSend(intSize).TimeOut = 1000
        gAsyncCmmdSend(intSize).CommandIndex = 1725
    End Sub

    ''' <summary>
    ''' Last span handler: &amp;H14 with CommandIndex 1726.
    ''' </summary>
    Private Sub cmdSpanMV_C4_Click(sender As Object, e As EventArgs) Handles cmdSpanMV_C4.Click
        Dim intSize As Long = 0
        Dim strCommand As String = ""

        If (gintOnLineStatus And &H1) = 0 Then Exit Sub

        intSize = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(intSize)

        strCommand = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(&H14) & Chr(&H0) & Chr(&H0) & Chr(&H0)
        gAsyncCmmdSend(intSize).Buffer = strCommand
        gAsyncCmmdSend(intSize).TimeOut = 1000
        gAsyncCmmdSend(intSize).CommandIndex = 1726
    End Sub
#End Region

#Region "4A Calibração: Teste Led Frontal"
    ''' <summary>
    ''' The LED test breaks the pattern. Its operation byte &amp;H19 skips &amp;H15 to &amp;H18,
    ''' while its CommandIndex 1727 is only one past 1726, so the plus-1706 rule does not hold here.
    ''' </summary>
    Private Sub cmdTesteLedFrontal_Click(sender As Object, e As EventArgs) Handles cmdTesteLedFrontal.Click
        Dim intSize As Long = 0
        Dim strCommand As String = ""

        If (gintOnLineStatus And &H1) = 0 Then Exit Sub

        intSize = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(intSize)

        ' This frame carries four zero bytes after the operation code instead of three, making it
        ' nine characters rather than the eight the other handlers build.
        strCommand = Chr(gbytID) & "@" & Chr(gintSenhaCalibWTC211 \ 256) & Chr(gintSenhaCalibWTC211 Mod 256) & Chr(&H19) & Chr(&H0) & Chr(&H0) & Chr(&H0) & Chr(&H0)
        gAsyncCmmdSend(intSize).Buffer = strCommand
        gAsyncCmmdSend(intSize).TimeOut = 1000
        ' 1727 is the highest CommandIndex queued by this class.
        gAsyncCmmdSend(intSize).CommandIndex = 1727
    End Sub
#End Region


End Class
