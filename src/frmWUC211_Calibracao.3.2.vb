' Drives a device calibration screen: each button builds a short binary command string and appends
' it, with a 1000 timeout and its own CommandIndex, to the shared gAsyncCmmdSend array, while
' SubAtualizaValorCalib receives readings by index and shows them in text boxes coloured
' DefColorOK or DefColorError against fixed windows. Every sending handler first tests bit 0 of
' gintOnLineStatus and otherwise does nothing. All frames share one layout: gbytID, "@", the high
' and low bytes of gintSenhaCalibWUC211, a sub-command byte, then parameter bytes. The handlers
' only append entries; none of them transmits or waits for a reply.
Partial Public Class frmWUC211_Calibracao
    Inherits System.Windows.Forms.Form

    ' envia comando zerar offset de leitura de tensao
    Private Sub cmdZero_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdZero.Click

        Dim lngPos As Long
        Dim strCmd As String = ""

        ' Only bit 0 of gintOnLineStatus is tested; when it is clear the click is ignored silently
        ' and no entry is appended to the shared array.
        If gintOnLineStatus And 1 Then

            ' The new slot goes one past the current upper bound, and ReDim Preserve keeps the
            ' entries already waiting in the shared array, so earlier queued commands survive the
            ' resize.
            lngPos = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngPos)

            ' monta comando estendido - sub-comando zerar offset leitura tensao em mV
            strCmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(1) & Chr(0) & Chr(0) & Chr(0)
            ' The frame is the device id, "@", the two bytes of gintSenhaCalibWUC211 (a value of
            ' 1000 would give Chr(3) and Chr(232), since 1000 \ 256 = 3 and 1000 Mod 256 = 232),
            ' sub-command 1, then three zero bytes.
            gAsyncCmmdSend(lngPos).Buffer = strCmd
            gAsyncCmmdSend(lngPos).TimeOut = 1000
            ' Each sending handler in this form uses a different index from 1207 to 1218, so
            ' entries stay distinguishable even when their frames match, as with the 4 mA zero
            ' handler that sends the same sub-command 1.
            gAsyncCmmdSend(lngPos).CommandIndex = 1207

        End If

    End Sub

    ''' <summary>
    ''' Shows one calibration reading selected by pintIndex: pintValor is a value in hundredths and
    ''' pintValorAD a raw converter count. Each window below is inclusive at both ends; a value
    ''' outside it turns the box DefColorError. Indexes not listed in the Select leave the form
    ''' unchanged.
    ''' </summary>
    Public Sub SubAtualizaValorCalib(ByVal pintIndex As Integer, ByVal pintValor As Integer, ByVal pintValorAD As Integer)

        Dim sngValor As Single
        Dim idEquipamento As Integer
        Dim strName As String = ""
        Dim intVersion As Integer
        Dim intRelease As Integer
        Dim intBuild As Integer

        sngValor = 0

        ' carrega informacoes sobre o firmware carregado no equipamento
        Sub_GetIDandNomeEqui(idEquipamento, strName)
        ' The equipment id and name and the firmware version are reloaded on every call, so each
        ' reading reflects whatever device is currently reported.
        FunGetFirmwareVersion(intVersion, intRelease, intBuild)

        ' idEquipamento, filled above, only matters in case 2, where it picks the reference
        ' constant.
        Select Case pintIndex

            Case 1      ' ok

                ' Deviation from 10 in real units: pintValor 1003 gives 10 - 10.03 = -0.03, inside
                ' the ±0.05 band, so OK; 1006 gives -0.06 and is flagged as an error.
                sngValor = 10 - (pintValor / 100)
                If sngValor > 0.05 Or sngValor < -0.05 Then
                    txtSpan10V.BackColor = DefColorError
                Else
                    txtSpan10V.BackColor = DefColorOK
                End If
                ' The box shows the hundredths value as a decimal, so 1003 appears as 10.03
                ' (formatted by the current culture).
                txtSpan10V.Text = pintValor / 100

                ' The raw count is judged on its own window, independent of the scaled check
                ' above, so the two boxes can end up with different colours.
                If pintValorAD < 113666 Or pintValorAD > 114768 Then
                    txtSpanAD10V.BackColor = DefColorError
                Else
                    txtSpanAD10V.BackColor = DefColorOK
                End If
                txtSpanAD10V.Text = pintValorAD

            Case 2      ' ok

                ' Only ids 1, 5 and 6 are handled; any other id leaves sngValor at 0.
                If idEquipamento = 1 Then
                    sngValor = 176 - (pintValor / 100)
                ElseIf idEquipamento = 5 Or idEquipamento = 6 Then
                    sngValor = 150 - (pintValor / 100)
                End If

            Case 3      ' ok

                If pintValorAD < 26958 Or pintValorAD > 28118 Then
                    txtSpanADSA1.BackColor = DefColorError
                Else
                    txtSpanADSA1.BackColor = DefColorOK
                End If
                txtSpanADSA1.Text = pintValorAD

            Case 4      ' ok

                If pintValorAD < 39019 Or pintValorAD > 40008 Then
                    txtSpanAD44mV.BackColor = DefColorError
                Else
                    txtSpanAD44mV.BackColor = DefColorOK
                End If
                txtSpanAD44mV.Text = pintValorAD

            Case 5      ' ok

                If pintValorAD < 109936 Or pintValorAD > 111261 Then
                    txtSpanAD5V.BackColor = DefColorError
                Else
                    txtSpanAD5V.BackColor = DefColorOK
                End If
                txtSpanAD5V.Text = pintValorAD

            Case 6      ' ok

                sngValor = 350 - (pintValor / 100)

            Case 7      ' ok

                If pintValorAD < 27052 Or pintValorAD > 28174 Then
                    txtSpanADSA2.BackColor = DefColorError
                Else
                    txtSpanADSA2.BackColor = DefColorOK
                End If
                txtSpanADSA2.Text = pintValorAD

            Case 14     ' ok

                If pintValorAD < 126248 Or pintValorAD > 130903 Then
                    txtSpanCorrenteAD_20mA_C1.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C1.BackColor = DefColorOK
                End If
                txtSpanCorrenteAD_20mA_C1.Text = pintValorAD

            Case 30     ' PT100 offset C1

                ' The count is read as a 16-bit two's-complement value: 65530 becomes (65536 -
                ' 65530) * -1 = -6, while anything up to 32767 is kept as is.
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * -1
                End If
                ' After the sign conversion, the offset must lie within -100..100 inclusive to be
                ' shown as OK.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C1.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C1.BackColor = DefColorOK
                End If
                txtZeroPT100AD_C1.Text = pintValorAD

            Case 31     ' ok

                If pintValorAD < 20833 Or pintValorAD > 21167 Then
                    txtSpanPT100_AD700mV.BackColor = DefColorError
                Else
                    txtSpanPT100_AD700mV.BackColor = DefColorOK
                End If
                txtSpanPT100_AD700mV.Text = pintValorAD

            Case 32     ' PT100 offset C1 Linha

                ' Same 16-bit sign conversion as case 30, with the same -100..100 window, applied
                ' to the line channel box.
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * -1
                End If
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C1_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C1_Linha.BackColor = DefColorOK
                End If
                txtZeroPT100AD_C1_Linha.Text = pintValorAD

            ' Case 50 reuses the txtZeroPT100AD_C1 box with its own window 6127..6307, so its
            ' result replaces whatever case 30 last showed there.
            Case 50       ' Calibração Ohmimetro

                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * -1
                End If
                If pintValorAD < 6127 Or pintValorAD > 6307 Then
                    txtZeroPT100AD_C1.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C1.BackColor = DefColorOK
                End If
                txtZeroPT100AD_C1.Text = pintValorAD

            ' Case 66 likewise writes to txtZeroPT100AD_C1_Linha, shared with case 32, but with a
            ' narrower -10..10 window after the sign conversion.
            Case 66            ' linearidade
                If pintValorAD >= 32768 Then
                    pintValorAD = (65536 - pintValorAD) * -1
                End If
                If pintValorAD < -10 Or pintValorAD > 10 Then
                    txtZeroPT100AD_C1_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C1_Linha.BackColor = DefColorOK
                End If
                txtZeroPT100AD_C1_Linha.Text = pintValorAD

        End Select

    End Sub

    ''' <summary>
    ''' 10 V span sends sub-command 7 followed by two zero parameter bytes, one byte shorter than
    ''' the zero-offset frame.
    ''' </summary>
    Private Sub cmdSpan10V_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSpan10V.Click

        Dim lngPos As Long
        Dim strCmd As String = ""

        If gintOnLineStatus And 1 Then

            lngPos = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngPos)

            ' monta comando estendido
            strCmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(7) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngPos).Buffer = strCmd
            gAsyncCmmdSend(lngPos).TimeOut = 1000
            gAsyncCmmdSend(lngPos).CommandIndex = 1208

        End If

    End Sub

    ''' <summary>
    ''' 5 V span sends sub-command 8 with two zero parameter bytes, queued as index 1209.
    ''' </summary>
    Private Sub cmdSpan5V_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSpan5V.Click

        Dim lngPos As Long
        Dim strCmd As String = ""

        If gintOnLineStatus And 1 Then

            lngPos = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngPos)

            ' monta comando estendido
            strCmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(8) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngPos).Buffer = strCmd
            gAsyncCmmdSend(lngPos).TimeOut = 1000
            gAsyncCmmdSend(lngPos).CommandIndex = 1209

        End If

    End Sub

    ''' <summary>
    ''' Wired to cmdZeroSpanSAnaCurr1 rather than a control matching its own name; it sends
    ''' sub-command 12 with two zero bytes as index 1210.
    ''' </summary>
    Private Sub cmdSpan88mV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdZeroSpanSAnaCurr1.Click

        Dim lngPos As Long
        Dim strCmd As String = ""

        If gintOnLineStatus And 1 Then

            lngPos = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngPos)

            ' monta comando estendido
            strCmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(12) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngPos).Buffer = strCmd
            gAsyncCmmdSend(lngPos).TimeOut = 1000
            gAsyncCmmdSend(lngPos).CommandIndex = 1210

        End If

    End Sub

    ''' <summary>
    ''' 44 mV span sends sub-command 9 with two zero parameter bytes, index 1211.
    ''' </summary>
    Private Sub cmdSpan44mV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSpan44mV.Click

        Dim lngPos As Long
        Dim strCmd As String = ""

        If gintOnLineStatus And 1 Then

            lngPos = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngPos)

            ' monta comando estendido
            strCmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(9) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngPos).Buffer = strCmd
            gAsyncCmmdSend(lngPos).TimeOut = 1000
            gAsyncCmmdSend(lngPos).CommandIndex = 1211

        End If

    End Sub

    ''' <summary>
    ''' PT100 span sends sub-command 11 with two zero parameter bytes, index 1212.
    ''' </summary>
    Private Sub cmdSpanPT100_620mV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSpanPT100_620mV.Click

        Dim lngPos As Long
        Dim strCmd As String = ""

        If gintOnLineStatus And 1 Then

            lngPos = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngPos)

            ' monta comando estendido
            strCmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(11) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngPos).Buffer = strCmd
            gAsyncCmmdSend(lngPos).TimeOut = 1000
            gAsyncCmmdSend(lngPos).CommandIndex = 1212

        End If


    End Sub

    ''' <summary>
    ''' PT100 zero for channel 1 sends sub-command 6 with two zero bytes; the index is set before
    ''' the buffer, but all three fields are filled before the handler returns.
    ''' </summary>
    Private Sub cmdZeroPT100_C1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdZeroPT100_C1.Click

        Dim lngPos As Long
        Dim strCmd As String = ""

        If gintOnLineStatus And 1 Then

            lngPos = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngPos)

            gAsyncCmmdSend(lngPos).CommandIndex = 1213

            ' monta comando estendido
            strCmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(6) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngPos).Buffer = strCmd
            gAsyncCmmdSend(lngPos).TimeOut = 1000

        End If

    End Sub

    Private Sub cmdTensaoRefAD_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Reading the serial number is handed entirely to MDC_SubSendCmd11; unlike the sending
    ''' handlers, no online check is made here.
    ''' </summary>
    Private Sub cmdLerSerial_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLerSerial.Click

        MDC_SubSendCmd11()

    End Sub

    Private Sub cmdEnviarSerial_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEnviarSerial.Click

        Dim lngPos As Long
        Dim strCmd As String = ""

        If gintOnLineStatus And 1 Then

            lngPos = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngPos)

            ' monta comando estendido - sub-comando recebe numero serial
            strCmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(14) & Chr(CLng(nUDSerial.Value) \ 256) & Chr(nUDSerial.Value Mod 256)
            ' The serial from nUDSerial follows sub-command 14 as a high byte then a low byte:
            ' 1234 gives Chr(4) and Chr(210), because 1234 \ 256 = 4 and 1234 - 1024 = 210.
            gAsyncCmmdSend(lngPos).Buffer = strCmd
            gAsyncCmmdSend(lngPos).TimeOut = 1000
            gAsyncCmmdSend(lngPos).CommandIndex = 1214

        End If

    End Sub

    Private Sub cmdSpanSAnaTensao_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtSpanPT100_700mV_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSpanPT100_700mV.TextChanged

    End Sub

    Private Sub txtSpanSAnaTensao_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtSpanSAnaTensaoAD_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Reset only clears the listed boxes and sets their colours back to SystemColors.Control;
    ''' nothing is queued for the device, so its stored calibration is not changed by this handler.
    ''' </summary>
    Private Sub cmdResetCalib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetCalib.Click

        Dim intRetorno As DialogResult = New DialogResult()

        ' pede confirmacao
        intRetorno = MessageBox.Show("Deseja realmente resetar a calibração?", "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ' Only a Yes answer clears anything; No leaves every box and colour as it was.
        If intRetorno = Windows.Forms.DialogResult.Yes Then
            txtZero10V.Text = Nothing
            txtZero5V.Text = Nothing
            txtZero100mV.Text = Nothing
            txtZeroCurr0mA.Text = Nothing
            txtZeroCurr4mA.Text = Nothing
            txtSpan44mV.Text = Nothing
            txtSpanAD44mV.Text = Nothing
            txtSpanValSA1.Text = Nothing
            txtSpanADSA1.Text = Nothing
            txtSpanValSA2.Text = Nothing
            txtSpanADSA2.Text = Nothing
            txtSpan5V.Text = Nothing
            txtSpanAD5V.Text = Nothing
            txtSpan10V.Text = Nothing
            txtSpanAD10V.Text = Nothing
            txtSpanCorrente_20mA_C1.Text = Nothing
            txtSpanCorrenteAD_20mA_C1.Text = Nothing
            txtZeroPT100AD_C1.Text = Nothing
            txtZeroPT100AD_C1_Linha.Text = Nothing
            txtSpanPT100_700mV.Text = Nothing
            txtSpanPT100_AD700mV.Text = Nothing
            txtZero10V.BackColor = SystemColors.Control
            txtZero5V.BackColor = SystemColors.Control
            txtZero100mV.BackColor = SystemColors.Control
            txtZeroCurr0mA.BackColor = SystemColors.Control
            txtZeroCurr4mA.BackColor = SystemColors.Control
            txtSpan44mV.BackColor = SystemColors.Control
            txtSpanAD44mV.BackColor = SystemColors.Control
            txtSpanValSA1.BackColor = SystemColors.Control
            txtSpanADSA1.BackColor = SystemColors.Control
            txtSpanValSA2.BackColor = SystemColors.Control
            txtSpanADSA2.BackColor = SystemColors.Control
            txtSpan5V.BackColor = SystemColors.Control
            txtSpanAD5V.BackColor = SystemColors.Control
            txtSpan10V.BackColor = SystemColors.Control
            txtSpanAD10V.BackColor = SystemColors.Control
            txtSpanCorrente_20mA_C1.BackColor = SystemColors.Control
            txtSpanCorrenteAD_20mA_C1.BackColor = SystemColors.Control
            txtZeroPT100AD_C1.BackColor = SystemColors.Control
            txtZeroPT100AD_C1_Linha.BackColor = SystemColors.Control
            txtSpanPT100_700mV.BackColor = SystemColors.Control
            txtSpanPT100_AD700mV.BackColor = SystemColors.Control
        Else

        End If

    End Sub

    ''' <summary>
    ''' Closing the form discards nothing already queued in gAsyncCmmdSend, since the queue is a
    ''' shared array outside this form.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Close()
    End Sub

    ''' <summary>
    ''' 20 mA current span for channel 1 sends sub-command 10, with its two zero parameter bytes
    ''' built separately in strParam, as index 1215.
    ''' </summary>
    Private Sub cmdSpanCorrente_20mA_C1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanCorrente_20mA_C1.Click

        Dim lngPos As Long
        Dim strCmd As String = ""

        If gintOnLineStatus And 1 Then

            ' define parametros do comando
            Dim strParam As String = ""

            lngPos = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngPos)

            gAsyncCmmdSend(lngPos).CommandIndex = 1215

            ' monta comando estendido
            strParam = Chr(0) & Chr(0)
            strCmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(10) & strParam
            gAsyncCmmdSend(lngPos).Buffer = strCmd
            gAsyncCmmdSend(lngPos).TimeOut = 1000

        End If

    End Sub

    ''' <summary>
    ''' Wired to cmdZero4mA; the frame is identical to the zero-offset one (sub-command 1 and three
    ''' zero bytes), and only the index 1216 tells the two apart.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZero4mA.Click

        Dim lngPos As Long
        Dim strCmd As String = ""

        If gintOnLineStatus And 1 Then

            lngPos = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngPos)

            ' monta comando estendido
            strCmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(1) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngPos).Buffer = strCmd
            gAsyncCmmdSend(lngPos).TimeOut = 1000
            gAsyncCmmdSend(lngPos).CommandIndex = 1216

        End If

    End Sub

    ''' <summary>
    ''' The confirmation appears even when offline; answering Yes then queues nothing if bit 0 of
    ''' gintOnLineStatus is clear. When sent, the frame is sub-command 16 with four zero bytes,
    ''' index 1217.
    ''' </summary>
    Private Sub cmdDefaultCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefaultCal.Click

        Dim intRetorno As DialogResult = New DialogResult()

        ' pede confirmacao
        intRetorno = MessageBox.Show("Deseja realmente enviar o comando Default Calibração?", "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If intRetorno = Windows.Forms.DialogResult.Yes Then

            Dim lngPos As Long
            Dim strCmd As String = ""

            If gintOnLineStatus And 1 Then

                lngPos = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(lngPos)

                strCmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(16) & Chr(0) & Chr(0) & Chr(0) & Chr(0)
                gAsyncCmmdSend(lngPos).Buffer = strCmd
                gAsyncCmmdSend(lngPos).TimeOut = 1000
                gAsyncCmmdSend(lngPos).CommandIndex = 1217

            End If

        Else
        End If

    End Sub

    ''' <summary>
    ''' Wired to Button1; after confirmation it queues sub-command 17 with two zero bytes as index
    ''' 1218, again only when bit 0 of gintOnLineStatus is set.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim intRetorno As DialogResult = New DialogResult()

        ' pede confirmacao
        intRetorno = MessageBox.Show("Deseja realmente enviar o comando Default Modbus?", "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If intRetorno = Windows.Forms.DialogResult.Yes Then

            Dim lngPos As Long
            Dim strCmd As String = ""

            If gintOnLineStatus And 1 Then

                lngPos = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(lngPos)

                strCmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUC211 \ 256) & Chr(gintSenhaCalibWUC211 Mod 256) & Chr(17) & Chr(0) & Chr(0)
                gAsyncCmmdSend(lngPos).Buffer = strCmd
                gAsyncCmmdSend(lngPos).TimeOut = 1000
                gAsyncCmmdSend(lngPos).CommandIndex = 1218

            End If

        Else
        End If

    End Sub

End Class
