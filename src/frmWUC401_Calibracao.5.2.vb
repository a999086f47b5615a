Partial Public Class frmWUC401_Calibracao
    Inherits System.Windows.Forms.Form

#Region "Comandos para calibração da placa"
    ''' <summary>
    ''' Every calibration handler appends one frame to gAsyncCmmdSend. The frame is the board ID
    ''' byte, then "@", then the calibration password as high byte and low byte, then a sub-command
    ''' byte, then three data bytes. A password of 4660 goes out as Chr(18) &amp; Chr(52). Each half
    ''' stays within 0 to 255 only while the password is between 0 and 65535.
    ''' </summary>
    Private Sub cmdSpan44mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan44mV.Click
        Dim lintAux As Long = 0
        Dim lstrAux As String = ""

        'se estiver on-line
        If (gintOnLineStatus And 1) Then
            'Span 44mV
            'incrementa a estrutura de comando
            lintAux = UBound(gAsyncCmmdSend) + 1
            'redimensiona a estrutura
            ReDim Preserve gAsyncCmmdSend(lintAux)
            'monta comando Span 44mV
            lstrAux = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & vbTab & vbNullChar & vbNullChar & vbNullChar
            'recupera o comando
            gAsyncCmmdSend(lintAux).Buffer = lstrAux
            ' The append uses UBound plus one, so gAsyncCmmdSend must already be dimensioned
            ' before any button is clicked. ReDim Preserve keeps the entries still waiting to be
            ' sent. When bit 0 of gintOnLineStatus is clear, nothing is queued and the click is
            ' silently ignored.
            gAsyncCmmdSend(lintAux).TimeOut = 1000
            ' CommandIndex tells this entry apart from the other calibration commands. Each
            ' handler uses its own number from 308 upward, so a new command needs a number not
            ' already taken.
            gAsyncCmmdSend(lintAux).CommandIndex = 308
        End If
    End Sub

    Private Sub cmdSpan88mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan75mV.Click
        Dim lintAux As Long = 0
        Dim lstrAux As String = ""

        'se estiver on-line
        If (gintOnLineStatus And 1) Then
            'Span 88mV
            'incrementa a estrutura de comando
            lintAux = UBound(gAsyncCmmdSend) + 1
            'redimensiona a estrutura
            ReDim Preserve gAsyncCmmdSend(lintAux)
            'monta comando Span 88mV
            lstrAux = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & vbLf & vbNullChar & vbNullChar & vbNullChar
            'recupera o comando
            gAsyncCmmdSend(lintAux).Buffer = lstrAux
            gAsyncCmmdSend(lintAux).TimeOut = 1000
            gAsyncCmmdSend(lintAux).CommandIndex = 309
        End If
    End Sub

    Private Sub cmdSpan35mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan35mV.Click
        Dim lintAux As Long = 0
        Dim lstrAux As String = ""

        'se estiver on-line
        If (gintOnLineStatus And 1) Then
            'Span FC_Term (K ou T)
            'incrementa a estrutura de comando
            lintAux = UBound(gAsyncCmmdSend) + 1
            'redimensiona a estrutura
            ReDim Preserve gAsyncCmmdSend(lintAux)
            'monta comando Span FC_Term (K ou T)
            lstrAux = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & vbVerticalTab & vbNullChar & vbNullChar & vbNullChar
            'recupera o comando
            gAsyncCmmdSend(lintAux).Buffer = lstrAux
            gAsyncCmmdSend(lintAux).TimeOut = 1000
            gAsyncCmmdSend(lintAux).CommandIndex = 310
        End If
    End Sub

    Private Sub cmdZeroSaidaAnalogica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdPT100_1Temp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdZeroPT100_C1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdZeroPT100_C1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroPT100_C1.Click
        Dim lintAux As Long = 0
        Dim lstrAux As String = ""

        'se estiver polling
        If gblnIsCommPolling.IsCommPoll Then
            ' Polling is checked before the online bit, so this message shows and nothing is
            ' queued even when the board is offline.
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If
        'se estiver on-line
        If (gintOnLineStatus And 1) Then
            'ZERO PT100/C1
            'incrementa a estrutura de comando
            lintAux = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lintAux)
            ' Here CommandIndex is assigned before Buffer and TimeOut. The entry is complete only
            ' once all three are set.
            gAsyncCmmdSend(lintAux).CommandIndex = 312

            'monta comando ZERO PT100/C1
            lstrAux = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & vbCr & vbNullChar & vbNullChar & vbNullChar
            'recupera o comando
            gAsyncCmmdSend(lintAux).Buffer = lstrAux
            gAsyncCmmdSend(lintAux).TimeOut = 1000
        End If
    End Sub

    Private Sub cmdSpanPT100_620mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanPT100_620mV.Click
        Dim lintAux As Long = 0
        Dim lstrAux As String = ""

        'se estiver on-line
        If (gintOnLineStatus And 1) Then
            'span PT100 620mV
            'incrementa a estrutura de comando
            lintAux = UBound(gAsyncCmmdSend) + 1
            'redimensiona a estrutura
            ReDim Preserve gAsyncCmmdSend(lintAux)
            'monta comando span PT100 620mV
            lstrAux = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(14) & vbNullChar & vbNullChar & vbNullChar
            'recupera o comando
            gAsyncCmmdSend(lintAux).Buffer = lstrAux
            gAsyncCmmdSend(lintAux).TimeOut = 1000
            gAsyncCmmdSend(lintAux).CommandIndex = 313
        End If
    End Sub

    Private Sub cmdSpanPT100_1_Linha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanPT100_1_Linha.Click
        Dim lintAux As Long = 0
        Dim lstrAux As String = ""

        'se estiver on-line
        If (gintOnLineStatus And 1) Then
            'span PT100 1 lina
            'incrementa a estrutura de comando
            lintAux = UBound(gAsyncCmmdSend) + 1
            'redimensiona a estrutura
            ReDim Preserve gAsyncCmmdSend(lintAux)
            'monta comando span PT100 1 linha
            lstrAux = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(22) & vbNullChar & vbNullChar & vbNullChar
            'recupera o comando
            gAsyncCmmdSend(lintAux).Buffer = lstrAux
            gAsyncCmmdSend(lintAux).TimeOut = 1000
            gAsyncCmmdSend(lintAux).CommandIndex = 314
        End If
    End Sub

    Private Sub cmdCorrPT100mAC1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100mAC1.Click
        Dim lintAux As Long = 0
        Dim lstrAux As String = ""

        'se estiver on-line
        If (gintOnLineStatus And 1) Then
            Dim strZerop As String = ""
            'comando para correção de PT100/C1 (mA)
            'incrementa a estrutura de comando
            lintAux = UBound(gAsyncCmmdSend) + 1
            'redimensiona a estrutura
            ReDim Preserve gAsyncCmmdSend(lintAux)
            'monta comando correção de PT100/C1 (mA)
            strZerop = ChrW(0) & ChrW(0)
            ' ChrW(0) & strZerop gives three zero characters, the same data field the other frames
            ' build from three vbNullChar. Only the sub-command byte tells the frames apart.
            lstrAux = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(18) & ChrW(0) & strZerop
            'recupera o comando
            gAsyncCmmdSend(lintAux).Buffer = lstrAux
            ' Every command in this form is queued with the same TimeOut of 1000.
            gAsyncCmmdSend(lintAux).TimeOut = 1000
            gAsyncCmmdSend(lintAux).CommandIndex = 315
        End If
    End Sub

    Private Sub cmdSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalvar.Click
        Dim lintAux As Long = 0
        Dim lstrAux As String = ""

        'se estiver on-line
        If (gintOnLineStatus And 1) Then
            'salvar calibração
            'incrementa a estrutura de comando
            lintAux = UBound(gAsyncCmmdSend) + 1
            'redimensiona a estrutura
            ReDim Preserve gAsyncCmmdSend(lintAux)
            'monta comando salvar calibração
            lstrAux = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(20) & vbNullChar & vbNullChar & vbNullChar
            'recupera o comando
            gAsyncCmmdSend(lintAux).Buffer = lstrAux
            gAsyncCmmdSend(lintAux).TimeOut = 1000
            ' The save frame ends with three null bytes, so its buffer is eight characters long,
            ' the same as the other commands.
            gAsyncCmmdSend(lintAux).CommandIndex = 316
        End If
    End Sub

    Private Sub cmdLerSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerSerial.Click
        ' Reading the serial goes through MDC_SubSendCmd11 and does not pass the polling or online
        ' checks that the other handlers here make.
        Call MDC_SubSendCmd11()
    End Sub

    ''' <summary>
    ''' The serial number in nUDSerial is sent as two bytes, high then low, after a null byte: 1000
    ''' becomes Chr(3) &amp; Chr(232). Both bytes fit only while the value is between 0 and 65535,
    ''' so nUDSerial must not allow more than 65535.
    ''' </summary>
    Private Sub cmdEnviarSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarSerial.Click
        Dim lintAux As Long = 0
        Dim lstrAux As String = ""

        'se estiver polling
        If gblnIsCommPolling.IsCommPoll Then
            ' As with the PT100/C1 zero, the serial write is refused with a message while polling,
            ' whether or not the board is online.
            MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Exit Sub
        End If
        'se estiver on-line
        If (gintOnLineStatus And 1) Then
            'enviar número de serie para o eprom
            'incrementa a estrutura de comando
            lintAux = UBound(gAsyncCmmdSend) + 1
            'redimensiona a estrutura
            ReDim Preserve gAsyncCmmdSend(lintAux)
            'monta comando enviar número de série
            lstrAux = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(24) & vbNullChar & Chr(nUDSerial.Value \ 256) & Chr(nUDSerial.Value Mod 256)
            'recupera o comando
            gAsyncCmmdSend(lintAux).Buffer = lstrAux
            gAsyncCmmdSend(lintAux).TimeOut = 1000
            gAsyncCmmdSend(lintAux).CommandIndex = 317
        End If
    End Sub

    Private Sub cmdZeroEscalaCorr20mA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lintAux As Long = 0
        Dim lstrAux As String = ""

        'se estiver on-line
        If (gintOnLineStatus And 1) Then
            'Zero da escala de corrente de 20mA
            Dim lstrCorrente As String = ""
            'incrementa a estrutura de comando
            lintAux = UBound(gAsyncCmmdSend) + 1
            'redimensiona a estrutura
            ReDim Preserve gAsyncCmmdSend(lintAux)
            'monta comando Zero da escala de corrente de 20mA
            lstrCorrente = ChrW(0) & ChrW(0)
            lstrAux = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(6) & ChrW(0) & lstrCorrente
            'recupera o comando
            gAsyncCmmdSend(lintAux).Buffer = lstrAux
            gAsyncCmmdSend(lintAux).TimeOut = 1000
            gAsyncCmmdSend(lintAux).CommandIndex = 318
        End If
    End Sub

    Private Sub cmdZeroVccEVca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lintAux As Long = 0
        Dim lstrAux As String = ""

        'se estiver on-line
        If (gintOnLineStatus And 1) Then
            'Zero da escala de tensão
            'incrementa a estrutura de comando
            lintAux = UBound(gAsyncCmmdSend) + 1
            'redimensiona a estrutura
            ReDim Preserve gAsyncCmmdSend(lintAux)
            'monta comando Zero da escala de tensão
            lstrAux = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(1) & vbNullChar & vbNullChar & vbNullChar
            'recupera o comando
            gAsyncCmmdSend(lintAux).Buffer = lstrAux
            gAsyncCmmdSend(lintAux).TimeOut = 1000
            gAsyncCmmdSend(lintAux).CommandIndex = 319
        End If
    End Sub

    Private Sub cmdZero5Aca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lintAux As Long = 0
        Dim lstrAux As String = ""

        'se estiver on-line
        If (gintOnLineStatus And 1) Then
            'Zero da escala de corrente de 5A
            Dim lstrCorrente As String = ""

            'incrementa a estrutura de comando
            lintAux = UBound(gAsyncCmmdSend) + 1
            'redimensiona a estrutura
            ReDim Preserve gAsyncCmmdSend(lintAux)
            'monta comando Zero da escala de corrente de 5A
            lstrCorrente = ChrW(0) & ChrW(0)
            ' lstrCorrente is always two zero characters, so the two value bytes after the null
            ' byte are always zero.
            lstrAux = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(27) & ChrW(0) & lstrCorrente
            'recupera o comando
            gAsyncCmmdSend(lintAux).Buffer = lstrAux
            gAsyncCmmdSend(lintAux).TimeOut = 1000
            gAsyncCmmdSend(lintAux).CommandIndex = 320
        End If
    End Sub

    Private Sub cmdSpan250Vcc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan250Vcc.Click
        Dim lintAux As Long = 0
        Dim lstrAux As String = ""

        'se estiver on-line
        If (gintOnLineStatus And 1) Then
            'Span 250Vcc
            'incrementa a estrutura de comando
            lintAux = UBound(gAsyncCmmdSend) + 1
            'redimensiona a estrutura
            ReDim Preserve gAsyncCmmdSend(lintAux)
            'monta comando Span 250Vcc
            lstrAux = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(28) & vbNullChar & vbNullChar & vbNullChar
            'recupera o comando
            gAsyncCmmdSend(lintAux).Buffer = lstrAux
            gAsyncCmmdSend(lintAux).TimeOut = 1000
            gAsyncCmmdSend(lintAux).CommandIndex = 321
        End If
    End Sub

    Private Sub cmdSpan250Vca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan250Vca.Click
        Dim lintAux As Long = 0
        Dim lstrAux As String = ""

        'se estiver on-line
        If (gintOnLineStatus And 1) Then
            'Span 250Vca
            'incrementa a estrutura de comando
            lintAux = UBound(gAsyncCmmdSend) + 1
            'redimensiona a estrutura
            ReDim Preserve gAsyncCmmdSend(lintAux)
            'monta comando Span 250Vca
            lstrAux = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(30) & vbNullChar & vbNullChar & vbNullChar
            'recupera o comando
            gAsyncCmmdSend(lintAux).Buffer = lstrAux
            gAsyncCmmdSend(lintAux).TimeOut = 1000
            gAsyncCmmdSend(lintAux).CommandIndex = 322
        End If
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Me.Close()
    End Sub

    Private Sub cmdResetCalib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdZeroPT100_1_Linha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroPT100_1_Linha.Click
        Dim lintAux As Long = 0
        Dim lstrAux As String = ""

        'se estiver on-line
        If (gintOnLineStatus And 1) Then
            'ZERO PT100/1 LINHA
            'incrementa a estrutura de comando
            lintAux = UBound(gAsyncCmmdSend) + 1
            'redimensiona a estrutura
            ReDim Preserve gAsyncCmmdSend(lintAux)
            'monta comando ZERO PT100/1 LINHA
            lstrAux = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(21) & vbNullChar & vbNullChar & vbNullChar
            'recupera o comando
            gAsyncCmmdSend(lintAux).Buffer = lstrAux
            gAsyncCmmdSend(lintAux).TimeOut = 1000
            gAsyncCmmdSend(lintAux).CommandIndex = 324
        End If
    End Sub

    Private Sub cmdCorrPT100_800C_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCorrPT100_800C.Click
        Dim lintAux As Long = 0
        Dim lstrAux As String = ""

        'se estiver on-line
        If (gintOnLineStatus And 1) Then
            Dim strZerop As String = ""
            'comando para correção de PT100/ 800°C (mA)
            'incrementa a estrutura de comando
            lintAux = UBound(gAsyncCmmdSend) + 1
            'redimensiona a estrutura
            ReDim Preserve gAsyncCmmdSend(lintAux)
            'monta comando correção de PT100/ 800°C (mA)
            strZerop = ChrW(0) & ChrW(0)
            lstrAux = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(12) & ChrW(0) & strZerop
            'recupera o comando
            gAsyncCmmdSend(lintAux).Buffer = lstrAux
            gAsyncCmmdSend(lintAux).TimeOut = 1000
            gAsyncCmmdSend(lintAux).CommandIndex = 326
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroWUC401_250Vca.Click
        Dim lintAux As Long = 0
        Dim lstrAux As String = ""

        'se estiver on-line
        If (gintOnLineStatus And 1) Then
            Dim strZerop As String = ""
            'comando para correção de Zero 2.5 mA
            'incrementa a estrutura de comando
            lintAux = UBound(gAsyncCmmdSend) + 1
            'redimensiona a estrutura
            ReDim Preserve gAsyncCmmdSend(lintAux)
            'monta comando correção de ZERO 2.5mA
            strZerop = ChrW(0) & ChrW(0)
            lstrAux = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(29) & ChrW(0) & strZerop
            'recupera o comando
            gAsyncCmmdSend(lintAux).Buffer = lstrAux
            gAsyncCmmdSend(lintAux).TimeOut = 1000
            gAsyncCmmdSend(lintAux).CommandIndex = 325
        End If
    End Sub

    Private Sub cmdSpan5Aca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan5Aca.Click
        Dim lintAux As Long = 0
        Dim lstrAux As String = ""

        'se estiver on-line
        If (gintOnLineStatus And 1) Then
            'Span 5Aca
            'incrementa a estrutura de comando
            lintAux = UBound(gAsyncCmmdSend) + 1
            'redimensiona a estrutura
            ReDim Preserve gAsyncCmmdSend(lintAux)
            'monta comando Span 5Aca
            lstrAux = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(32) & vbNullChar & vbNullChar & vbNullChar
            'recupera o comando
            gAsyncCmmdSend(lintAux).Buffer = lstrAux
            gAsyncCmmdSend(lintAux).TimeOut = 1000
            gAsyncCmmdSend(lintAux).CommandIndex = 327
        End If
    End Sub

    Private Sub cmdSpanSAnaTensao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanS1AnaTensao.Click
        Dim lintAux As Long = 0
        Dim lstrAux As String = ""

        'se estiver on-line
        If (gintOnLineStatus And 1) Then
            'Span Saída Analógica Tensão
            'incrementa a estrutura de comando
            lintAux = UBound(gAsyncCmmdSend) + 1
            'redimensiona a estrutura
            ReDim Preserve gAsyncCmmdSend(lintAux)
            'monta comando Span Saída Analógica Tensão
            lstrAux = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC401 \ 256) & Chr(gintSenhaCalibWUC401 Mod 256) & Chr(33) & vbNullChar & vbNullChar & vbNullChar
            'recupera o comando
            gAsyncCmmdSend(lintAux).Buffer = lstrAux
            gAsyncCmmdSend(lintAux).TimeOut = 1000
            gAsyncCmmdSend(lintAux).CommandIndex = 328

            ' Besides queuing the frame, this span also sets bit 6 (value 64) of gintOnLineStatus.
            ' Or leaves bit 0 untouched, so the online test still passes afterwards. No other
            ' handler in this form sets or clears this bit.
            gintOnLineStatus = gintOnLineStatus Or 64

            ' This is set together with bit 6 above and records which output the span was queued
            ' for.
            fstrNumSaida = "S1_Tensão"

        End If
    End Sub
#End Region '"Comandos para calibração da placa"

End Class
