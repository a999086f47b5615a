' Queues two-byte calibration commands for the connected device by appending entries to the shared
' gAsyncCmmdSend array instead of writing to a port. Both handlers refuse while gblnIsCommPolling
' reports polling, and act only when bit 0 of gintOnLineStatus is set. Each frame is the device
' ID, "@", the calibration password high byte first, a command byte, a zero byte and a two-byte
' payload.
Partial Public Class frmWUC711Calibration
    Inherits System.Windows.Forms.Form

    ' -------------------------------------------------------------------------------------------------------
    ' Inicializar Tensão de Referência - Limpar todos AD e zerar tabela
    Private Sub cmdCorrPT100mA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim intPos As Long
        Dim sHexCmmd As String
        ' While polling is active nothing is queued; the user sees message 133 offset by the
        ' language index.
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information Or MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        ' Only bit 0 is tested; when it is clear the click does nothing and shows no message.
        If gintOnLineStatus And 1 Then
            Dim sngTensDouble As Single
            Dim sString As String
            sngTensDouble = 0
            sString = ""
            '****************************************************************
            '****** Envia comando para CALIBRAR Tensão de Refereência  ******
            '****************************************************************
            intPos = UBound(gAsyncCmmdSend) + 1
            ' ReDim Preserve keeps every earlier queued entry and adds one slot at the new upper
            ' bound.
            ReDim Preserve gAsyncCmmdSend(intPos)
            ' Command &H12 carries two zero bytes as its payload.
            sString = Chr(&H0&) + Chr(&H0&)
            ' The password is split into high and low bytes, so 1234 becomes Chr(4) then Chr(210).
            sHexCmmd = Chr(gbytID) + "@" + Chr(gintSenhaCalibWUI211 \ 256) + Chr(gintSenhaCalibWUI211 Mod 256) + _
                        Chr(&H12&) + Chr(0) + sString
            gAsyncCmmdSend(intPos).Buffer = sHexCmmd
            gAsyncCmmdSend(intPos).TimeOut = 1000
            gAsyncCmmdSend(intPos).CommandIndex = 44
        End If
    End Sub

    ' -------------------------------------------------------------------------------------------------------
    ' Calibrar Tensão de Referência dos AD (1 a 2 V)
    Private Sub cmdTensaoRefAD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTensaoRefAD.Click
        Dim intPos As Long
        Dim sHexCmmd As String
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information Or MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        If gintOnLineStatus And 1 Then
            Dim sngTensDouble As Single
            Dim sString As String
            Dim intTensao As Integer
            sngTensDouble = 0
            sString = ""
            intTensao = 0
            If txtTensaoRefAD.Text.Length > 0 Then
                ' Single.TryParse parses with the current culture, so the decimal separator follows the
                ' Windows regional settings.
                If Not Single.TryParse(txtTensaoRefAD.Text, sngTensDouble) Then sngTensDouble = 0
                ' The bounds are inclusive, so exactly 1 and 2 volts are accepted.
                If sngTensDouble >= 1 And sngTensDouble <= 2 Then
                    ' Volts become millivolts, so 1.25 gives 1250, sent as Chr(4)+Chr(226); the
                    ' maximum of 2000 still fits two bytes.
                    sngTensDouble = sngTensDouble * 1000
                    intTensao = CInt(sngTensDouble)
                    sString = Chr(intTensao \ 256) + Chr(intTensao Mod 256)
                Else
                    MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            Else
                ' Empty input shows the same message as an out-of-range value.
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            '****************************************************************
            '****** Envia comando para CALIBRAR Tensão de Refereência  ******
            '****************************************************************
            intPos = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intPos)
            sHexCmmd = Chr(gbytID) + "@" + Chr(gintSenhaCalibWUI211 \ 256) + Chr(gintSenhaCalibWUI211 Mod 256) + _
                        Chr(&H13&) + Chr(0) + sString
            gAsyncCmmdSend(intPos).Buffer = sHexCmmd
            gAsyncCmmdSend(intPos).TimeOut = 1000
            ' The entry is queued with command byte &H13, the validated millivolt payload and
            ' index 36.
            gAsyncCmmdSend(intPos).CommandIndex = 36
        End If
    End Sub

End Class
