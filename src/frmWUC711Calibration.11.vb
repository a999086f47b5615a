' Click handlers of the calibration form that turn each button press into one or two request
' frames for the connected device. Each handler does nothing while gblnIsCommPolling.IsCommPoll is
' set, and in that case it shows message 133 offset by gintLanguage. It also does nothing while
' bit 0 of gintOnLineStatus is clear. Otherwise it grows the shared array gAsyncCmmdSend by one
' slot per frame and fills that slot's CommandIndex, Buffer and a TimeOut of 1000. Every frame has
' the same eight-character layout: gbytID, "@", the high and low bytes of gintSenhaCalibWUI211, an
' opcode byte, a channel or parameter byte, and two data bytes. Handlers bound to sixteen buttons
' work out the channel from the button that raised the event, and give each channel its own
' CommandIndex from a consecutive block.
Imports System.Threading
Imports System.Math
Imports MathNet.Numerics.Interpolation
Imports MathNet.Numerics.Statistics
Imports Nevron.Chart.WinForm.Controls
Imports DevExpress.XtraEditors

Partial Public Class frmWUC711Calibration
    Inherits System.Windows.Forms.Form



#Region "Corrente e Temperatura"

#Region "Correntes PT100 (Zero)"

    ''' <summary>
    ''' Queues one opcode-12 frame for the channel of the clicked button. CommandIndex runs from 136
    ''' to 151, always 136 plus the zero-based channel, so button C5 gives channel 4 and
    ''' CommandIndex 140.
    ''' </summary>
    Private Sub cmdCorrentePT100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrentePT100_C1.Click, cmdCorrentePT100_C2.Click, cmdCorrentePT100_C3.Click, cmdCorrentePT100_C4.Click, cmdCorrentePT100_C5.Click, cmdCorrentePT100_C6.Click, cmdCorrentePT100_C7.Click, cmdCorrentePT100_C8.Click, cmdCorrentePT100_C9.Click, cmdCorrentePT100_C10.Click, cmdCorrentePT100_C11.Click, cmdCorrentePT100_C12.Click, cmdCorrentePT100_C13.Click, cmdCorrentePT100_C14.Click, cmdCorrentePT100_C15.Click, cmdCorrentePT100_C16.Click
        Dim plngPacketCount As Long      'Packet counter
        Dim mstrFrame As String
        Dim mintChannel As Integer

        'Caso esteja em polling, emite uma mensagem, nao executando a calibração 
        If gblnIsCommPolling.IsCommPoll Then
            ' Nothing is queued while polling is active. Message texts in this file are looked up
            ' as a base index plus gintLanguage, here base 133.
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        'se o equipamento não estiver on line, abandona a rotina (não executa a atualização)
        If (gintOnLineStatus And 1) = 0 Then Exit Sub

        ' UBound plus one becomes the new last index, so an array holding entries 0 to 4 grows to
        ' 0 to 5 and the new request goes into slot 5. Preserve keeps the requests already queued.
        ' The array must already be allocated, because UBound throws on an array that is Nothing.
        plngPacketCount = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(0 To plngPacketCount)

        ' Each button in the Handles list matches exactly one branch. The channel byte and the
        ' CommandIndex are set in the same branch, so the frame and the slot's index always refer
        ' to the same channel.
        If sender.Equals(cmdCorrentePT100_C1) Then
            mintChannel = 0
            gAsyncCmmdSend(plngPacketCount).CommandIndex = 136
        ElseIf sender.Equals(cmdCorrentePT100_C2) Then
            mintChannel = 1
            gAsyncCmmdSend(plngPacketCount).CommandIndex = 137
        ElseIf sender.Equals(cmdCorrentePT100_C3) Then
            mintChannel = 2
            gAsyncCmmdSend(plngPacketCount).CommandIndex = 138
        ElseIf sender.Equals(cmdCorrentePT100_C4) Then
            mintChannel = 3
            gAsyncCmmdSend(plngPacketCount).CommandIndex = 139
        ElseIf sender.Equals(cmdCorrentePT100_C5) Then
            mintChannel = 4
            gAsyncCmmdSend(plngPacketCount).CommandIndex = 140
        ElseIf sender.Equals(cmdCorrentePT100_C6) Then
            mintChannel = 5
            gAsyncCmmdSend(plngPacketCount).CommandIndex = 141
        ElseIf sender.Equals(cmdCorrentePT100_C7) Then
            mintChannel = 6
            gAsyncCmmdSend(plngPacketCount).CommandIndex = 142
        ElseIf sender.Equals(cmdCorrentePT100_C8) Then
            mintChannel = 7
            gAsyncCmmdSend(plngPacketCount).CommandIndex = 143
        ElseIf sender.Equals(cmdCorrentePT100_C9) Then
            mintChannel = 8
            gAsyncCmmdSend(plngPacketCount).CommandIndex = 144
        ElseIf sender.Equals(cmdCorrentePT100_C10) Then
            mintChannel = 9
            gAsyncCmmdSend(plngPacketCount).CommandIndex = 145
        ElseIf sender.Equals(cmdCorrentePT100_C11) Then
            mintChannel = 10
            gAsyncCmmdSend(plngPacketCount).CommandIndex = 146
        ElseIf sender.Equals(cmdCorrentePT100_C12) Then
            mintChannel = 11
            gAsyncCmmdSend(plngPacketCount).CommandIndex = 147
        ElseIf sender.Equals(cmdCorrentePT100_C13) Then
            mintChannel = 12
            gAsyncCmmdSend(plngPacketCount).CommandIndex = 148
        ElseIf sender.Equals(cmdCorrentePT100_C14) Then
            mintChannel = 13
            gAsyncCmmdSend(plngPacketCount).CommandIndex = 149
        ElseIf sender.Equals(cmdCorrentePT100_C15) Then
            mintChannel = 14
            gAsyncCmmdSend(plngPacketCount).CommandIndex = 150
        ElseIf sender.Equals(cmdCorrentePT100_C16) Then
            mintChannel = 15
            gAsyncCmmdSend(plngPacketCount).CommandIndex = 151
        End If

        ' Header shared by all frames: gbytID, the literal "@", then gintSenhaCalibWUI211 split
        ' into high and low bytes with integer division and Mod. For example, a value of 4660
        ' gives Chr(18) then Chr(52).
        mstrFrame = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256)

        ' Opcode 12, the zero-based channel and two zero data bytes complete the eight-character
        ' frame.
        mstrFrame += Chr(12) & Chr(mintChannel) & ChrW(0) & ChrW(0)

        gAsyncCmmdSend(plngPacketCount).Buffer = mstrFrame
        ' Every frame queued in this file gets the same 1000 timeout.
        gAsyncCmmdSend(plngPacketCount).TimeOut = 1000

    End Sub
#End Region

#Region "Corrente 20mA"

    ''' <summary>
    ''' Same guards and frame layout as the PT100 current handler, but with opcode 18 and
    ''' CommandIndex 61 to 76, that is 61 plus the channel. Button C16 gives channel 15 and
    ''' CommandIndex 76.
    ''' </summary>
    Private Sub cmdSpanCorrente_20mA_C1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanCorrente_20mA_C1.Click, cmdSpanCorrente_20mA_C2.Click, cmdSpanCorrente_20mA_C3.Click, cmdSpanCorrente_20mA_C4.Click, cmdSpanCorrente_20mA_C5.Click, cmdSpanCorrente_20mA_C6.Click, cmdSpanCorrente_20mA_C7.Click, cmdSpanCorrente_20mA_C8.Click, cmdSpanCorrente_20mA_C9.Click, cmdSpanCorrente_20mA_C10.Click, cmdSpanCorrente_20mA_C11.Click, cmdSpanCorrente_20mA_C12.Click, cmdSpanCorrente_20mA_C13.Click, cmdSpanCorrente_20mA_C14.Click, cmdSpanCorrente_20mA_C15.Click, cmdSpanCorrente_20mA_C16.Click
        Dim plngPacketCount As Long      'Packet counter
        Dim mstrFrame As String
        Dim msngLinha As Single
        Dim mstrCode As String
        Dim mintChannel As Integer 'canal configurado

        'Caso esteja em polling, emite uma mensagem, nao executando a calibração 
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        'se o equipamento não estiver on line, abandona a rotina (não executa a atualização)
        If (gintOnLineStatus And 1) = 0 Then Exit Sub

        ' The array grows only after both guards have passed, so a refused click never leaves an
        ' empty slot in gAsyncCmmdSend.
        plngPacketCount = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(0 To plngPacketCount)

        If sender.Equals(cmdSpanCorrente_20mA_C1) Then
            mintChannel = 0
            gAsyncCmmdSend(plngPacketCount).CommandIndex = 61
        ElseIf sender.Equals(cmdSpanCorrente_20mA_C2) Then
            mintChannel = 1
            gAsyncCmmdSend(plngPacketCount).CommandIndex = 62
        ElseIf sender.Equals(cmdSpanCorrente_20mA_C3) Then
            mintChannel = 2
            gAsyncCmmdSend(plngPacketCount).CommandIndex = 63
        ElseIf sender.Equals(cmdSpanCorrente_20mA_C4) Then
            mintChannel = 3
            gAsyncCmmdSend(plngPacketCount).CommandIndex = 64
        ElseIf sender.Equals(cmdSpanCorrente_20mA_C5) Then
            mintChannel = 4
            gAsyncCmmdSend(plngPacketCount).CommandIndex = 65
        ElseIf sender.Equals(cmdSpanCorrente_20mA_C6) Then
            mintChannel = 5
            gAsyncCmmdSend(plngPacketCount).CommandIndex = 66
        ElseIf sender.Equals(cmdSpanCorrente_20mA_C7) Then
            mintChannel = 6
            gAsyncCmmdSend(plngPacketCount).CommandIndex = 67
        ElseIf sender.Equals(cmdSpanCorrente_20mA_C8) Then
            mintChannel = 7
            gAsyncCmmdSend(plngPacketCount).CommandIndex = 68
        ElseIf sender.Equals(cmdSpanCorrente_20mA_C9) Then
            mintChannel = 8
            gAsyncCmmdSend(plngPacketCount).CommandIndex = 69
        ElseIf sender.Equals(cmdSpanCorrente_20mA_C10) Then
            mintChannel = 9
            gAsyncCmmdSend(plngPacketCount).CommandIndex = 70
        ElseIf sender.Equals(cmdSpanCorrente_20mA_C11) Then
            mintChannel = 10
            gAsyncCmmdSend(plngPacketCount).CommandIndex = 71
        ElseIf sender.Equals(cmdSpanCorrente_20mA_C12) Then
            mintChannel = 11
            gAsyncCmmdSend(plngPacketCount).CommandIndex = 72
        ElseIf sender.Equals(cmdSpanCorrente_20mA_C13) Then
            mintChannel = 12
            gAsyncCmmdSend(plngPacketCount).CommandIndex = 73
        ElseIf sender.Equals(cmdSpanCorrente_20mA_C14) Then
            mintChannel = 13
            gAsyncCmmdSend(plngPacketCount).CommandIndex = 74
        ElseIf sender.Equals(cmdSpanCorrente_20mA_C15) Then
            mintChannel = 14
            gAsyncCmmdSend(plngPacketCount).CommandIndex = 75
        ElseIf sender.Equals(cmdSpanCorrente_20mA_C16) Then
            mintChannel = 15
            gAsyncCmmdSend(plngPacketCount).CommandIndex = 76
        End If


        ' The two data bytes are fixed zeros, so this frame carries only the opcode and the
        ' channel.
        mstrCode = ChrW(0) & ChrW(0)

        mstrFrame = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256)
        mstrFrame += Chr(18) & Chr(mintChannel) & mstrCode

        gAsyncCmmdSend(plngPacketCount).Buffer = mstrFrame
        gAsyncCmmdSend(plngPacketCount).TimeOut = 1000
    End Sub

