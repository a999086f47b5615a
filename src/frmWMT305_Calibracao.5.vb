Imports System.IO.Ports
Imports System.Threading
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils.StyleFormatCondition

Partial Public Class frmWMT305_Calibracao
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Queues a write of coefficient F1_C. The frame is the ID byte, "@", the password high byte,
    ''' the password low byte, command code 21 and four coefficient bytes, nine characters in all.
    ''' </summary>
    Private Sub cmdWriteCoefCompTemp_F1_C_Click(sender As System.Object, e As System.EventArgs) Handles cmdWriteCoefCompTemp_F1_C.Click
        Dim lLen As Long = 0
        Dim sCmmd As String = ""


        ' Only bit 0 of gintOnLineStatus is tested. When it is clear, the click queues nothing and
        ' shows nothing.
        If (gintOnLineStatus And 1) Then
            ' Adds one slot after the current last element. gAsyncCmmdSend must already be
            ' allocated, because UBound on Nothing throws.
            lLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lLen)

            Dim floatvalue As Single = 0
            Dim Bytes As Byte() = Nothing

            ' NumericUpDown.Value is a Decimal, so CSng rounds it to single precision before it is
            ' packed.
            floatvalue = CSng(nUDCoefCompTemp_F1_C.Value)

            FunBln_Convert_FloatTo4Bytes(floatvalue, Bytes)

            Dim aux1, aux2 As Integer

            ' aux1 holds Bytes(3) and Bytes(2), and aux2 holds Bytes(1) and Bytes(0). Splitting
            ' them again below sends the bytes in the order 3, 2, 1, 0.
            aux1 = Bytes(3) * 256 + Bytes(2)
            aux2 = Bytes(1) * 256 + Bytes(0)

            Dim sCoeff As String = ""

            ' For example, Bytes = {0, 0, 128, 63} gives aux1 = 63*256+128 = 16256 and aux2 = 0,
            ' so sCoeff is Chr(63), Chr(128), Chr(0), Chr(0).
            sCoeff = Chr(aux1 \ 256) + Chr(aux1 Mod 256) + Chr(aux2 \ 256) + Chr(aux2 Mod 256)

            ' The password is split into a high and a low byte with \ and Mod. For example, 1234
            ' gives Chr(4) and Chr(210).
            sCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & Chr(21) & sCoeff


            gAsyncCmmdSend(lLen).Buffer = sCmmd
            gAsyncCmmdSend(lLen).TimeOut = 1000
            ' Each button sets its own CommandIndex. Writes use 1954 to 1956 and 1967 to 1968, and
            ' reads use 1958 to 1966.
            gAsyncCmmdSend(lLen).CommandIndex = 1954
        End If

    End Sub


    ''' <summary>
    ''' Same frame layout as the F1_C write, with command code 22.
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
    ''' Same frame layout as the F1_C write, with command code 23.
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
    ''' Queues a read of coefficient F1_B. The frame is the ID byte, "@", the two password bytes,
    ''' one ASCII command character and two bytes taken from valor.
    ''' </summary>
    Private Sub cmdReadCoefCompTemp_F1_B_Click(sender As System.Object, e As System.EventArgs) Handles cmdReadCoefCompTemp_F1_B.Click
        Dim lLen As Long = 0
        Dim sCmmd As String = ""


        If (gintOnLineStatus And 1) Then
            lLen = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lLen)

            Dim valor As Single = 0
            ' valor is always 0, so both trailing characters are Chr(0) and every read frame ends
            ' with two zero bytes. The read codes run in ASCII order, from ")" (41) for F1_B to
            ' "1" (49) for F2_Media.
            sCmmd = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & ")" & Chr(valor \ 256) & Chr(valor Mod 256)

            gAsyncCmmdSend(lLen).Buffer = sCmmd
            gAsyncCmmdSend(lLen).TimeOut = 1000
            gAsyncCmmdSend(lLen).CommandIndex = 1958
        End If

    End Sub


    ''' <summary>
    ''' Same read frame, with command character "*" (42).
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
    ''' Same read frame, with command character "+" (43).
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
    ''' Same read frame, with command character "," (44).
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
    ''' Same read frame, with command character "-" (45).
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
    ''' Same read frame, with command character "." (46).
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
    ''' Same read frame, with command character "/" (47).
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
    ''' Same read frame, with command character "0" (48).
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
    ''' Same read frame, with command character "1" (49).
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
    ''' Same frame layout as the F1_C write, with command code 24.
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
    ''' Same frame layout as the F1_C write, with command code 25.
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


#Region "Acesso, comandos de calibração e leituras"
    ' Quadro de calibração: ID, "@", senha (2 bytes), código do comando e dados.
    Private Function FunStr_QuadroCalib(ByVal pintCodigo As Integer, ByVal pstrDados As String) As String
        Return Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & Chr(pintCodigo) & pstrDados
    End Function

    Private Function FunStr_Palavra(ByVal pintValor As Integer) As String
        pintValor = pintValor And &HFFFF
        Return Chr(pintValor \ 256) & Chr(pintValor Mod 256)
    End Function

    ' Põe um comando de calibração na fila assíncrona (somente online).
    Private Sub Sub_FilaCalib(ByVal pintCodigo As Integer, ByVal pstrDados As String, ByVal pintComando As Integer)
        If (gintOnLineStatus And enumCommStatus.IsOnline) = 0 Then Exit Sub
        Dim lLen As Long = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lLen)
        gAsyncCmmdSend(lLen).Buffer = FunStr_QuadroCalib(pintCodigo, pstrDados)
        gAsyncCmmdSend(lLen).TimeOut = 1000
        gAsyncCmmdSend(lLen).CommandIndex = pintComando
    End Sub

    ' Lê um valor do equipamento (resposta com um float) e o mostra em ptxtValor.
    Private Function FunBln_LeCalib(ByVal pintCodigo As Integer, ByVal ptxtValor As TextBox) As Boolean
        Dim sngValor As Single = 0
        If (gintOnLineStatus And enumCommStatus.IsOnline) = 0 Then Return False
        If Not FunBln_WMT305_CalibrarFloat(FunStr_QuadroCalib(pintCodigo, FunStr_Palavra(0)), sngValor) Then Return False
        ptxtValor.Text = CStr(sngValor)
        Return True
    End Function

    ' Coeficiente em float: palavra alta e palavra baixa, cada uma com o byte alto primeiro.
    Private Sub Sub_FilaCoefFloat(ByVal pintCodigo As Integer, ByVal psngValor As Single, ByVal pintComando As Integer)
        Dim Bytes As Byte() = Nothing
        FunBln_Convert_FloatTo4Bytes(psngValor, Bytes)
        Call Sub_FilaCalib(pintCodigo, Chr(Bytes(3)) & Chr(Bytes(2)) & Chr(Bytes(1)) & Chr(Bytes(0)), pintComando)
    End Sub

    ' Envia a senha de calibração (liberação dos registros) e libera a tela conforme o nível do login.
    Public Sub cmdSendPasswordCal()
        If (gintOnLineStatus And enumCommStatus.IsOnline) = 0 Then Exit Sub
        Dim passwordString As String = String.Empty
        getPassword(passwordString)
        If Not IsNumeric(passwordString) OrElse CDbl(passwordString) > 32767 OrElse CDbl(passwordString) < 0 Then
            gintSenhaCalibWMT305 = 0
            MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        gintSenhaCalibWMT305 = CInt(passwordString)
        Call Sub_FilaCalib(0, FunStr_Palavra(0) & FunStr_Palavra(0), enumAsyncCommand.CmndCalibCh0FrequencyWMT305)
        Call FunBln_WMT305_SendSenhaCalibrar()
    End Sub

    Private Sub liberarCalibração()
        ' Níveis 1 (interno) e 0 (externo) liberam a calibração; o interno também troca o número serial.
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

    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        If txtUsuario.Text <> "" And txtSenha.Text <> "" Then
            If frmADLogger.verificarCadastro(txtUsuario.Text, txtSenha.Text) Then
                cmdSendPasswordCal()
            End If
        End If
    End Sub

    Private Sub btnADLogger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADLogger.Click
        frmADLogger.ShowDialog()
    End Sub

    ' Ao fechar, registra os valores de AD da calibração no ADLogger.
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Call passDataADLogger()
        Me.Close()
    End Sub

    Private Sub cmdResetCalib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetCalib.Click
        If MsgBox("Os valores de calibração serão reiniciados. Deseja continuar?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        Call Sub_FilaCalib(10, FunStr_Palavra(0), gcstAsyncOLSendCalibWMT305Default)
    End Sub

    Private Sub cmdDefaultCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefaultCal.Click
        Call Sub_FilaCalib(10, FunStr_Palavra(0), gcstAsyncOLSendCalibWMT305Default)
        txtDefaultCalSent.Text = Now.ToString()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call Sub_FilaCalib(15, FunStr_Palavra(0), gcstAsyncOLSendCalibWMT305DefaultModbus)
        txtDefaultModSent.Text = Now.ToString()
    End Sub

    Private Sub cmdEnviarSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarSerial.Click
        Call Sub_FilaCalib(16, FunStr_Palavra(CInt(nUDSerial.Value)), gcstAsyncOLSendWMT305TrocaSerial)
    End Sub

    Private Sub cmdLerSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerSerial.Click
        Call FunBln_LeCalib(54, txtSerial)
    End Sub

    ' Saídas analógicas: zero e span de cada canal, e a leitura dos valores gravados.
    Private Sub cmdCalZeroSaidaAnalog2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalZeroSaidaAnalog2.Click
        Call Sub_FilaCalib(5, FunStr_Palavra(CInt(nUDZeroSaidaAnalog2.Value)), gcstAsyncOLSendCalibWMT305ZeroSaidaAnalog1)
    End Sub

    Private Sub cmdSpamSaidaAnalog1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpamSaidaAnalog1.Click
        Call Sub_FilaCalib(3, FunStr_Palavra(CInt(nUDCalSaidaAnalog1.Value)), gcstAsyncOLSendCalibWMT305SpamSaidaAnalog1)
    End Sub

    Private Sub cmdSpamSaidaAnalog2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpamSaidaAnalog2.Click
        Call Sub_FilaCalib(6, FunStr_Palavra(CInt(nUDCalSaidaAnalog2.Value)), gcstAsyncOLSendCalibWMT305SpamSaidaAnalog1)
    End Sub

    Private Sub cmdLerSaidaAnalogica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerZeroSaidaAnalogica1.Click, cmdLerSpanSaidaAnalogica1.Click, cmdLerZeroSaidaAnalogica2.Click, cmdLerSpanSaidaAnalogica2.Click
        If sender Is cmdLerZeroSaidaAnalogica1 Then
            Call FunBln_LeCalib(50, txtLerZeroSaidaAnalogica1)
        ElseIf sender Is cmdLerSpanSaidaAnalogica1 Then
            Call FunBln_LeCalib(51, txtLerSpanSaidaAnalogica1)
        ElseIf sender Is cmdLerZeroSaidaAnalogica2 Then
            Call FunBln_LeCalib(52, txtLerZeroSaidaAnalogica2)
        Else
            Call FunBln_LeCalib(53, txtLerSpanSaidaAnalogica2)
        End If
    End Sub

    ' PT100: span a 700 mV; o valor de AD volta no campo ao lado (zero no cmdZero_Click).
    Private Sub cmdSpanPT100_620mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanPT100_620mV.Click
        Dim sngAD As Single = 0
        If (gintOnLineStatus And enumCommStatus.IsOnline) = 0 Then Exit Sub
        If FunBln_WMT305_CalibrarFloat(FunStr_QuadroCalib(9, FunStr_Palavra(0)), sngAD) Then
            txtSpanPT100_AD700mV.Text = CStr(sngAD)
        End If
    End Sub

    ' Ar: set point e frequência.
    Private Sub cmdSetPointAr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetPointAr.Click
        Call Sub_FilaCalib(17, FunStr_Palavra(CInt(nUDSetPointAr.Value)), gcstAsyncOLSendCalibWMT305SetPointAr)
    End Sub

    Private Sub cmdLerSetPointAr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerSetPointAr.Click
        Call FunBln_LeCalib(55, txtLerSetPointAr)
    End Sub

    Private Sub cmdFreqAr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFreqAr.Click
        Call Sub_FilaCalib(18, FunStr_Palavra(CInt(nUDFreqAr.Value)), gcstAsyncOLSendCalibWMT305FreqAr)
    End Sub

    Private Sub cmdLerFreqAr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerFreqAr.Click
        Call FunBln_LeCalib(56, txtLerFreqAr)
    End Sub

    ' Compensação de temperatura manual: temperatura de referência e coeficiente.
    Private Sub cmdSendTempReferencia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendTempReferencia.Click
        Call Sub_FilaCoefFloat(29, CSng(nUDSendTempRef.Value), gcstAsyncOLSendWriteTempCompen)
    End Sub

    Private Sub cmdReadTempRef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadTempRef.Click
        Call FunBln_LeCalib(57, txtTempReadRef)
    End Sub

    Private Sub cmdWriteCoefCompTemp_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWriteCoefCompTemp_1.Click
        Call Sub_FilaCoefFloat(30, CSng(nUDCoefCompTemp_1.Value), gcstAsyncOLSendWriteCoefCompTemp_1)
    End Sub

    Private Sub cmdReadCoefCompTemp_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadCoefCompTemp_1.Click
        Call FunBln_LeCalib(58, txtCoefCompTemp_1)
    End Sub

    ' Coeficientes da compensação automática, curva 2 (C, D e média); A e B estão acima.
    Private Sub cmdWriteCoefCompTemp_F2_C_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWriteCoefCompTemp_F2_C.Click
        Call Sub_FilaCoefFloat(26, CSng(nUDCoefCompTemp_F2_C.Value), gcstAsyncOLSendWriteCoefCompTemp_F2_C)
    End Sub

    Private Sub cmdWriteCoefCompTemp_F2_D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWriteCoefCompTemp_F2_D.Click
        Call Sub_FilaCoefFloat(27, CSng(nUDCoefCompTemp_F2_D.Value), gcstAsyncOLSendWriteCoefCompTemp_F2_D)
    End Sub

    Private Sub cmdWriteCoefCompTemp_F2_Media_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWriteCoefCompTemp_F2_Media.Click
        Call Sub_FilaCoefFloat(28, CSng(nUDCoefCompTemp_F2_Media.Value), gcstAsyncOLSendWriteCoefCompTemp_F2_Media)
    End Sub

    ' Todos os coeficientes (curvas 1 e 2): os botões individuais, em sequência.
    Public Sub cmdLerTodosCoefTemp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerTodosCoefTemp.Click
        cmdReadCoefCompTemp_F1_A.PerformClick() : cmdReadCoefCompTemp_F1_B.PerformClick() : cmdReadCoefCompTemp_F1_C.PerformClick()
        cmdReadCoefCompTemp_F1_D.PerformClick() : cmdReadCoefCompTemp_F1_Media.PerformClick()
        cmdReadCoefCompTemp_F2_A.PerformClick() : cmdReadCoefCompTemp_F2_B.PerformClick() : cmdReadCoefCompTemp_F2_C.PerformClick()
        cmdReadCoefCompTemp_F2_D.PerformClick() : cmdReadCoefCompTemp_F2_Media.PerformClick()
    End Sub

    Private Sub cmdEscreverTodosCoefTemp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEscreverTodosCoefTemp.Click
        cmdWriteCoefCompTemp_F1_A.PerformClick() : cmdWriteCoefCompTemp_F1_B.PerformClick() : cmdWriteCoefCompTemp_F1_C.PerformClick()
        cmdWriteCoefCompTemp_F1_D.PerformClick() : cmdWriteCoefCompTemp_F1_Media.PerformClick()
        cmdWriteCoefCompTemp_F2_A.PerformClick() : cmdWriteCoefCompTemp_F2_B.PerformClick() : cmdWriteCoefCompTemp_F2_C.PerformClick()
        cmdWriteCoefCompTemp_F2_D.PerformClick() : cmdWriteCoefCompTemp_F2_Media.PerformClick()
    End Sub

    ' Relógio: hora do PC nos campos de envio, e leitura do relógio do equipamento.
    Private Sub cmdRelogioPC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRelogioPC.Click
        dtpDataRelogioPC.Value = Now
        dtpTimeRelogioPC.Value = Now
    End Sub

    Private Sub cmdLerDataHora_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerDataHora.Click
        If MGE_CheckIsFormOpened("frmWMT305_Config") AndAlso frmWMT305_Config.func_LerDataHora() Then
            lblDataHora.Text = frmWMT305_Config.lblDataHora.Text
        Else
            MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Exclamation)
        End If
    End Sub

    ' Arquivos: o de calibração (aba Arquivo) e o de compensação de temperatura.
    Private Sub cmdAbrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbrir.Click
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
            dlg.Filter = "Log (*.Log)|*.Log|Todos (*.*)|*.*"
            If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
            txtArqCompTemp.Text = dlg.FileName
            lblArqDataCompTemp.Text = System.IO.File.GetLastWriteTime(dlg.FileName).ToShortDateString()
            lblArqHorarioCompTemp.Text = System.IO.File.GetLastWriteTime(dlg.FileName).ToShortTimeString()
        End Using
    End Sub
#End Region

End Class
