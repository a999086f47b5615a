' Calibration screen handlers build command frames for the device and append them to the shared
' gAsyncCmmdSend array, each with a timeout of 1000 and a command index. Replies come back through
' Sub_MostraLeituraWMT305, which dispatches on that index to fill the screen. For coefficients
' requested from the data log screen, it also writes to a database table. Most frames share one
' layout: device ID, "@", the calibration password in two bytes, a code byte and data, built
' either inline or by Sub_FilaComandoCalib. The clock read is a plain Modbus function 3 frame
' instead. Frames carry whatever gintSenhaCalibWMT305 holds when they are built, so
' cmdSendPasswordCal, which sets it, must run first for them to carry the entered password.
Imports System.IO.Ports
Imports System.Threading
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils.StyleFormatCondition

Partial Public Class frmWMT305_Calibracao
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Queues a write of the curve 1 C coefficient with code byte 21 and command index 1954; while
    ''' bit 1 of gintOnLineStatus is clear the handler ends without touching the queue.
    ''' </summary>
    Private Sub cmdWriteCoefCompTemp_F1_C_Click(sender As System.Object, e As System.EventArgs) Handles cmdWriteCoefCompTemp_F1_C.Click
        Dim lLen As Long = 0
        Dim sCmmd As String = ""


        If (gintOnLineStatus And 1) Then
            ' UBound plus one is the slot just past the current end; ReDim Preserve keeps the
            ' entries already queued and adds that one slot, so each click appends exactly one
            ' command.
            lLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lLen)

            Dim floatvalue As Single = 0
            Dim Bytes As Byte() = Nothing

            ' CSng narrows the control's Decimal value to single precision before its bytes are
            ' taken, so digits beyond a Single's precision are lost.
            floatvalue = CSng(nUDCoefCompTemp_F1_C.Value)

            ' FunBln_Convert_FloatTo4Bytes fills Bytes by reference; indexes 0 to 3 are read next,
            ' so it has to leave at least four bytes.
            FunBln_Convert_FloatTo4Bytes(floatvalue, Bytes)

            Dim aux1, aux2 As Integer

            ' aux1 and aux2 pack the bytes into two words only to split them again: for
            ' Bytes(3)=63 and Bytes(2)=128, aux1 = 63*256+128 = 16256, then 16256\256 = 63 and
            ' 16256 Mod 256 = 128, so sCoeff is Bytes(3), Bytes(2), Bytes(1), Bytes(0), the same
            ' order FunStr_FloatCalib returns.
            aux1 = Bytes(3) * 256 + Bytes(2)
            aux2 = Bytes(1) * 256 + Bytes(0)

            Dim sCoeff As String = ""

            sCoeff = Chr(aux1 \ 256) + Chr(aux1 Mod 256) + Chr(aux2 \ 256) + Chr(aux2 Mod 256)

            ' Frame: ID, "@", password high byte then low byte (1234 gives 4 and 210), code byte
            ' 21, then the four coefficient bytes, nine characters in all.
            sCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & Chr(21) & sCoeff


            ' Sub_MostraLeituraWMT305 dispatches replies on the command index, so this number
            ' decides how the answer is handled.
            gAsyncCmmdSend(lLen).Buffer = sCmmd
            gAsyncCmmdSend(lLen).TimeOut = 1000
            gAsyncCmmdSend(lLen).CommandIndex = 1954
        End If

    End Sub


    ''' <summary>
    ''' Same frame as the C write, with code byte 22 and command index 1955.
    ''' </summary>
    Private Sub cmdWriteCoefCompTemp_F1_D_Click(sender As System.Object, e As System.EventArgs) Handles cmdWriteCoefCompTemp_F1_D.Click
        Dim lLen As Long = 0
        Dim sCmmd As String = ""


        If (gintOnLineStatus And 1) Then
            lLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lLen)

            Dim floatvalue As Single = 0
            Dim Bytes As Byte() = Nothing

            floatvalue = CSng(nUDCoefCompTemp_F1_D.Value)

            FunBln_Convert_FloatTo4Bytes(floatvalue, Bytes)

            Dim aux1, aux2 As Integer

            aux1 = Bytes(3) * 256 + Bytes(2)
            aux2 = Bytes(1) * 256 + Bytes(0)

            Dim sCoeff As String = ""

            sCoeff = Chr(aux1 \ 256) + Chr(aux1 Mod 256) + Chr(aux2 \ 256) + Chr(aux2 Mod 256)

            sCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & Chr(22) & sCoeff


            gAsyncCmmdSend(lLen).Buffer = sCmmd
            gAsyncCmmdSend(lLen).TimeOut = 1000
            gAsyncCmmdSend(lLen).CommandIndex = 1955
        End If

    End Sub


    ''' <summary>
    ''' Same frame again, with code byte 23 and command index 1956 for the curve 1 Media value.
    ''' </summary>
    Private Sub cmdWriteCoefCompTemp_F1_Media_Click(sender As System.Object, e As System.EventArgs) Handles cmdWriteCoefCompTemp_F1_Media.Click
        Dim lLen As Long = 0
        Dim sCmmd As String = ""


        If (gintOnLineStatus And 1) Then
            lLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lLen)

            Dim floatvalue As Single = 0
            Dim Bytes As Byte() = Nothing

            floatvalue = CSng(nUDCoefCompTemp_F1_Media.Value)

            FunBln_Convert_FloatTo4Bytes(floatvalue, Bytes)

            Dim aux1, aux2 As Integer

            aux1 = Bytes(3) * 256 + Bytes(2)
            aux2 = Bytes(1) * 256 + Bytes(0)

            Dim sCoeff As String = ""

            sCoeff = Chr(aux1 \ 256) + Chr(aux1 Mod 256) + Chr(aux2 \ 256) + Chr(aux2 Mod 256)

            sCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & Chr(23) & sCoeff


            gAsyncCmmdSend(lLen).Buffer = sCmmd
            gAsyncCmmdSend(lLen).TimeOut = 1000
            gAsyncCmmdSend(lLen).CommandIndex = 1956
        End If


    End Sub


    ''' <summary>
    ''' Queues a read of one curve coefficient. The read codes of these handlers run through
    ''' consecutive characters, ")" for F1_B up to "1" for F2_Media, with indexes 1958 to 1966.
    ''' </summary>
    Private Sub cmdReadCoefCompTemp_F1_B_Click(sender As System.Object, e As System.EventArgs) Handles cmdReadCoefCompTemp_F1_B.Click
        Dim lLen As Long = 0
        Dim sCmmd As String = ""


        If (gintOnLineStatus And 1) Then
            lLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lLen)

            ' valor is always 0 here, so valor \ 256 and valor Mod 256 are both 0 and the data
            ' part is two null characters, the same as the Chr(0) & Chr(0) Sub_FilaLeituraCalib
            ' sends.
            Dim valor As Single = 0
            sCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & ")" & Chr(valor \ 256) & Chr(valor Mod 256)

            gAsyncCmmdSend(lLen).Buffer = sCmmd
            gAsyncCmmdSend(lLen).TimeOut = 1000
            gAsyncCmmdSend(lLen).CommandIndex = 1958
        End If

    End Sub


    ''' <summary>
    ''' Read with code "*" and index 1959.
    ''' </summary>
    Private Sub cmdReadCoefCompTemp_F1_C_Click(sender As System.Object, e As System.EventArgs) Handles cmdReadCoefCompTemp_F1_C.Click
        Dim lLen As Long = 0
        Dim sCmmd As String = ""


        If (gintOnLineStatus And 1) Then
            lLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lLen)

            Dim valor As Single = 0
            sCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & "*" & Chr(valor \ 256) & Chr(valor Mod 256)

            gAsyncCmmdSend(lLen).Buffer = sCmmd
            gAsyncCmmdSend(lLen).TimeOut = 1000
            gAsyncCmmdSend(lLen).CommandIndex = 1959
        End If

    End Sub

    ''' <summary>
    ''' Read with code "+" and index 1960.
    ''' </summary>
    Private Sub cmdReadCoefCompTemp_F1_D_Click(sender As System.Object, e As System.EventArgs) Handles cmdReadCoefCompTemp_F1_D.Click
        Dim lLen As Long = 0
        Dim sCmmd As String = ""


        If (gintOnLineStatus And 1) Then
            lLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lLen)

            Dim valor As Single = 0
            sCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & "+" & Chr(valor \ 256) & Chr(valor Mod 256)

            gAsyncCmmdSend(lLen).Buffer = sCmmd
            gAsyncCmmdSend(lLen).TimeOut = 1000
            gAsyncCmmdSend(lLen).CommandIndex = 1960
        End If

    End Sub

    ''' <summary>
    ''' Read with code "," and index 1961.
    ''' </summary>
    Private Sub cmdReadCoefCompTemp_F1_Media_Click(sender As System.Object, e As System.EventArgs) Handles cmdReadCoefCompTemp_F1_Media.Click
        Dim lLen As Long = 0
        Dim sCmmd As String = ""


        If (gintOnLineStatus And 1) Then
            lLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lLen)

            Dim valor As Single = 0
            sCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & "," & Chr(valor \ 256) & Chr(valor Mod 256)

            gAsyncCmmdSend(lLen).Buffer = sCmmd
            gAsyncCmmdSend(lLen).TimeOut = 1000
            gAsyncCmmdSend(lLen).CommandIndex = 1961
        End If


    End Sub


    ''' <summary>
    ''' Read with code "-" and index 1962, the first of curve 2.
    ''' </summary>
    Private Sub cmdReadCoefCompTemp_F2_A_Click(sender As System.Object, e As System.EventArgs) Handles cmdReadCoefCompTemp_F2_A.Click
        Dim lLen As Long = 0
        Dim sCmmd As String = ""


        If (gintOnLineStatus And 1) Then
            lLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lLen)

            Dim valor As Single = 0
            sCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & "-" & Chr(valor \ 256) & Chr(valor Mod 256)

            gAsyncCmmdSend(lLen).Buffer = sCmmd
            gAsyncCmmdSend(lLen).TimeOut = 1000
            gAsyncCmmdSend(lLen).CommandIndex = 1962
        End If

    End Sub

    ''' <summary>
    ''' Read with code "." and index 1963.
    ''' </summary>
    Private Sub cmdReadCoefCompTemp_F2_B_Click(sender As System.Object, e As System.EventArgs) Handles cmdReadCoefCompTemp_F2_B.Click
        Dim lLen As Long = 0
        Dim sCmmd As String = ""


        If (gintOnLineStatus And 1) Then
            lLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lLen)

            Dim valor As Single = 0
            sCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & "." & Chr(valor \ 256) & Chr(valor Mod 256)

            gAsyncCmmdSend(lLen).Buffer = sCmmd
            gAsyncCmmdSend(lLen).TimeOut = 1000
            gAsyncCmmdSend(lLen).CommandIndex = 1963
        End If

    End Sub

    ''' <summary>
    ''' Read with code "/" and index 1964.
    ''' </summary>
    Private Sub cmdReadCoefCompTemp_F2_C_Click(sender As System.Object, e As System.EventArgs) Handles cmdReadCoefCompTemp_F2_C.Click
        Dim lLen As Long = 0
        Dim sCmmd As String = ""


        If (gintOnLineStatus And 1) Then
            lLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lLen)

            Dim valor As Single = 0
            sCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & "/" & Chr(valor \ 256) & Chr(valor Mod 256)

            gAsyncCmmdSend(lLen).Buffer = sCmmd
            gAsyncCmmdSend(lLen).TimeOut = 1000
            gAsyncCmmdSend(lLen).CommandIndex = 1964
        End If

    End Sub

    ''' <summary>
    ''' Read with code "0" and index 1965; this is the character "0", sent as Asc("0") = 48, not a
    ''' zero byte.
    ''' </summary>
    Private Sub cmdReadCoefCompTemp_F2_D_Click(sender As System.Object, e As System.EventArgs) Handles cmdReadCoefCompTemp_F2_D.Click
        Dim lLen As Long = 0
        Dim sCmmd As String = ""


        If (gintOnLineStatus And 1) Then
            lLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lLen)

            Dim valor As Single = 0
            sCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & "0" & Chr(valor \ 256) & Chr(valor Mod 256)

            gAsyncCmmdSend(lLen).Buffer = sCmmd
            gAsyncCmmdSend(lLen).TimeOut = 1000
            gAsyncCmmdSend(lLen).CommandIndex = 1965
        End If

    End Sub

    ''' <summary>
    ''' Read with code "1" and index 1966.
    ''' </summary>
    Private Sub cmdReadCoefCompTemp_F2_Media_Click(sender As System.Object, e As System.EventArgs) Handles cmdReadCoefCompTemp_F2_Media.Click
        Dim lLen As Long = 0
        Dim sCmmd As String = ""


        If (gintOnLineStatus And 1) Then
            lLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lLen)

            Dim valor As Single = 0
            sCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & "1" & Chr(valor \ 256) & Chr(valor Mod 256)

            gAsyncCmmdSend(lLen).Buffer = sCmmd
            gAsyncCmmdSend(lLen).TimeOut = 1000
            gAsyncCmmdSend(lLen).CommandIndex = 1966
        End If

    End Sub

    ''' <summary>
    ''' Curve 2 A write: code byte 24, index 1967; curve 2 C, D and Media use codes 26 to 28 through
    ''' Sub_FilaComandoCalib, with the same frame layout.
    ''' </summary>
    Private Sub cmdWriteCoefCompTemp_F2_A_Click(sender As System.Object, e As System.EventArgs) Handles cmdWriteCoefCompTemp_F2_A.Click
        Dim lLen As Long = 0
        Dim sCmmd As String = ""


        If (gintOnLineStatus And 1) Then
            lLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lLen)

            Dim floatvalue As Single = 0
            Dim Bytes As Byte() = Nothing

            floatvalue = CSng(nUDCoefCompTemp_F2_A.Value)

            FunBln_Convert_FloatTo4Bytes(floatvalue, Bytes)

            Dim aux1, aux2 As Integer

            aux1 = Bytes(3) * 256 + Bytes(2)
            aux2 = Bytes(1) * 256 + Bytes(0)

            Dim sCoeff As String = ""

            sCoeff = Chr(aux1 \ 256) + Chr(aux1 Mod 256) + Chr(aux2 \ 256) + Chr(aux2 Mod 256)

            sCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & Chr(24) & sCoeff

            gAsyncCmmdSend(lLen).Buffer = sCmmd
            gAsyncCmmdSend(lLen).TimeOut = 1000
            gAsyncCmmdSend(lLen).CommandIndex = 1967
        End If

    End Sub

    ''' <summary>
    ''' Curve 2 B write: code byte 25, index 1968.
    ''' </summary>
    Private Sub cmdWriteCoefCompTemp_F2_B_Click(sender As System.Object, e As System.EventArgs) Handles cmdWriteCoefCompTemp_F2_B.Click
        Dim lLen As Long = 0
        Dim sCmmd As String = ""


        If (gintOnLineStatus And 1) Then

            lLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lLen)

            Dim floatvalue As Single = 0
            Dim Bytes As Byte() = Nothing

            floatvalue = CSng(nUDCoefCompTemp_F2_B.Value)

            FunBln_Convert_FloatTo4Bytes(floatvalue, Bytes)

            Dim aux1, aux2 As Integer

            aux1 = Bytes(3) * 256 + Bytes(2)
            aux2 = Bytes(1) * 256 + Bytes(0)

            Dim sCoeff As String = ""

            sCoeff = Chr(aux1 \ 256) + Chr(aux1 Mod 256) + Chr(aux2 \ 256) + Chr(aux2 Mod 256)

            sCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & Chr(25) & sCoeff

            gAsyncCmmdSend(lLen).Buffer = sCmmd
            gAsyncCmmdSend(lLen).TimeOut = 1000
            gAsyncCmmdSend(lLen).CommandIndex = 1968
        End If

    End Sub


