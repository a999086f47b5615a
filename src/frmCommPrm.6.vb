' Recomputes the port-2 response delay whenever a new port-2 baud rate is chosen, and stops the
' parity combo boxes from taking typed input. The delay handler reads the current baud rate and DR
' value from the form's text boxes and asks for the firmware version. The minor version then picks
' one of two formulas, each giving a minimum and a starting value for the delay control.
Imports System.IO.Ports
Partial Public Class frmCommPrm
    Inherits System.Windows.Forms.Form

    Private Sub cmbNovoBaudRateP2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNovoBaudRateP2.SelectedIndexChanged
        ' While fblnFlagDoNothing is set, the form is presumably being filled in code, so no delay
        ' is recomputed.
        If fblnFlagDoNothing Then Exit Sub

        Try
            Dim lngBaudAtual As Integer
            Dim DRAtual As Integer

            ' CInt throws on empty or non-numeric text; the Catch below turns that into a message
            ' box and leaves the delay control unchanged.
            lngBaudAtual = CInt(txtAtualBaudRateP2.Text)
            DRAtual = CInt(txtDR2Atual.Text)
            Dim byteMajor As Integer = 0
            Dim byteMinor As Integer = 0
            Dim byteRevision As Integer = 0
            Dim blnResult As Boolean
            blnResult = FunGetFirmwareVersion(byteMajor, byteMinor, byteRevision)
            Dim intNewDelay As Integer = 0
            Dim intNewBaud As Integer = cmbNovoBaudRateP2.SelectedIndex

            ' Firmware with a minor version of 1 or more adds a fixed margin of 2 to 5 ms,
            ' depending on the baud index. For example, index 2 with a factor of 4 gives Minimum 3
            ' and Value 7.
            If byteMinor >= 1 Then
                intNewDelay = FunGetFatorDelayV1(lngBaudAtual, DRAtual)


                If intNewBaud >= 3 Then 'Se for 57600 ou mais, usar tempos em ms
                    ' Minimum is lowered before Value is set, because NumericUpDown throws if
                    ' Value falls below a higher Minimum left over from an earlier choice.
                    nUDDelayRespostaP2.Minimum = 2
                    nUDDelayRespostaP2.Value = CDec(intNewDelay + 2) 'Adciona 2 ms tempo de intertrama
                ElseIf intNewBaud = 2 Then
                    nUDDelayRespostaP2.Minimum = 3
                    nUDDelayRespostaP2.Value = CDec(intNewDelay + 3) 'Adciona 3 ms tempo de intertrama
                ElseIf intNewBaud = 1 Then
                    nUDDelayRespostaP2.Minimum = 4
                    nUDDelayRespostaP2.Value = CDec(intNewDelay + 4) 'Adciona 4 ms tempo de intertrama
                ElseIf intNewBaud = 0 Then
                    nUDDelayRespostaP2.Minimum = 5
                    nUDDelayRespostaP2.Value = CDec(intNewDelay + 5) 'Adciona 5 ms tempo de intertrama
                End If


            Else
                ' With older firmware the margin is added to the factor and then tripled. For
                ' example, index 1 with a factor of 2 gives (3+2)*3 = 15 against a minimum of 9.
                intNewDelay = FunGetFatorDelay(lngBaudAtual, DRAtual)

                If intNewBaud >= 3 Then 'Se for 57600 ou mais, usar tempos em ms
                    nUDDelayRespostaP2.Minimum = 3
                    nUDDelayRespostaP2.Value = CDec((1 + intNewDelay) * 3) 'À 3 tempos de Delay *DRAtual
                ElseIf intNewBaud = 2 Then
                    nUDDelayRespostaP2.Minimum = 6
                    nUDDelayRespostaP2.Value = CDec((2 + intNewDelay) * 3) 'À 2 tempos de Delay *DRAtual
                ElseIf intNewBaud = 1 Then
                    nUDDelayRespostaP2.Minimum = 9
                    nUDDelayRespostaP2.Value = CDec((3 + intNewDelay) * 3) 'À 1. tempos de Delay *DRAtual
                ElseIf intNewBaud = 0 Then
                    ' A SelectedIndex of -1, meaning no selection, matches no branch and leaves
                    ' the control as it was.
                    nUDDelayRespostaP2.Minimum = 15
                    nUDDelayRespostaP2.Value = CDec((5 + intNewDelay) * 3) 'À 1. tempos de Delay *DRAtual
                End If
            End If


        Catch ex As Exception
            MsgBox("Error interno!", MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub cmbNovoParidadeP1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbNovoParidadeP1.KeyPress
        ' Setting KeyChar to ChrW(0) discards every typed character, so parity can only be chosen
        ' from the list.
        e.KeyChar = ChrW(0)
    End Sub

    Private Sub cmbNovoParidadeP1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNovoParidadeP1.SelectedIndexChanged

    End Sub

    Private Sub cmbNovoParidadeP2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbNovoParidadeP2.KeyPress
        e.KeyChar = ChrW(0)
    End Sub

    Private Sub cmbNovoParidadeP2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNovoParidadeP2.SelectedIndexChanged

    End Sub


    Private Sub lblNovoP1BR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblNovoP1BR.Click

    End Sub


    Private Sub nUDDelayRespostaP1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDDelayRespostaP1.ValueChanged

    End Sub


End Class
