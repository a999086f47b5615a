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


#Region "Acesso, leituras e arquivos"
    ' Senha de calibração (liberação dos registros), como no WBT306: ID, "@", a senha em dois bytes e
    ' cinco bytes nulos. FunBln_WMT305_SendSenhaCalibrar envia da fila e libera a tela.
    Public Sub cmdSendPasswordCal()
        Dim lngTam As Long = 0
        If (gintOnLineStatus And enumCommStatus.IsOnline) = 0 Then Exit Sub
        Dim passwordString As String = String.Empty
        getPassword(passwordString)
        If Not IsNumeric(passwordString) OrElse CDbl(passwordString) > 32767 OrElse CDbl(passwordString) < 0 Then
            gintSenhaCalibWMT305 = 0
            MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        gintSenhaCalibWMT305 = CInt(passwordString)
        lngTam = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lngTam)
        gAsyncCmmdSend(lngTam).Buffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & _
                                        vbNullChar & vbNullChar & vbNullChar & vbNullChar & vbNullChar
        gAsyncCmmdSend(lngTam).TimeOut = 1000
        gAsyncCmmdSend(lngTam).CommandIndex = enumAsyncCommand.CmndCalibCh0FrequencyWMT305
    End Sub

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

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Me.Close()
    End Sub

    ' Compensação manual: a temperatura e o coeficiente lidos com os códigos que a tela do data log
    ' usa para as mesmas grandezas ("7" e "6").
    Private Sub cmdReadTempRef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadTempRef.Click
        Call Sub_FilaLeituraCalib("7", gcstAsyncOLSendReadTempCompen)
    End Sub

    Private Sub cmdReadCoefCompTemp_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadCoefCompTemp_1.Click
        Call Sub_FilaLeituraCalib("6", gcstAsyncOLSendReadCoefCompTemp_1)
    End Sub

    Private Sub Sub_FilaLeituraCalib(ByVal pstrCodigo As String, ByVal pintComando As Integer)
        Dim lLen As Long = 0
        If (gintOnLineStatus And 1) = 0 Then Exit Sub
        lLen = UBound(gAsyncCmmdSend) + 1
        ReDim Preserve gAsyncCmmdSend(lLen)
        gAsyncCmmdSend(lLen).Buffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & pstrCodigo & Chr(0) & Chr(0)
        gAsyncCmmdSend(lLen).TimeOut = 1000
        gAsyncCmmdSend(lLen).CommandIndex = pintComando
    End Sub

    ' Valor lido por um comando da fila (o executor da fila o chama): uma palavra para as frequências
    ' RF, um float (bytes 6 a 9) para a compensação de temperatura. Lidos a pedido do data log
    ' (gblnComeFromWMT305DataLogger), os coeficientes A a D vão também para a linha do número de série
    ' do equipamento na tabela _TEMPCOMPV2, que a compensação do data log usa.
    Public Sub Sub_MostraLeituraWMT305(ByVal pintCommandIndex As Integer, ByVal pstrBuffer As String)
        Dim intValor As Integer = 0
        Dim intValorAD As Integer = 0
        Dim sngValor As Single = 0
        Dim txtCoef() As TextBox = {txtCoefCompTemp_F1_A, txtCoefCompTemp_F1_B, txtCoefCompTemp_F1_C, txtCoefCompTemp_F1_D, txtCoefCompTemp_F1_Media, _
                                    txtCoefCompTemp_F2_A, txtCoefCompTemp_F2_B, txtCoefCompTemp_F2_C, txtCoefCompTemp_F2_D, txtCoefCompTemp_F2_Media}
        Dim strCoef() As String = {"F1_A", "F1_B", "F1_C", "F1_D", "", "F2_A", "F2_B", "F2_C", "F2_D", ""}

        Select Case pintCommandIndex
            Case gcstAsyncOLSendReadFreqDef_RF1, gcstAsyncOLSendReadFreqDef_RF2, gcstAsyncOLSendReadFreqAten_RF1, gcstAsyncOLSendReadFreqAten_RF2
                If Not FunBln_WMT305_Calibrar(pstrBuffer, intValor, intValorAD) Then Exit Sub
                Select Case pintCommandIndex
                    Case gcstAsyncOLSendReadFreqDef_RF1 : txt_Ler_Def_RF1.Text = CStr(intValor)
                    Case gcstAsyncOLSendReadFreqDef_RF2 : txt_Ler_Def_RF2.Text = CStr(intValor)
                    Case gcstAsyncOLSendReadFreqAten_RF1 : txt_Ler_Aten_RF1.Text = CStr(intValor)
                    Case Else : txt_Ler_Aten_RF2.Text = CStr(intValor)
                End Select
            Case gcstAsyncOLSendReadTempCompen, gcstAsyncOLSendReadCoefCompTemp_1
                If Not FunBln_WMT305_CalibrarFloat(pstrBuffer, sngValor) Then Exit Sub
                If pintCommandIndex = gcstAsyncOLSendReadTempCompen Then txtTempReadRef.Text = CStr(sngValor) Else txtCoefCompTemp_1.Text = CStr(sngValor)
            Case gcstAsyncOLSendReadTempCompenDATALOGGER, gcstAsyncOLSendReadCoefCompTempDATALOGGER
                ' Pedidas pela tela do data log (cmdLoginCompTemp): temperatura e coeficiente da compensação.
                If Not FunBln_WMT305_CalibrarFloat(pstrBuffer, sngValor) Then Exit Sub
                If pintCommandIndex = gcstAsyncOLSendReadTempCompenDATALOGGER Then
                    frmWMT305_DataLog.txtCompTemp.Text = CStr(sngValor)
                ElseIf sngValor >= frmWMT305_DataLog.nUDCoefComp.Minimum And sngValor <= frmWMT305_DataLog.nUDCoefComp.Maximum Then
                    frmWMT305_DataLog.nUDCoefComp.Value = CDec(sngValor)
                End If
            Case gcstAsyncOLSendReadCoefCompTemp_F1_A To gcstAsyncOLSendReadCoefCompTemp_F2_Media
                If Not FunBln_WMT305_CalibrarFloat(pstrBuffer, sngValor) Then Exit Sub
                Dim intCoef As Integer = pintCommandIndex - gcstAsyncOLSendReadCoefCompTemp_F1_A
                txtCoef(intCoef).Text = CStr(sngValor)
                If gblnComeFromWMT305DataLogger And strCoef(intCoef) <> "" Then
                    Call Sub_GravaCoefTEMPCOMPV2("COEFTEMP_" & strCoef(intCoef), sngValor)
                End If
        End Select
    End Sub

    Private Sub Sub_GravaCoefTEMPCOMPV2(ByVal pstrCampo As String, ByVal psngValor As Single)
        Dim intIDEqui As Integer = 0
        Dim strNomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)
        Dim qdfQuery As DAO.QueryDef = gdbTrab.CreateQueryDef("", "PARAMETERS pSerial Long; SELECT * FROM [" & strNomeEqui & "_TEMPCOMPV2] WHERE SERIAL_NUMBER = pSerial ;")
        qdfQuery.Parameters("pSerial").Value = gtypCmdLook.intSerialNumber
        Dim rsCoef As DAO.Recordset = qdfQuery.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenDynaset)
        If rsCoef.EOF Then
            rsCoef.AddNew()
            rsCoef.Fields("SERIAL_NUMBER").Value = gtypCmdLook.intSerialNumber
        Else
            rsCoef.Edit()
        End If
        rsCoef.Fields(pstrCampo).Value = psngValor
        rsCoef.Update()
        rsCoef.Close()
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
        cmdWriteCoefCompTemp_F2_A.PerformClick() : cmdWriteCoefCompTemp_F2_B.PerformClick()
    End Sub

    ' Relógio: hora do PC nos campos de envio.
    Private Sub cmdRelogioPC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRelogioPC.Click
        dtpDataRelogioPC.Value = Now
        dtpTimeRelogioPC.Value = Now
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
