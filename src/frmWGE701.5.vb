' Checks that the slave address ranges of the four channels on this form do not overlap before a
' parameter-change command starts. It also toggles that send operation between running and
' stopped, and unlocks the MAC address and serial fields behind a password. The send button first
' runs the overlap check (only for device IDs 20 and 33) and then the general validation. Only
' after both pass does it set its caption to "Stop" and enable the progress and command timers;
' pressing it again undoes those settings. The overlap check rebuilds the form-level array
' fintVarAdress once per channel. Option Compare Text makes the caption tests case-insensitive.
Option Compare Text

Partial Friend Class frmWGE701
    Inherits System.Windows.Forms.Form

#Region "Funções dessa tela."

    ''' <summary>
    ''' Returns True when any two channels share an address, after it has already shown the error
    ''' message, and returns False when there is no overlap. It works in four passes. Each pass
    ''' expands one channel's range into fintVarAdress, with the address used as its own index, and
    ''' tests every element against the other channels' ranges. Each range is treated as running
    ''' from the smaller of Init and Final to the larger. With psintid 20, channel 4 is the single
    ''' address nUDEndInit_C4; with 33 it is a full range.
    ''' </summary>
    Private Function Fun_BlnCheckAddress(ByVal psintid As Integer) As Boolean
        Dim intI As Integer = 0
        ' Z1, Z2 and Z3 only hold the last array index for the loops, and each pass assigns them
        ' again.
        Dim Z1 As Integer 'Final Loop
        Dim Z2 As Integer  'Final Loop
        Dim Z3 As Integer  'Final Loop

        'Valida os endereços dos escravos.
        'Request é realizado por todos, se os endereços coincidir ocasionara problema de falha de comunicacao.

        If nUDEndFinal_C1.Value > nUDEndInit_C1.Value Then
            ' The array is sized to the higher bound so that each address can serve as its own
            ' index. For example, Init 5 and Final 8 give indices 0 to 8, and only slots 5 to 8
            ' are written.
            ReDim fintVarAdress(nUDEndFinal_C1.Value)
            For intI = nUDEndInit_C1.Value To nUDEndFinal_C1.Value
                fintVarAdress(intI) = intI 'First Channel
            Next

        ElseIf nUDEndFinal_C1.Value < nUDEndInit_C1.Value Then
            ' A descending entry covers the same addresses as an ascending one: Init 8 and Final 5
            ' also fill slots 5 to 8.
            ReDim fintVarAdress(nUDEndInit_C1.Value)
            For intI = nUDEndFinal_C1.Value To nUDEndInit_C1.Value
                fintVarAdress(intI) = intI 'First Channel
            Next

        ElseIf nUDEndFinal_C1.Value = nUDEndInit_C1.Value Then
            ' When Init equals Final, the channel holds one address, stored at that index.
            ReDim fintVarAdress(nUDEndFinal_C1.Value)
            fintVarAdress(nUDEndFinal_C1.Value) = nUDEndFinal_C1.Value
        End If

        'Comparações Channel 1
        Z1 = fintVarAdress.Length - 1
        ' First pass: the array holds channel 1, and each element is tested against channel 2. The
        ' Else branch also covers Init = Final, where both bounds are the same value.
        For intI = 0 To Z1
            'Valida o quarto canal 2
            If nUDEndFinal_C2.Value > nUDEndInit_C2.Value Then
                If fintVarAdress(intI) >= nUDEndInit_C2.Value And fintVarAdress(intI) <= nUDEndFinal_C2.Value Then
                    ' The first shared address found ends the whole check. Returning True makes
                    ' the caller abandon the send.
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    Return True
                End If
            Else
                ' Example: channel 1 is 5 to 8 and channel 2 has Init 10 and Final 7. The Else
                ' branch tests 7 <= x <= 10, so element 8 matches and the check fails.
                If fintVarAdress(intI) >= nUDEndFinal_C2.Value And fintVarAdress(intI) <= nUDEndInit_C2.Value Then
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    Return True
                End If
            End If
        Next

        'Valida o quarto canal 3
        Z2 = fintVarAdress.Length - 1
        ' Same range test, this time against channel 3, using the same array of channel 1
        ' addresses.
        For intI = 0 To Z2
            If nUDEndFinal_C3.Value > nUDEndInit_C3.Value Then
                If fintVarAdress(intI) >= nUDEndInit_C3.Value And fintVarAdress(intI) <= nUDEndFinal_C3.Value Then
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    Return True
                End If
            Else
                If fintVarAdress(intI) >= nUDEndFinal_C3.Value And fintVarAdress(intI) <= nUDEndInit_C3.Value Then
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    Return True
                End If
            End If
        Next

        ' For device ID 20, channel 4 is compared only by equality with its Init address, so its
        ' Final value plays no part here.
        If psintid = 20 Then
            Z3 = fintVarAdress.Length - 1
            For intI = 0 To Z3
                'Compara se a Final é igual ao Init
                If fintVarAdress(intI) = nUDEndInit_C4.Value Then
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    Return True
                End If
            Next

        ElseIf psintid = 33 Then
            ' For device ID 33, channel 4 is a full range and uses the same ordered-bounds test as
            ' channels 2 and 3.
            Z3 = fintVarAdress.Length - 1
            For intI = 0 To Z3
                If nUDEndFinal_C4.Value > nUDEndInit_C4.Value Then
                    If fintVarAdress(intI) >= nUDEndInit_C4.Value And fintVarAdress(intI) <= nUDEndFinal_C4.Value Then
                        MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                        Return True
                    End If
                Else
                    If fintVarAdress(intI) >= nUDEndFinal_C4.Value And fintVarAdress(intI) <= nUDEndInit_C4.Value Then
                        MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                        Return True
                    End If
                End If
            Next
        End If

        ' Second pass: the array is rebuilt from channel 2 and tested against channels 1, 3 and 4.
        ' The array holds one channel per pass, so each pair of channels is tested from both
        ' sides.
        If nUDEndFinal_C2.Value > nUDEndInit_C2.Value Then
            ReDim fintVarAdress(nUDEndFinal_C2.Value)
            For intI = nUDEndInit_C2.Value To nUDEndFinal_C2.Value
                fintVarAdress(intI) = intI
            Next

        ElseIf nUDEndFinal_C2.Value < nUDEndInit_C2.Value Then
            ReDim fintVarAdress(nUDEndInit_C2.Value)
            For intI = nUDEndFinal_C2.Value To nUDEndInit_C2.Value
                fintVarAdress(intI) = intI 'Second Channel
            Next

        ElseIf nUDEndFinal_C2.Value = nUDEndInit_C2.Value Then
            ReDim fintVarAdress(nUDEndFinal_C2.Value)
            fintVarAdress(nUDEndFinal_C2.Value) = nUDEndFinal_C2.Value
        End If

        'Valida o quarto canal 1
        Z1 = fintVarAdress.Length - 1
        For intI = 0 To Z1
            If nUDEndFinal_C1.Value > nUDEndInit_C1.Value Then
                If fintVarAdress(intI) >= nUDEndInit_C1.Value And fintVarAdress(intI) <= nUDEndFinal_C1.Value Then
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    Return True
                End If
            Else
                If fintVarAdress(intI) >= nUDEndFinal_C1.Value And fintVarAdress(intI) <= nUDEndInit_C1.Value Then
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    Return True
                End If
            End If
        Next

        'Valida o quarto canal 3
        Z2 = fintVarAdress.Length - 1
        For intI = 0 To Z2
            If nUDEndFinal_C3.Value > nUDEndInit_C3.Value Then
                If fintVarAdress(intI) >= nUDEndInit_C3.Value And fintVarAdress(intI) <= nUDEndFinal_C3.Value Then
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    Return True
                End If
            Else
                If fintVarAdress(intI) >= nUDEndFinal_C3.Value And fintVarAdress(intI) <= nUDEndInit_C3.Value Then
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    Return True
                End If
            End If
        Next

        If psintid = 20 Then
            Z3 = fintVarAdress.Length - 1
            For intI = 0 To Z3
                'Compara se a Final é igual ao Init
                If fintVarAdress(intI) = nUDEndInit_C4.Value Then
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    Return True
                End If
            Next

        ElseIf psintid = 33 Then
            Z3 = fintVarAdress.Length - 1
            For intI = 0 To Z3
                If nUDEndFinal_C4.Value > nUDEndInit_C4.Value Then
                    If fintVarAdress(intI) >= nUDEndInit_C4.Value And fintVarAdress(intI) <= nUDEndFinal_C4.Value Then
                        MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                        Return True
                    End If
                Else
                    If fintVarAdress(intI) >= nUDEndFinal_C4.Value And fintVarAdress(intI) <= nUDEndInit_C4.Value Then
                        MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                        Return True
                    End If
                End If
            Next
        End If

        ' Third pass: the array is rebuilt from channel 3 and tested against channels 1, 2 and 4.
        If nUDEndFinal_C3.Value > nUDEndInit_C3.Value Then
            ReDim fintVarAdress(nUDEndFinal_C3.Value)
            For intI = nUDEndInit_C3.Value To nUDEndFinal_C3.Value
                fintVarAdress(intI) = intI
            Next

        ElseIf nUDEndFinal_C3.Value < nUDEndInit_C3.Value Then
            ReDim fintVarAdress(nUDEndInit_C3.Value)
            For intI = nUDEndFinal_C3.Value To nUDEndInit_C3.Value
                fintVarAdress(intI) = intI
            Next

        ElseIf nUDEndFinal_C3.Value = nUDEndInit_C3.Value Then
            ReDim fintVarAdress(nUDEndFinal_C3.Value)
            fintVarAdress(nUDEndFinal_C3.Value) = nUDEndFinal_C3.Value
        End If

        'Valida o quarto canal 1
        Z1 = fintVarAdress.Length - 1
        For intI = 0 To Z1
            If nUDEndFinal_C1.Value > nUDEndInit_C1.Value Then
                If fintVarAdress(intI) >= nUDEndInit_C1.Value And fintVarAdress(intI) <= nUDEndFinal_C1.Value Then
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    Return True
                End If
            Else
                If fintVarAdress(intI) >= nUDEndFinal_C1.Value And fintVarAdress(intI) <= nUDEndInit_C1.Value Then
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    Return True
                End If
            End If
        Next

        'Valida o quarto canal 2
        Z2 = fintVarAdress.Length - 1
        For intI = 0 To Z2
            If nUDEndFinal_C2.Value > nUDEndInit_C2.Value Then
                If fintVarAdress(intI) >= nUDEndInit_C2.Value And fintVarAdress(intI) <= nUDEndFinal_C2.Value Then
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    Return True
                End If
            Else
                If fintVarAdress(intI) >= nUDEndFinal_C2.Value And fintVarAdress(intI) <= nUDEndInit_C2.Value Then
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    Return True
                End If
            End If
        Next

        If psintid = 20 Then
            Z3 = fintVarAdress.Length - 1
            For intI = 0 To Z3
                'Compara se a Final é igual ao Init
                If fintVarAdress(intI) = nUDEndInit_C4.Value Then
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    Return True
                End If
            Next

        ElseIf psintid = 33 Then
            Z3 = fintVarAdress.Length - 1
            For intI = 0 To Z3
                If nUDEndFinal_C4.Value > nUDEndInit_C4.Value Then
                    If fintVarAdress(intI) >= nUDEndInit_C4.Value And fintVarAdress(intI) <= nUDEndFinal_C4.Value Then
                        MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                        Return True
                    End If
                Else
                    If fintVarAdress(intI) >= nUDEndFinal_C4.Value And fintVarAdress(intI) <= nUDEndInit_C4.Value Then
                        MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                        Return True
                    End If
                End If
            Next
        End If

        'Equaliza as matrizes, para que nao haja problemas no proximo loop
        If psintid = 20 Then

            ' For device ID 20, the fourth pass tests only channel 4's single Init address, stored
            ' at its own index.
            ReDim fintVarAdress(nUDEndInit_C4.Value)
            fintVarAdress(nUDEndInit_C4.Value) = nUDEndInit_C4.Value

        ElseIf psintid = 33 Then

            'Valida o quarto canal 
            If nUDEndFinal_C4.Value > nUDEndInit_C4.Value Then
                ' For device ID 33, channel 4's range is expanded the same way as the other
                ' channels, in either entry order.
                ReDim fintVarAdress(nUDEndFinal_C4.Value)
                For intI = nUDEndInit_C4.Value To nUDEndFinal_C4.Value
                    fintVarAdress(intI) = intI  'Fourth Channel
                Next

            ElseIf nUDEndFinal_C4.Value < nUDEndInit_C4.Value Then
                ReDim fintVarAdress(nUDEndInit_C4.Value)
                For intI = nUDEndFinal_C4.Value To nUDEndInit_C4.Value
                    fintVarAdress(intI) = intI  'Fourth Channel
                Next

            ElseIf nUDEndFinal_C4.Value = nUDEndInit_C4.Value Then
                ReDim fintVarAdress(nUDEndFinal_C4.Value)
                fintVarAdress(nUDEndFinal_C4.Value) = nUDEndFinal_C4.Value  'Fourth Channel
            End If
        End If

        'Valida o quarto canal 1
        Z1 = fintVarAdress.Length - 1
        ' Fourth pass: channel 4's addresses are tested against the ranges of channels 1, 2 and 3.
        For intI = 0 To Z1
            If nUDEndFinal_C1.Value > nUDEndInit_C1.Value Then
                If fintVarAdress(intI) >= nUDEndInit_C1.Value And fintVarAdress(intI) <= nUDEndFinal_C1.Value Then
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    Return True
                End If
            Else
                If fintVarAdress(intI) >= nUDEndFinal_C1.Value And fintVarAdress(intI) <= nUDEndInit_C1.Value Then
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    Return True
                End If
            End If
        Next

        'Valida o quarto canal 2
        Z2 = fintVarAdress.Length - 1
        For intI = 0 To Z2
            If nUDEndFinal_C2.Value > nUDEndInit_C2.Value Then
                If fintVarAdress(intI) >= nUDEndInit_C2.Value And fintVarAdress(intI) <= nUDEndFinal_C2.Value Then
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    Return True
                End If
            Else
                If fintVarAdress(intI) >= nUDEndFinal_C2.Value And fintVarAdress(intI) <= nUDEndInit_C2.Value Then
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    Return True
                End If
            End If
        Next

        'Valida o quarto canal 3
        Z3 = fintVarAdress.Length - 1
        For intI = 0 To Z3
            If nUDEndFinal_C3.Value > nUDEndInit_C3.Value Then
                If fintVarAdress(intI) >= nUDEndInit_C3.Value And fintVarAdress(intI) <= nUDEndFinal_C3.Value Then
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    Return True
                End If
            Else
                If fintVarAdress(intI) >= nUDEndFinal_C3.Value And fintVarAdress(intI) <= nUDEndInit_C3.Value Then
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    Return True
                End If
            End If
        Next
        ' This line is reached only when no pass found an address that appears in two channels.
        Return False

    End Function