#End Region

  

    Private Sub cmdSpanCorrente_20mA_C6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSpanCorrente_20mA_C6.Click

    End Sub

    Private Sub cmdSpanCorrente_20mA_C2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSpanCorrente_20mA_C2.Click

    End Sub

    Private Sub frmGeneralCalibration_MouseCaptureChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.MouseCaptureChanged

    End Sub

    Private Sub tabPT100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub tabCorrente_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabCorrente.Click

    End Sub


   
#Region "Temperatura"

#Region "PT100 1 Temperatura" 'Temperatura 1.5.3.0

    ''' <summary>
    ''' Queues two frames per click for the chosen channel. The first has opcode 13 and CommandIndex
    ''' 104 plus the channel; the second has opcode 21 and CommandIndex 120 plus the channel. For
    ''' button C3 that is channel 2, with CommandIndex 106 and then 122.
    ''' </summary>
    Private Sub cmdZeroPT100_C1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroPT100_C1.Click, cmdZeroPT100_C5.Click, cmdZeroPT100_C4.Click, cmdZeroPT100_C3.Click, cmdZeroPT100_C2.Click, cmdZeroPT100_C16.Click, cmdZeroPT100_C15.Click, cmdZeroPT100_C14.Click, cmdZeroPT100_C13.Click, cmdZeroPT100_C12.Click, cmdZeroPT100_C11.Click, cmdZeroPT100_C10.Click, cmdZeroPT100_C9.Click, cmdZeroPT100_C8.Click, cmdZeroPT100_C7.Click, cmdZeroPT100_C6.Click
        Dim plngPacketCount As Long      'Packet counter
        Dim mstrFrame As String
        Dim mintChannel As Integer

        'Caso esteja em polling, emite uma mensagem, nao executando a calibração 
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        'se o equipamento não estiver on line, abandona a rotina (não executa a atualização)
        If (gintOnLineStatus And 1) = 0 Then Exit Sub

        ' Each pass of the loop grows the array by one slot. A click therefore adds two
        ' consecutive entries, and the opcode-13 frame always sits just before the opcode-21
        ' frame.
        For mcont As Integer = 1 To 2

            plngPacketCount = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(0 To plngPacketCount)

            ' The channel test is repeated on both passes. Only the CommandIndex differs between
            ' passes, and in every branch the two values are 16 apart.
            If sender.Equals(cmdZeroPT100_C1) Then
                mintChannel = 0
                If mcont = 1 Then
                    gAsyncCmmdSend(plngPacketCount).CommandIndex = 104
                Else
                    gAsyncCmmdSend(plngPacketCount).CommandIndex = 120
                End If
            ElseIf sender.Equals(cmdZeroPT100_C2) Then
                mintChannel = 1
                If mcont = 1 Then
                    gAsyncCmmdSend(plngPacketCount).CommandIndex = 105
                Else
                    gAsyncCmmdSend(plngPacketCount).CommandIndex = 121
                End If
            ElseIf sender.Equals(cmdZeroPT100_C3) Then
                mintChannel = 2
                If mcont = 1 Then
                    gAsyncCmmdSend(plngPacketCount).CommandIndex = 106
                Else
                    gAsyncCmmdSend(plngPacketCount).CommandIndex = 122
                End If
            ElseIf sender.Equals(cmdZeroPT100_C4) Then
                mintChannel = 3
                If mcont = 1 Then
                    gAsyncCmmdSend(plngPacketCount).CommandIndex = 107
                Else
                    gAsyncCmmdSend(plngPacketCount).CommandIndex = 123
                End If
            ElseIf sender.Equals(cmdZeroPT100_C5) Then
                mintChannel = 4
                If mcont = 1 Then
                    gAsyncCmmdSend(plngPacketCount).CommandIndex = 108
                Else
                    gAsyncCmmdSend(plngPacketCount).CommandIndex = 124
                End If
            ElseIf sender.Equals(cmdZeroPT100_C6) Then
                mintChannel = 5
                If mcont = 1 Then
                    gAsyncCmmdSend(plngPacketCount).CommandIndex = 109
                Else
                    gAsyncCmmdSend(plngPacketCount).CommandIndex = 125
                End If
            ElseIf sender.Equals(cmdZeroPT100_C7) Then
                mintChannel = 6
                If mcont = 1 Then
                    gAsyncCmmdSend(plngPacketCount).CommandIndex = 110
                Else
                    gAsyncCmmdSend(plngPacketCount).CommandIndex = 126
                End If
            ElseIf sender.Equals(cmdZeroPT100_C8) Then
                mintChannel = 7
                If mcont = 1 Then
                    gAsyncCmmdSend(plngPacketCount).CommandIndex = 111
                Else
                    gAsyncCmmdSend(plngPacketCount).CommandIndex = 127
                End If
            ElseIf sender.Equals(cmdZeroPT100_C9) Then
                mintChannel = 8
                If mcont = 1 Then
                    gAsyncCmmdSend(plngPacketCount).CommandIndex = 112
                Else
                    gAsyncCmmdSend(plngPacketCount).CommandIndex = 128
                End If
            ElseIf sender.Equals(cmdZeroPT100_C10) Then
                mintChannel = 9
                If mcont = 1 Then
                    gAsyncCmmdSend(plngPacketCount).CommandIndex = 113
                Else
                    gAsyncCmmdSend(plngPacketCount).CommandIndex = 129
                End If
            ElseIf sender.Equals(cmdZeroPT100_C11) Then
                mintChannel = 10
                If mcont = 1 Then
                    gAsyncCmmdSend(plngPacketCount).CommandIndex = 114
                Else
                    gAsyncCmmdSend(plngPacketCount).CommandIndex = 130
                End If
            ElseIf sender.Equals(cmdZeroPT100_C12) Then
                mintChannel = 11
                If mcont = 1 Then
                    gAsyncCmmdSend(plngPacketCount).CommandIndex = 115
                Else
                    gAsyncCmmdSend(plngPacketCount).CommandIndex = 131
                End If
            ElseIf sender.Equals(cmdZeroPT100_C13) Then
                mintChannel = 12
                If mcont = 1 Then
                    gAsyncCmmdSend(plngPacketCount).CommandIndex = 116
                Else
                    gAsyncCmmdSend(plngPacketCount).CommandIndex = 132
                End If
            ElseIf sender.Equals(cmdZeroPT100_C14) Then
                mintChannel = 13
                If mcont = 1 Then
                    gAsyncCmmdSend(plngPacketCount).CommandIndex = 117
                Else
                    gAsyncCmmdSend(plngPacketCount).CommandIndex = 133
                End If
            ElseIf sender.Equals(cmdZeroPT100_C15) Then
                mintChannel = 14
                If mcont = 1 Then
                    gAsyncCmmdSend(plngPacketCount).CommandIndex = 118
                Else
                    gAsyncCmmdSend(plngPacketCount).CommandIndex = 134
                End If
            ElseIf sender.Equals(cmdZeroPT100_C16) Then
                mintChannel = 15
                If mcont = 1 Then
                    gAsyncCmmdSend(plngPacketCount).CommandIndex = 119
                Else
                    gAsyncCmmdSend(plngPacketCount).CommandIndex = 135
                End If
            End If

            ' The header is rebuilt on each pass. The two frames differ only in the opcode byte:
            ' 13 on the first pass and 21 on the second.
            If mcont = 1 Then
                mstrFrame = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256)
                mstrFrame += Chr(13) & Chr(mintChannel) & ChrW(0) & ChrW(0)
                gAsyncCmmdSend(plngPacketCount).Buffer = mstrFrame
                gAsyncCmmdSend(plngPacketCount).TimeOut = 1000
            Else
                mstrFrame = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256)
                mstrFrame += Chr(21) & Chr(mintChannel) & ChrW(0) & ChrW(0)
                gAsyncCmmdSend(plngPacketCount).Buffer = mstrFrame
                gAsyncCmmdSend(plngPacketCount).TimeOut = 1000
            End If

        Next

    End Sub
    
#Region "SPAN"

    ''' <summary>
    ''' Single-frame request with opcode 14 and all three following bytes zero, so no channel is
    ''' encoded. CommandIndex is fixed at 79.
    ''' </summary>
    Private Sub cmdSpanPT100_620mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanPT100_620mV.Click
        Dim plngPacketCount As Long      'Packet counter
        Dim mstrFrame As String

        'Caso esteja em polling, emite uma mensagem, nao executando a calibração 
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        'se o equipamento não estiver on line, abandona a rotina (não executa a atualização)
        If (gintOnLineStatus And 1) = 0 Then Exit Sub

        plngPacketCount = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(0 To plngPacketCount)

        mstrFrame = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256)
        mstrFrame += Chr(14) & ChrW(0) & ChrW(0) & ChrW(0)

        gAsyncCmmdSend(plngPacketCount).Buffer = mstrFrame
        gAsyncCmmdSend(plngPacketCount).TimeOut = 1000
        gAsyncCmmdSend(plngPacketCount).CommandIndex = 79

    End Sub
    ''' <summary>
    ''' Built like the 620mV handler, but with opcode 22 and CommandIndex 81. The channel byte is
    ''' zero here as well.
    ''' </summary>
    Private Sub cmdSpanPT100_1_Linha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanPT100_1_Linha.Click
        Dim plngPacketCount As Long      'Packet counter
        Dim mstrFrame As String

        'Caso esteja em polling, emite uma mensagem, nao executando a calibração 
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        'se o equipamento não estiver on line, abandona a rotina (não executa a atualização)
        If (gintOnLineStatus And 1) = 0 Then Exit Sub

        plngPacketCount = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(0 To plngPacketCount)

        mstrFrame = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256)
        mstrFrame += Chr(22) & ChrW(0) & ChrW(0) & ChrW(0)

        gAsyncCmmdSend(plngPacketCount).Buffer = mstrFrame
        gAsyncCmmdSend(plngPacketCount).TimeOut = 1000
        gAsyncCmmdSend(plngPacketCount).CommandIndex = 81

    End Sub

    Private Sub txtSpanPT100_75mV_Linha_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSpanPT100_75mV_Linha.TextChanged

    End Sub

#End Region

#Region "Temperatura"
    'Modificação para Temperatura

    Private Sub cmdPT100_1Temp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPT100_1Temp.Click
        ' Sends the temperature typed in txtPT100_1Temp_In as an opcode-23 frame with CommandIndex
        ' 82. The value is scaled by ten and packed into the two data bytes as a 16-bit value,
        ' high byte first.
        Dim plngPacketCount As Long      'Packet counter
        Dim mstrFrame As String
        Dim msngLinha As Single
        Dim mstrCode As String

        'Caso esteja em polling, emite uma mensagem, nao executando a calibração 
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        'se o equipamento não estiver on line, abandona a rotina (não executa a atualização)
        If (gintOnLineStatus And 1) = 0 Then Exit Sub

        'Código da Frase
        Dim mintTemp As Integer = 0
        ' Empty input and non-numeric input both show message 250 and queue nothing. These checks
        ' run before the array grows, so a rejected entry leaves gAsyncCmmdSend unchanged.
        If txtPT100_1Temp_In.Text.Length > 0 Then
            If Not IsNumeric(txtPT100_1Temp_In.Text) Then
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' The text is converted implicitly to Single, and only after IsNumeric has accepted
            ' it.
            msngLinha = txtPT100_1Temp_In.Text
            ' Scaling by ten keeps one decimal place. For example, 25.3 becomes 253 after the
            ' Single-to-Integer conversion, which rounds to the nearest whole number.
            msngLinha = msngLinha * 10
            mintTemp = msngLinha
            ' Masking to 16 bits gives negative readings their two's-complement form: -1.5 becomes
            ' -15, then 65521, which is sent as Chr(255) and Chr(241). A scaled value outside the
            ' 16-bit range loses its upper bits here.
            mintTemp = mintTemp And &HFFFF
            ' Integer division and Mod split the masked value into a high byte and then a low
            ' byte, the same split used for the header. For example, 253 is sent as Chr(0) and
            ' Chr(253).
            mstrCode = Chr(mintTemp \ 256) & Chr(mintTemp Mod 256)
        Else
            MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        plngPacketCount = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(0 To plngPacketCount)

        mstrFrame = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256)
        ' Opcode 23 is followed by a zero channel byte and then the encoded temperature, so this
        ' frame always carries channel byte 0.
        mstrFrame += Chr(23) & ChrW(0) & mstrCode

        gAsyncCmmdSend(plngPacketCount).Buffer = mstrFrame
        gAsyncCmmdSend(plngPacketCount).TimeOut = 1000
        gAsyncCmmdSend(plngPacketCount).CommandIndex = 82

        ' The output box is emptied only after the request is queued, so a rejected input leaves
        ' its previous contents in place.
        txtPT100_1Temp_Out.Text = String.Empty

    End Sub


    Private Sub txtPT100_1Temp_Out_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPT100_1Temp_Out.TextChanged

    End Sub

    ''' <summary>
    ''' Queues a fixed frame: opcode 18 with parameter byte 12 and zero data bytes, under
    ''' CommandIndex 56. The 20mA span handler builds the same frame for button C13 (channel 12),
    ''' but gives it CommandIndex 73.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim plngPacketCount As Long      'Packet counter
        Dim mstrFrame As String
        Dim msngLinha As Single
        Dim mstrCode As String

        'Caso esteja em polling, emite uma mensagem, nao executando a calibração 
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        'se o equipamento não estiver on line, abandona a rotina (não executa a atualização)
        If (gintOnLineStatus And 1) = 0 Then Exit Sub

        plngPacketCount = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(0 To plngPacketCount)

        'Código da Frase
        mstrCode = ChrW(0) & ChrW(0)

        mstrFrame = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256)
        mstrFrame += Chr(18) & Chr(12) & mstrCode

        gAsyncCmmdSend(plngPacketCount).Buffer = mstrFrame
        gAsyncCmmdSend(plngPacketCount).TimeOut = 1000
        gAsyncCmmdSend(plngPacketCount).CommandIndex = 56

    End Sub
#End Region
#End Region

#Region "Corrente PT100"

    ''' <summary>
    ''' Same as the handler above except for parameter byte 10 and CommandIndex 54. The 20mA span
    ''' handler builds this same frame for button C11 (channel 10), but gives it CommandIndex 71.
    ''' </summary>
    Private Sub cmdCorrPT100mAC11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim plngPacketCount As Long      'Packet counter
        Dim mstrFrame As String
        Dim msngLinha As Single
        Dim mstrCode As String

        'Caso esteja em polling, emite uma mensagem, nao executando a calibração 
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        'se o equipamento não estiver on line, abandona a rotina (não executa a atualização)
        If (gintOnLineStatus And 1) = 0 Then Exit Sub

        plngPacketCount = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(0 To plngPacketCount)

        'Código da Frase
        mstrCode = ChrW(0) & ChrW(0)

        mstrFrame = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI211 \ 256) & Chr(gintSenhaCalibWUI211 Mod 256)
        mstrFrame += Chr(18) & Chr(10) & mstrCode

        gAsyncCmmdSend(plngPacketCount).Buffer = mstrFrame
        gAsyncCmmdSend(plngPacketCount).TimeOut = 1000
        gAsyncCmmdSend(plngPacketCount).CommandIndex = 54

    End Sub

#End Region

#End Region

#End Region

End Class