#Region "Acesso, leituras e arquivos"
    ' Senha de calibração (liberação dos registros), como no WBT306: ID, "@", a senha em dois bytes e
    ' cinco bytes nulos. FunBln_WMT305_SendSenhaCalibrar envia da fila e libera a tela.
    Public Sub cmdSendPasswordCal()
        Dim lngTam As Long = 0
        ' Offline it exits silently, leaving gintSenhaCalibWMT305 as it was.
        If (gintOnLineStatus And enumCommStatus.IsOnline) = 0 Then Exit Sub
        Dim passwordString As String = String.Empty
        ' getPassword fills passwordString by reference.
        getPassword(passwordString)
        ' The range 0 to 32767 keeps the high byte within 0 to 127. OrElse stops before CDbl when
        ' the text is not numeric. A rejected entry resets the password to 0 before the message,
        ' so later frames carry 0 rather than an older password.
        If Not IsNumeric(passwordString) OrElse CDbl(passwordString) > 32767 OrElse CDbl(passwordString) < 0 Then
            gintSenhaCalibWMT305 = 0
            MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' CInt rounds a value with decimals, so "12.7" is stored as 13.
        gintSenhaCalibWMT305 = CInt(passwordString)
        lngTam = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngTam)
        gAsyncCmmdSend(lngTam).Buffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & _
                                        vbNullChar & vbNullChar & vbNullChar & vbNullChar & vbNullChar
        gAsyncCmmdSend(lngTam).TimeOut = 1000
        gAsyncCmmdSend(lngTam).CommandIndex = enumAsyncCommand.CmndCalibCh0FrequencyWMT305
    End Sub

    ''' <summary>
    ''' For levels 0 and 1 it swaps the login group for the access group, shows the user's full name
    ''' and enables save, reset and the calibration group; any other level changes nothing on the
    ''' screen.
    ''' </summary>
    Private Sub liberarCalibração()
        ' Níveis 1 (interno) e 0 (externo) liberam a calibração; só o interno troca o número serial.
        If frmADLogger.loggedLevel = 1 Or frmADLogger.loggedLevel = 0 Then
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome
            cmdSalvar.Enabled = True
            cmdResetCalib.Enabled = True
            gbCalibracao.Visible = True
            If frmADLogger.loggedLevel = 0 Then tabCalibracao.TabPages.Remove(TabTrocaSerial)
        End If
    End Sub

    ''' <summary>
    ''' Both fields must be non-empty and verificarCadastro must accept them before the device
    ''' password prompt runs; a failed check does nothing here.
    ''' </summary>
    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        If txtUsuario.Text <> "" And txtSenha.Text <> "" Then
            If frmADLogger.verificarCadastro(txtUsuario.Text, txtSenha.Text) Then
                cmdSendPasswordCal()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows frmADLogger modally; the loggedLevel and name fields liberarCalibração reads belong to
    ''' that form.
    ''' </summary>
    Private Sub btnADLogger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADLogger.Click
        frmADLogger.ShowDialog()
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Me.Close()
    End Sub

    ' Compensação manual: a temperatura e o coeficiente lidos com os códigos que a tela do data log
    ' usa para as mesmas grandezas ("7" e "6").
    Private Sub cmdReadTempRef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadTempRef.Click
        ' Read codes go as characters: Asc("7") is 55, so the code byte sent is 55, not 7.
        Call Sub_FilaLeituraCalib("7", gcstAsyncOLSendReadTempCompen)
    End Sub

    Private Sub cmdReadCoefCompTemp_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadCoefCompTemp_1.Click
        Call Sub_FilaLeituraCalib("6", gcstAsyncOLSendReadCoefCompTemp_1)
    End Sub

    Private Sub Sub_FilaLeituraCalib(ByVal pstrCodigo As String, ByVal pintComando As Integer)
        ' Only the first character of pstrCodigo counts, through Asc, and every read carries two
        ' null data bytes.
        Call Sub_FilaComandoCalib(Asc(pstrCodigo), Chr(0) & Chr(0), pintComando)
    End Sub

    ' Valor lido por um comando da fila (o executor da fila o chama): uma palavra para as frequências
    ' RF, um float (bytes 6 a 9) para a compensação de temperatura. Lidos a pedido do data log
    ' (gblnComeFromWMT305DataLogger), os coeficientes A a D vão também para a linha do número de série
    ' do equipamento na tabela _TEMPCOMPV2, que a compensação do data log usa.
    Public Sub Sub_MostraLeituraWMT305(ByVal pintCommandIndex As Integer, ByVal pstrBuffer As String)
        ' Replies that fail FunBln_WMT305_Calibrar or FunBln_WMT305_CalibrarFloat leave the screen
        ' untouched, and an index not listed in the Select is ignored.
        Dim intValor As Integer = 0
        Dim intValorAD As Integer = 0
        Dim sngValor As Single = 0
        Dim strResposta As String = ""
        ' txtCoef and strCoef are parallel arrays indexed by the offset from
        ' gcstAsyncOLSendReadCoefCompTemp_F1_A; the empty names at 4 and 9 are the two Media
        ' boxes, which are shown but never saved.
        Dim txtCoef() As TextBox = {txtCoefCompTemp_F1_A, txtCoefCompTemp_F1_B, txtCoefCompTemp_F1_C, txtCoefCompTemp_F1_D, txtCoefCompTemp_F1_Media, _
                                    txtCoefCompTemp_F2_A, txtCoefCompTemp_F2_B, txtCoefCompTemp_F2_C, txtCoefCompTemp_F2_D, txtCoefCompTemp_F2_Media}
        Dim strCoef() As String = {"F1_A", "F1_B", "F1_C", "F1_D", "", "F2_A", "F2_B", "F2_C", "F2_D", ""}

        Select Case pintCommandIndex
            Case gcstAsyncOLSendReadFreqDef_RF1, gcstAsyncOLSendReadFreqDef_RF2, gcstAsyncOLSendReadFreqAten_RF1, gcstAsyncOLSendReadFreqAten_RF2
                ' The word arrives in intValor; intValorAD is filled too but only intValor is
                ' shown.
                If Not FunBln_WMT305_Calibrar(pstrBuffer, intValor, intValorAD) Then Exit Sub
                Select Case pintCommandIndex
                    Case gcstAsyncOLSendReadFreqDef_RF1 : txt_Ler_Def_RF1.Text = CStr(intValor)
                    Case gcstAsyncOLSendReadFreqDef_RF2 : txt_Ler_Def_RF2.Text = CStr(intValor)
                    Case gcstAsyncOLSendReadFreqAten_RF1 : txt_Ler_Aten_RF1.Text = CStr(intValor)
                    Case Else : txt_Ler_Aten_RF2.Text = CStr(intValor)
                End Select
            Case gcstAsyncOLSendLerZeroSaidaAnalogica1, gcstAsyncOLSendLerSpanSaidaAnalogica1, gcstAsyncOLSendLerZeroSaidaAnalogica2, _
                 gcstAsyncOLSendLerSpanSaidaAnalogica2, gcstAsyncOLSendCalibWMT305LerSetPointAr, gcstAsyncOLSendCalibWMT305LerFreqAr
                ' A word, as the RF reads: the analog outputs' zero and span, the air set point and frequency.
                If Not FunBln_WMT305_Calibrar(pstrBuffer, intValor, intValorAD) Then Exit Sub
                Select Case pintCommandIndex
                    Case gcstAsyncOLSendLerZeroSaidaAnalogica1 : txtLerZeroSaidaAnalogica1.Text = CStr(intValor)
                    Case gcstAsyncOLSendLerSpanSaidaAnalogica1 : txtLerSpanSaidaAnalogica1.Text = CStr(intValor)
                    Case gcstAsyncOLSendLerZeroSaidaAnalogica2 : txtLerZeroSaidaAnalogica2.Text = CStr(intValor)
                    Case gcstAsyncOLSendLerSpanSaidaAnalogica2 : txtLerSpanSaidaAnalogica2.Text = CStr(intValor)
                    Case gcstAsyncOLSendCalibWMT305LerSetPointAr : txtLerSetPointAr.Text = CStr(intValor)
                    Case Else : txtLerFreqAr.Text = CStr(intValor)
                End Select
            Case gcstAsyncOLSendCalibWMT305Default, gcstAsyncOLSendCalibWMT305DefaultModbus
                ' The device took the default: its box turns to the colour of a step done.
                If Not FunBln_WMT305_Calibrar(pstrBuffer) Then Exit Sub
                If pintCommandIndex = gcstAsyncOLSendCalibWMT305Default Then txtDefaultCalSent.BackColor = DefColorOK Else txtDefaultModSent.BackColor = DefColorOK
            Case gcstAsyncOLSendcmd11
                ' The 11h reply (report slave id) holds the serial number at bytes 10 and 11, high byte first.
                If MCO_FunboolEnvRecDado(1, pstrBuffer, strResposta, 11) AndAlso Len(strResposta) >= 11 Then
                    txtSerial.Text = CStr(Asc(Mid(strResposta, 10, 1)) * 256 + Asc(Mid(strResposta, 11, 1)))
                End If
            Case gcstAsyncOLSendCmdModbus03
                ' The clock's registers from byte 4: minute, hour, day, month and year (two digits, as sent).
                If MCO_FunboolEnvRecDado(1, pstrBuffer, strResposta, 13) AndAlso Len(strResposta) >= 13 Then
                    ' Register i sits at bytes 4+2i and 5+2i, so minute is at 4 and 5 and year at
                    ' 12 and 13, which is why 13 bytes are required; 0 and 30 at bytes 4 and 5
                    ' give minute 30.
                    Dim intCampo(4) As Integer
                    For i As Integer = 0 To 4
                        intCampo(i) = Asc(Mid(strResposta, 4 + 2 * i, 1)) * 256 + Asc(Mid(strResposta, 5 + 2 * i, 1))
                    Next
                    ' Shown as day/month/year hour:minute, each padded to two digits.
                    lblDataHora.Text = Format(intCampo(2), "00") & "/" & Format(intCampo(3), "00") & "/" & Format(intCampo(4), "00") & " " & _
                                       Format(intCampo(1), "00") & ":" & Format(intCampo(0), "00")
                End If
            Case gcstAsyncOLSendReadTempCompen, gcstAsyncOLSendReadCoefCompTemp_1
                If Not FunBln_WMT305_CalibrarFloat(pstrBuffer, sngValor) Then Exit Sub
                If pintCommandIndex = gcstAsyncOLSendReadTempCompen Then txtTempReadRef.Text = CStr(sngValor) Else txtCoefCompTemp_1.Text = CStr(sngValor)
            Case gcstAsyncOLSendReadTempCompenDATALOGGER, gcstAsyncOLSendReadCoefCompTempDATALOGGER
                ' Pedidas pela tela do data log (cmdLoginCompTemp): temperatura e coeficiente da compensação.
                If Not FunBln_WMT305_CalibrarFloat(pstrBuffer, sngValor) Then Exit Sub
                ' A coefficient outside the data log control's Minimum to Maximum is dropped,
                ' because assigning it to NumericUpDown.Value would throw.
                If pintCommandIndex = gcstAsyncOLSendReadTempCompenDATALOGGER Then
                    frmWMT305_DataLog.txtCompTemp.Text = CStr(sngValor)
                ElseIf sngValor >= frmWMT305_DataLog.nUDCoefComp.Minimum And sngValor <= frmWMT305_DataLog.nUDCoefComp.Maximum Then
                    frmWMT305_DataLog.nUDCoefComp.Value = CDec(sngValor)
                End If
            ' intCoef runs 0 to 9 only while the constants from F1_A to F2_Media are consecutive
            ' and in txtCoef's order; for F1_A plus 6 the value goes to txtCoefCompTemp_F2_B and,
            ' from the data log, to column COEFTEMP_F2_B.
            Case gcstAsyncOLSendReadCoefCompTemp_F1_A To gcstAsyncOLSendReadCoefCompTemp_F2_Media
                If Not FunBln_WMT305_CalibrarFloat(pstrBuffer, sngValor) Then Exit Sub
                Dim intCoef As Integer = pintCommandIndex - gcstAsyncOLSendReadCoefCompTemp_F1_A
                txtCoef(intCoef).Text = CStr(sngValor)
                ' And evaluates both sides; the Media entries, having empty names, are never
                ' written to the table.
                If gblnComeFromWMT305DataLogger And strCoef(intCoef) <> "" Then
                    Call Sub_GravaCoefTEMPCOMPV2("COEFTEMP_" & strCoef(intCoef), sngValor)
                End If
        End Select
    End Sub

    Private Sub Sub_GravaCoefTEMPCOMPV2(ByVal pstrCampo As String, ByVal psngValor As Single)
        ' Upserts one column of the _TEMPCOMPV2 row for the current serial number: the row is
        ' found by SERIAL_NUMBER, created with that serial if missing, otherwise edited, and only
        ' pstrCampo changes.
        Dim intIDEqui As Integer = 0
        Dim strNomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)
        ' The table name is built from the equipment name, so that table and the pstrCampo column
        ' must exist in gdbTrab; the serial goes in as a query parameter.
        Dim qdfQuery As DAO.QueryDef = gdbTrab.CreateQueryDef("", "PARAMETERS pSerial Long; SELECT * FROM [" & strNomeEqui & "_TEMPCOMPV2] WHERE SERIAL_NUMBER = pSerial ;")
        qdfQuery.Parameters("pSerial").Value = gtypCmdLook.intSerialNumber
        Dim rsCoef As DAO.Recordset = qdfQuery.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' EOF right after opening means no row for this serial, so AddNew sets SERIAL_NUMBER
        ' itself; when rows exist, Edit changes the first one the dynaset returns.
        If rsCoef.EOF Then
            rsCoef.AddNew()
            rsCoef.Fields("SERIAL_NUMBER").Value = gtypCmdLook.intSerialNumber
        Else
            rsCoef.Edit()
        End If
        rsCoef.Fields(pstrCampo).Value = psngValor
        ' Update commits the AddNew or Edit; closing the recordset without it would discard the
        ' change.
        rsCoef.Update()
        rsCoef.Close()
    End Sub

    ' Todos os coeficientes (curvas 1 e 2): os botões individuais, em sequência.
    Public Sub cmdLerTodosCoefTemp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerTodosCoefTemp.Click
        ' PerformClick runs each read handler at once, so the ten reads reach the queue in this
        ' order, curve 1 before curve 2, each handler doing its own online check.
        cmdReadCoefCompTemp_F1_A.PerformClick() : cmdReadCoefCompTemp_F1_B.PerformClick() : cmdReadCoefCompTemp_F1_C.PerformClick()
        cmdReadCoefCompTemp_F1_D.PerformClick() : cmdReadCoefCompTemp_F1_Media.PerformClick()
        cmdReadCoefCompTemp_F2_A.PerformClick() : cmdReadCoefCompTemp_F2_B.PerformClick() : cmdReadCoefCompTemp_F2_C.PerformClick()
        cmdReadCoefCompTemp_F2_D.PerformClick() : cmdReadCoefCompTemp_F2_Media.PerformClick()
    End Sub

    Private Sub cmdEscreverTodosCoefTemp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEscreverTodosCoefTemp.Click
        ' Writes go in the same order; some handlers build their frames inline and others use
        ' Sub_FilaComandoCalib, all with the same layout.
        cmdWriteCoefCompTemp_F1_A.PerformClick() : cmdWriteCoefCompTemp_F1_B.PerformClick() : cmdWriteCoefCompTemp_F1_C.PerformClick()
        cmdWriteCoefCompTemp_F1_D.PerformClick() : cmdWriteCoefCompTemp_F1_Media.PerformClick()
        cmdWriteCoefCompTemp_F2_A.PerformClick() : cmdWriteCoefCompTemp_F2_B.PerformClick() : cmdWriteCoefCompTemp_F2_C.PerformClick()
        cmdWriteCoefCompTemp_F2_D.PerformClick() : cmdWriteCoefCompTemp_F2_Media.PerformClick()
    End Sub

    ' Relógio: hora do PC nos campos de envio.
    Private Sub cmdRelogioPC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRelogioPC.Click
        ' Both pickers take the PC's current date and time; nothing is sent to the device here.
        dtpDataRelogioPC.Value = Now
        dtpTimeRelogioPC.Value = Now
    End Sub

    ' Arquivos: o de calibração (aba Arquivo) e o de compensação de temperatura.
    Private Sub cmdAbrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbrir.Click
        ' Only shows the chosen file's path, size and timestamps; the file is not read, and Cancel
        ' leaves the labels as they were.
        Using dlg As New OpenFileDialog
            If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
            Dim info As New System.IO.FileInfo(dlg.FileName)
            txtPathArquivoCal.Text = info.FullName
            lblTam.Text = info.Length & " bytes"
            lblArquivoCriado.Text = info.CreationTime.ToString()
            lblArquivoMod.Text = info.LastWriteTime.ToString()
            lblArquiAcess.Text = info.LastAccessTime.ToString()
        End Using
    End Sub

    Private Sub cmdOpenFileCalibration_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpenFileCalibration.Click
        Using dlg As New OpenFileDialog
            ' The filter lists .Log files first, with an all-files choice; both labels come from
            ' the file's last write time.
            dlg.Filter = "Log (*.Log)|*.Log|Todos (*.*)|*.*"
            If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
            txtArqCompTemp.Text = dlg.FileName
            lblArqDataCompTemp.Text = System.IO.File.GetLastWriteTime(dlg.FileName).ToShortDateString()
            lblArqHorarioCompTemp.Text = System.IO.File.GetLastWriteTime(dlg.FileName).ToShortTimeString()
        End Using
    End Sub
#End Region

#Region "Calibration steps, reads and writes"
    ' The "@" codes below are data the device's calibration takes: the code shows none for these buttons, so
    ' each sits where the screen's numbering leaves room (span PT100 2 after zero 1; outputs 8 to 10 after
    ' zero 1 at 7; coefficient writes 26 to 30 after 19 to 25; reads "2" to "5" and "8", "9" beside "6", "7";
    ' defaults 16 and 17 as on the WUC211 screen; serial 3; air set point and frequency 5 and 6).
    Private Sub Sub_FilaComandoCalib(ByVal pintCodigo As Integer, ByVal pstrDados As String, ByVal pintComando As Integer)
        ' Shared frame builder: ID, "@", password high and low byte, Chr(pintCodigo), then
        ' pstrDados as given, queued with timeout 1000 under pintComando; offline it returns
        ' without queuing.
        Dim lLen As Long = 0
        If (gintOnLineStatus And enumCommStatus.IsOnline) = 0 Then Exit Sub
        lLen = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lLen)
        gAsyncCmmdSend(lLen).Buffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & Chr(pintCodigo) & pstrDados
        gAsyncCmmdSend(lLen).TimeOut = 1000
        gAsyncCmmdSend(lLen).CommandIndex = pintComando
    End Sub

    ''' <summary>
    ''' The four bytes of a float, high byte first, as the coefficient writes send them.
    ''' </summary>
    Private Function FunStr_FloatCalib(ByVal psngValor As Single) As String
        ' Returns Bytes(3) down to Bytes(0), the same four characters the inline aux1/aux2 writes
        ' build.
        Dim Bytes As Byte() = Nothing
        FunBln_Convert_FloatTo4Bytes(psngValor, Bytes)
        Return Chr(Bytes(3)) & Chr(Bytes(2)) & Chr(Bytes(1)) & Chr(Bytes(0))
    End Function

    Private Sub cmdSpanPT100_620mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanPT100_620mV.Click
        ' The span step sends code 2 with three null data bytes, one more than the reads.
        Call Sub_FilaComandoCalib(2, vbNullChar & vbNullChar & vbNullChar, gcstAsyncOLSendCalibWMT305SpanPT100)
    End Sub

    ' Analog outputs: span of output 1, zero and span of output 2, with two zero bytes as the zero of output 1.
    Private Sub cmdSpamSaidaAnalog1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpamSaidaAnalog1.Click
        Call Sub_FilaComandoCalib(8, Chr(0) & Chr(0), gcstAsyncOLSendCalibWMT305SpamSaidaAnalog1)
    End Sub

    Private Sub cmdCalZeroSaidaAnalog2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalZeroSaidaAnalog2.Click
        ' Codes 8, 9 and 10 go as raw byte values, unlike the read codes, which are characters.
        Call Sub_FilaComandoCalib(9, Chr(0) & Chr(0), gcstAsyncOLSendCalibWMT305ZeroSaidaAnalog2)
    End Sub

    Private Sub cmdSpamSaidaAnalog2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpamSaidaAnalog2.Click
        Call Sub_FilaComandoCalib(10, Chr(0) & Chr(0), gcstAsyncOLSendCalibWMT305SpamSaidaAnalog2)
    End Sub

    Private Sub cmdLerZeroSaidaAnalogica1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerZeroSaidaAnalogica1.Click
        ' Read "2" goes out as byte 50 through Asc; "3", "4" and "5" follow the same way.
        Call Sub_FilaLeituraCalib("2", gcstAsyncOLSendLerZeroSaidaAnalogica1)
    End Sub

    Private Sub cmdLerSpanSaidaAnalogica1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerSpanSaidaAnalogica1.Click
        Call Sub_FilaLeituraCalib("3", gcstAsyncOLSendLerSpanSaidaAnalogica1)
    End Sub

    Private Sub cmdLerZeroSaidaAnalogica2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerZeroSaidaAnalogica2.Click
        Call Sub_FilaLeituraCalib("4", gcstAsyncOLSendLerZeroSaidaAnalogica2)
    End Sub

    Private Sub cmdLerSpanSaidaAnalogica2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerSpanSaidaAnalogica2.Click
        Call Sub_FilaLeituraCalib("5", gcstAsyncOLSendLerSpanSaidaAnalogica2)
    End Sub

    ' Air set point and frequency: a word, high byte first, as the RF writes send it.
    Private Sub cmdSetPointAr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetPointAr.Click
        ' CInt rounds the Decimal; the two-byte split holds for 0 to 65535, and 1500 gives 5 and
        ' 220.
        Dim intValor As Integer = CInt(nUDSetPointAr.Value)
        Call Sub_FilaComandoCalib(5, Chr(intValor \ 256) & Chr(intValor Mod 256), gcstAsyncOLSendCalibWMT305SetPointAr)
    End Sub

    Private Sub cmdFreqAr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFreqAr.Click
        Dim intValor As Integer = CInt(nUDFreqAr.Value)
        Call Sub_FilaComandoCalib(6, Chr(intValor \ 256) & Chr(intValor Mod 256), gcstAsyncOLSendCalibWMT305FreqAr)
    End Sub

    Private Sub cmdLerSetPointAr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerSetPointAr.Click
        ' Reads "8" and "9" fetch the air set point and frequency written with codes 5 and 6.
        Call Sub_FilaLeituraCalib("8", gcstAsyncOLSendCalibWMT305LerSetPointAr)
    End Sub

    Private Sub cmdLerFreqAr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerFreqAr.Click
        Call Sub_FilaLeituraCalib("9", gcstAsyncOLSendCalibWMT305LerFreqAr)
    End Sub

    ' Float writes, twins of the reads "7" (reference temperature) and "6" (coefficient) and of the curve 2 writes.
    Private Sub cmdSendTempReferencia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendTempReferencia.Click
        ' Code 30 with the reference temperature as the four float bytes from FunStr_FloatCalib,
        ' so the frame matches the coefficient writes.
        Call Sub_FilaComandoCalib(30, FunStr_FloatCalib(CSng(nUDSendTempRef.Value)), gcstAsyncOLSendWriteTempCompen)
    End Sub

    Private Sub cmdWriteCoefCompTemp_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWriteCoefCompTemp_1.Click
        ' Code 29 carries the manual compensation coefficient in the same float form.
        Call Sub_FilaComandoCalib(29, FunStr_FloatCalib(CSng(nUDCoefCompTemp_1.Value)), gcstAsyncOLSendWriteCoefCompTemp_1)
    End Sub

    Private Sub cmdWriteCoefCompTemp_F2_C_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWriteCoefCompTemp_F2_C.Click
        ' Code 26 continues the curve 2 writes after 24 and 25.
        Call Sub_FilaComandoCalib(26, FunStr_FloatCalib(CSng(nUDCoefCompTemp_F2_C.Value)), gcstAsyncOLSendWriteCoefCompTemp_F2_C)
    End Sub

    Private Sub cmdWriteCoefCompTemp_F2_D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWriteCoefCompTemp_F2_D.Click
        ' Code 27 for the curve 2 D coefficient.
        Call Sub_FilaComandoCalib(27, FunStr_FloatCalib(CSng(nUDCoefCompTemp_F2_D.Value)), gcstAsyncOLSendWriteCoefCompTemp_F2_D)
    End Sub

    Private Sub cmdWriteCoefCompTemp_F2_Media_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWriteCoefCompTemp_F2_Media.Click
        ' Code 28 for the curve 2 Media value.
        Call Sub_FilaComandoCalib(28, FunStr_FloatCalib(CSng(nUDCoefCompTemp_F2_Media.Value)), gcstAsyncOLSendWriteCoefCompTemp_F2_Media)
    End Sub

    ' Defaults, each after a Yes, as on the other calibration screens.
    Private Sub cmdDefaultCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefaultCal.Click
        ' Only a Yes queues the frame; code 16 carries four zero bytes, and a good reply colours
        ' txtDefaultCalSent.
        If MessageBox.Show("Deseja realmente enviar o comando Default Calibração?", "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Call Sub_FilaComandoCalib(16, Chr(0) & Chr(0) & Chr(0) & Chr(0), gcstAsyncOLSendCalibWMT305Default)
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Code 17 with two zero bytes; a good reply colours txtDefaultModSent.
        If MessageBox.Show("Deseja realmente enviar o comando Default Modbus?", "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Call Sub_FilaComandoCalib(17, Chr(0) & Chr(0), gcstAsyncOLSendCalibWMT305DefaultModbus)
        End If
    End Sub

    ' Serial number: read with the 11h frame (MDC_SubSendCmd11), written high byte first.
    Private Sub cmdLerSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerSerial.Click
        ' No password frame is involved; the read goes through MDC_SubSendCmd11.
        Call MDC_SubSendCmd11()
    End Sub

    Private Sub cmdEnviarSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarSerial.Click
        ' nUDSerial.Value is Decimal; \ and Mod split it into high and low byte, 300 giving 1 and
        ' 44.
        Call Sub_FilaComandoCalib(3, Chr(nUDSerial.Value \ 256) & Chr(nUDSerial.Value Mod 256), gcstAsyncOLSendWMT305TrocaSerial)
    End Sub

    ''' <summary>
    ''' The device clock: its five registers (minute to year, the order of the "@" writes 31 to 35) read
    ''' with function 3 from the offset of MINUTE in the _Modbus table.
    ''' </summary>
    Private Sub cmdLerDataHora_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerDataHora.Click
        Dim lLen As Long = 0
        Dim intID As Integer = 0
        Dim strNomeEqui As String = ""
        If (gintOnLineStatus And enumCommStatus.IsOnline) = 0 Then Exit Sub
        Call Sub_GetIDandNomeEqui(intID, strNomeEqui)
        ' A negative offset means the MINUTE row was not found, and nothing is queued.
        Dim intOffset As Integer = MDBFunInt_GetOffsetWMT305(strNomeEqui & "_Modbus", "MINUTE")
        If intOffset < 0 Then Exit Sub
        lLen = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lLen)
        ' Modbus read holding registers: ID, function 3, start address high and low, count 0 and
        ' 5, with no password; the reply's data starts at byte 4, after ID, function and byte
        ' count.
        gAsyncCmmdSend(lLen).Buffer = Chr(gbytID) & Chr(3) & Chr(intOffset \ 256) & Chr(intOffset Mod 256) & Chr(0) & Chr(5)
        gAsyncCmmdSend(lLen).TimeOut = 1000
        gAsyncCmmdSend(lLen).CommandIndex = gcstAsyncOLSendCmdModbus03
    End Sub

    ''' <summary>
    ''' Clears the calibration results shown (nothing is sent), after a Yes.
    ''' </summary>
    Private Sub cmdResetCalib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetCalib.Click
        If MessageBox.Show("Deseja realmente resetar a calibração?", "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' Only these eight boxes are cleared and returned to the control colour; the device
            ' keeps its calibration.
            For Each txtValor As TextBox In New TextBox() {txtZeroPT100AD_C1, txtZeroPT100AD_C1_Linha, txtSpanPT100_700mV, txtSpanPT100_AD700mV, _
                                                            txtLerZeroSaidaAnalogica1, txtLerSpanSaidaAnalogica1, txtLerZeroSaidaAnalogica2, txtLerSpanSaidaAnalogica2}
                txtValor.Text = String.Empty
                txtValor.BackColor = SystemColors.Control
            Next
        End If
    End Sub

    Private Sub tabCalSensor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabCalSensor.Click
    End Sub
#End Region

End Class