#End Region

#Region "Controles da tela."

    ''' <summary>
    ''' Starts or stops the parameter-change send. Validation runs only when the caption is "Send",
    ''' so pressing the button while it shows "Stop" always stops without checks.
    ''' </summary>
    Private Sub cmdEnviar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEnviar.Click
        'Faz a validação de todos os dados de configuração.

        If cmdEnviar.Text = "Send" Then
            ' The channel address check applies only when the ID stored in typDataCurrent(0,
            ' gintIndexNode) is 20 or 33. Other IDs go straight to the general validation.
            If typDataCurrent(0, gintIndexNode).ID = 20 Or typDataCurrent(0, gintIndexNode).ID = 33 Then
                ' Fun_BlnCheckAddress has already shown its own message on overlap, so the handler
                ' just leaves without adding a second one.
                If Fun_BlnCheckAddress(typDataCurrent(0, gintIndexNode).ID) Then 'Valida os endereços dos escravos.
                    Exit Sub
                End If
            End If

            ' The address check and the general validation both run before the Send/Stop toggle,
            ' only when the caption says "Send".
            If Fun_ValidarTodosDados() = False Then
                ' A failed general validation leaves the caption, timers and progress bar
                ' unchanged.
                MsgBox("Wrong data! It is not possible to continue. Tracking: cmdEnviar_Click", MsgBoxStyle.Critical)
                Exit Sub
            End If
        End If

        ' The caption is tested again here. On "Send" this point is reached only after both checks
        ' passed; on "Stop" it is reached directly.
        If cmdEnviar.Text = "Send" Then
            cmdEnviar.Text = "Stop"
            stbGeral.Items(0).Text = "Sending command to change parameters..."
            progBar.Visible = True
            progBar.Value = 0
            ' msngStartTime is reset to 0 on both start and stop, so every run begins from a
            ' cleared value.
            msngStartTime = 0
            tmrProgress.Enabled = True
            ' The actual sending is carried on by the two timers after this handler returns. Both
            ' are enabled together here and disabled together on stop.
            tmrCmdChangePrm.Enabled = True

        Else
            ' Stopping restores the idle state: caption "Send", an empty status text, and a hidden
            ' progress bar at 0.
            cmdEnviar.Text = "Send"
            stbGeral.Items(0).Text = ""
            progBar.Visible = False
            progBar.Value = 0
            msngStartTime = 0
            tmrProgress.Enabled = False
            tmrCmdChangePrm.Enabled = False
        End If

    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        'Faz a validação de todos os dados de configuração.
        If Fun_ValidarTodosDados() = False Then

        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Closing the form discards any values typed into it; nothing shown here saves them.
        Me.Close()
    End Sub

    Private Sub fraNetwork_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraNetwork.Enter

    End Sub

    ' SHA-256 digest (upper-case hex) of the password that unlocks the MAC and serial fields.
    Private Const mstrSenhaSHA256 As String = "CCEA9A56F175F2A5B3AB23010357831F44926EF4EE463823E91F549F01EB06CB"

    ' True when the entry's SHA-256 digest matches mstrSenhaSHA256 exactly.
    Private Function FunBlnSenhaCorreta(ByVal pstrSenha As String) As Boolean
        ' BitConverter.ToString writes each byte as two upper-case hex digits separated by dashes.
        ' Removing the dashes gives the same 64-character form as mstrSenhaSHA256. The text is
        ' encoded as UTF-8 before hashing, so characters outside ASCII must match byte for byte.
        Return BitConverter.ToString(System.Security.Cryptography.SHA256.Create().ComputeHash(System.Text.Encoding.UTF8.GetBytes(pstrSenha))).Replace("-", "") = mstrSenhaSHA256
    End Function

    Private Sub cmdPasswordNet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPasswordNet.Click
        Dim Password As String
        Password = InputBox("Please entry with a valid password:", "Password")
        ' Only the password's SHA-256 digest is kept; the entry's digest must match it exactly, so
        ' the match is case-sensitive. A cancelled InputBox returns an empty string and takes the
        ' Else branch.
        If FunBlnSenhaCorreta(Password) Then
            ' A correct password makes the MAC field editable and disables the button, so it
            ' cannot be asked for again while the form stays open.
            Me.txtMacAddress.ReadOnly = False
            Me.cmdPasswordNet.Enabled = False
        Else
            ' A wrong or cancelled entry keeps the field read-only and leaves the button enabled
            ' for another try.
            Me.txtMacAddress.ReadOnly = True
            MsgBox("Wrong password!", MsgBoxStyle.Exclamation)
            Me.cmdPasswordNet.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Uses the same password and the same unlock flow as cmdPasswordNet_Click, but for the serial
    ''' field and its own button. Unlocking one field does not unlock the other.
    ''' </summary>
    Private Sub cmdPwSerial_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPwSerial.Click
        Dim Password As String
        Password = InputBox("Please entry with a valid password:", "Password")
        If FunBlnSenhaCorreta(Password) Then
            Me.txtSerialShow.ReadOnly = False
            Me.cmdPwSerial.Enabled = False
        Else
            ' On failure the serial field stays read-only and the button stays enabled, mirroring
            ' the MAC address handler.
            Me.txtSerialShow.ReadOnly = True
            MsgBox("Wrong password!", MsgBoxStyle.Exclamation)
            Me.cmdPwSerial.Enabled = True
        End If

    End Sub

    Private Sub stbGeral_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles stbGeral.ItemClicked

    End Sub

    Private Sub gbFind_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gbFind.Enter

    End Sub

#End Region

End Class
