' Two click handlers build calibration command frames and append them to the shared global queue
' gAsyncCmmdSend, with a 1000 timeout and a command index, rather than sending them directly. Each
' handler first refuses with a message while gblnIsCommPolling.IsCommPoll is set, and queues only
' when bit 0 of gintOnLineStatus is set. Each frame is the device ID byte, 64, the two-byte
' gintSenhaCalibWUI211 value (high byte then low), a sub-command byte, 0, and two data bytes.
Option Strict Off
Option Explicit On

Imports Garravel.Mod_General
Imports Garravel.Mod_Print
Imports Garravel.Mod_Comm
Imports Microsoft.VisualBasic.Compatibility
Partial Public Class frmWUC711Calibration
	Inherits System.Windows.Forms.Form

    Private Sub cmdCorrPT100mA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ArraySize As Long = 0
        Dim CommandString As String = ""

        If (gblnIsCommPolling.IsCommPoll) Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        If gintOnLineStatus And 1 Then

            Dim ExtraData As String = ""

            ' UBound plus one, then ReDim Preserve, grows the queue by one slot and keeps every
            ' entry already queued, so the new command goes last.
            ArraySize = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(ArraySize)
            ' Sub-command 18 carries two zero data bytes.
            ExtraData = Chr(0) & Chr(0)

            CommandString = Chr(gbytID) & Chr(64) & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(18) & Chr(0) & ExtraData
            gAsyncCmmdSend(ArraySize).Buffer = CommandString
            gAsyncCmmdSend(ArraySize).TimeOut = 1000
            gAsyncCmmdSend(ArraySize).CommandIndex = 44

        End If
    End Sub

    Private Sub cmdTensaoRefAD_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTensaoRefAD.Click
        Dim ArraySize As Long = 0
        Dim CommandString As String = ""

        If (gblnIsCommPolling.IsCommPoll) Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

If gintOnLineStatus And 1 Then

    Dim ValueToPrg As Single = 0
    Dim ExtraData As String = ""
    Dim IntData As Integer = 0

    If txtTensaoRefAD.Text.Length > 0 AndAlso IsNumeric(txtTensaoRefAD.Text) Then
        ValueToPrg = CSng(txtTensaoRefAD.Text)
        ' The range is inclusive, so the scaled value is 1000 to 2000 and the high byte always
        ' fits in one Chr.
        If ValueToPrg >= 1 And ValueToPrg <= 2 Then ' Se naum estiver nessa faixa n avanca
            ValueToPrg = ValueToPrg * 1000
            IntData = CInt(ValueToPrg)
            ' For example, 1.25 becomes 1250, which gives bytes 4 and 226.
            ExtraData = Chr(IntData \ 256) & Chr(IntData Mod 256)
        Else
            MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
            Exit Sub ' OK n mandou n continuo
        End If
    Else
        ' Empty or non-numeric text gets the same message as an out-of-range value, and nothing is
        ' queued.
        MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
        Exit Sub ' OK n mandou n continuo
    End If

    ArraySize = UBound(gAsyncCmmdSend) + 1
    ReDim Preserve gAsyncCmmdSend(ArraySize)
    CommandString = Chr(gbytID) & Chr(64) & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256) & Chr(19) & Chr(0) & ExtraData
    gAsyncCmmdSend(ArraySize).Buffer = CommandString
    gAsyncCmmdSend(ArraySize).TimeOut = 1000
    gAsyncCmmdSend(ArraySize).CommandIndex = 36
End If

End Sub
End Class
