Imports VB = Microsoft.VisualBasic
Partial Public Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form

    Private Sub txtSpan_pwm_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSpan88mV.TextChanged

    End Sub
    '*** cmdSendPasswordCal *****************************************************
    Private Sub cmdSendPasswordCal()

        '   Purpose: This doesn't really send the password.  It gets the password from the
        '            user then builds the COMMPOLL command and puts it in the command structure.
        '            All we need to do is send all of the commands that are in the structure.

        Dim AsyncQueInpos As Long = 0         ' Input postion for async command queue.
        Dim lpCmndBuf As String = ""          ' Point to a buffer for the open serial port calls.

        ' While polling is active the sub warns the user and queues nothing.
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Are we online?
        If (gintOnLineStatus And 1) <> 0 Then
            ' This block runs only when bit 1 of gintOnLineStatus is set. When offline, the sub
            ' returns with nothing queued and no message.
            Dim senha As Integer = 0
            Dim senhastring As String = ""
            Dim passw As String

            getPassword(passw)

            '>>> check if password contains only numbers
            If IsNumeric(passw) Then

                '>>>if number is between 0 and 32767
                If (CDbl(passw) <= 32767) And (CDbl(passw) >= 0) Then
                    ' The 0..32767 range keeps the value within a positive 16-bit integer, so it
                    ' splits into a high byte of 0..127 and a low byte of 0..255. For example,
                    ' 1000 gives Chr(3) + Chr(232), since 3 * 256 + 232 = 1000.
                    senha = passw


                    '-- para conseguir chr de 2 bytes

                    senhastring = Chr(senha \ 256) + Chr(senha Mod 256)
                    gintSenhaCalibWUI211 = senha
                Else
                    ' A rejected password resets the stored calibration password to 0, so no
                    ' earlier value stays in use.
                    gintSenhaCalibWUI211 = 0
                    MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                    passw = String.Empty
                    Exit Sub
                End If
            Else
                '>>>password received is not acceptable
                gintSenhaCalibWUI211 = 0
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                passw = String.Empty
                Exit Sub
            End If
            ' Appending one past UBound with ReDim Preserve keeps any commands already queued
            ' ahead of this one.
            AsyncQueInpos = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(AsyncQueInpos)
            ' The frame is the device ID byte, "@", the password high byte then low byte, and
            ' three zero bytes, seven characters in all.
            lpCmndBuf = Chr(gbytID) + "@" + senhastring + Chr(0) + Chr(0) + Chr(0)
            gAsyncCmmdSend(AsyncQueInpos).Buffer = lpCmndBuf
            gAsyncCmmdSend(AsyncQueInpos).TimeOut = 1000
            gAsyncCmmdSend(AsyncQueInpos).CommandIndex = 16

        End If
    End Sub


    Private Sub frmGeneralCalibration_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmMain.sub_AjustaMenuToolBar(frmMain.MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
        ' Clears only the bit with value 8 and leaves the online bit (1) and the others as they
        ' are. For example, a status of 9 becomes 1.
        gintOnLineStatus = (gintOnLineStatus And (Not 8))

    End Sub
End Class
