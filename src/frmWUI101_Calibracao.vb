' Runs a calibration screen for a device. Button handlers and cmdSendPasswordCal append framed
' commands to the shared gAsyncCmmdSend queue, but only while bit 0 of gintOnLineStatus is set.
' FunBln_WUI101_SendSenhaCalibrar exchanges queued 808 entries, sets bit 3 and calls
' liberarCalibração, which rebuilds the tabs according to frmADLogger.loggedLevel.
' FunBln_WUI101_CalibrarZero and FunBln_WUI101_CalibrarZero4mA read values through
' FunBln_WUI101_CalibrarFloat, then range-check them and colour text boxes. SubAtualizaValorCalib
' does the same for values passed in, and passDataADLogger logs the twelve readings after a
' successful FunBln_WUI101_Calibrar.
Option Compare Text
Option Strict Off
Option Explicit On
Imports System.Math
Imports System.Threading
Imports System.Windows.Forms


Partial Public Class frmWUI101_Calibracao

    ''' <summary>
    ''' Runs whenever the form closes, including through cmdOk_Click. It undoes the two pieces of
    ''' shared state this form touches: the calibration menu entry on frmMain and bit 3 of
    ''' gintOnLineStatus.
    ''' </summary>
    Private Sub frmWUI101_Calibracao_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Hands frmMain.MnuCalibracao back to frmMain.sub_AjustaMenuToolBar with True as the last
        ' argument, so the main window can adjust its menu and toolbar for the closed screen.
        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuCalibracao, Nothing, True)

        ' The mask clears only bit 3 (&H8), the bit set by FunBln_WUI101_SendSenhaCalibrar after
        ' the password is accepted, and keeps every other bit. For example, &H0F becomes &H07 and
        ' &H09 becomes &H01, so bit 0, which the button handlers test, is left unchanged.
        gintOnLineStatus = gintOnLineStatus And &HFFFFFFF7
    End Sub

    ''' <summary>
    ''' Save and reset start disabled. Only liberarCalibração enables them, and it runs after the
    ''' device has accepted the password and the logged level is 0 or 1.
    ''' </summary>
    Private Sub frmWUI101_Calibracao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmdSalvar.Enabled = False
        cmdResetCalib.Enabled = False
        ' The serial is sent as two bytes, so it cannot exceed 65535.
        nUDSerial.Maximum = 65535
        ' Fixes the window at 816 by 613 pixels whatever size the designer gave it.
        Me.Size = New System.Drawing.Size(816, 613)

        ' Both default-send boxes start in the error colour. Nothing in this form changes that
        ' colour later.
        txtDefaultCalSent.BackColor = DefColorError
        txtDefaultModSent.BackColor = DefColorError

        ' The caption is the fixed prefix followed by gstrEquip, so it changes with whichever
        ' equipment name that global holds when the form loads.
        Me.Text = "Calibração " & gstrEquip
    End Sub

    ''' <summary>
    ''' Makes one request and reply with pstrBuffer and turns bytes 5 to 8 of the reply into
    ''' psngValue through FunBln_Convert_4BytesToFloat. It returns True only when a reply of more
    ''' than two characters passes MCO_funbool_ComparaCRC and its second byte is not 192. Every
    ''' other outcome returns False after closing frmPrgBar, hiding the status panel and clearing
    ''' the wait cursor. The zero routines call it once per reading, so each reading gets its own
    ''' progress window.
    ''' </summary>
    Public Function FunBln_WUI101_CalibrarFloat(ByVal pstrBuffer As String, ByRef psngValue As Single, Optional ByVal pintTimeOut As Integer = 2000) As Boolean

        Dim bln1mTimer As Boolean
        Dim bytAux As Byte
        Dim intCount As Integer
        Dim bytValor(3) As Byte
        Dim strRec As String
        Dim strRespCMD_Prev As String

        Dim strCod As String
        Dim strRxSts As String
        Dim strCMDIndex As String

        bln1mTimer = False

        ' Presetting False means every early Exit Function below reports failure without setting
        ' the result again.
        FunBln_WUI101_CalibrarFloat = False

        System.Windows.Forms.Application.UseWaitCursor = True

        ' From here on, any runtime error jumps to L0, including one raised inside the exchange or
        ' conversion calls. L0 tears down the progress UI and returns False.
        On Error GoTo L0

        ' The progress form is opened here. Each exit path below, including L0, closes it again.
        frmPrgBar.Show()
        sub_EnableImg(True)

        Dim s_Counter As Long
        Dim n_DelayPrg_ms As Short
        Dim n_PacoteEnviado As Integer

        With frmPrgBar
            .imgRXOff.BringToFront()
        End With

        ' A one-step progress setup. Maximum is 1 and s_Counter is raised to 1 at once, so the bar
        ' reads full before the exchange starts.
        sub_SettingPartProg(1, 1)

        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1

        frmMain.sbStatusBar_Panel3.Visible = True
        s_Counter = 0

        sub_RxTxImg(False)
        s_Counter += 1
        sub_UpdatePrgBar(s_Counter, False)
        frmMain.sbStatusBar_Panel3.Value = s_Counter

        ' n_DelayPrg_ms ends at 9 and is passed to the exchange call. The earlier zero assignments
        ' have no effect on that value.
        n_DelayPrg_ms = 0
        n_PacoteEnviado = 0
        n_DelayPrg_ms = 9

        strRec = ""

        ' The loop runs once, with bytAux = 1 passed as the attempt number, so there is no retry.
        ' Exit For is the only way to reach the success block after the loop.
        For bytAux = 1 To 1
            ' When the exchange call itself fails, the method returns False without showing a
            ' message. Callers such as FunBln_WUI101_CalibrarZero then leave that reading's box
            ' empty.
            If Not MCO_FunboolEnvRecDado(bytAux, pstrBuffer, strRec, n_DelayPrg_ms, False, pintTimeOut) Then
                frmPrgBar.Close()
                System.Windows.Forms.Application.UseWaitCursor = False

                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

            ' Pumps the message queue only when gbytTipoConexao is below 2, letting the window
            ' repaint during a wait on those connection types.
            If gbytTipoConexao < 2 Then
                System.Windows.Forms.Application.DoEvents()
            End If

            ' The reply in strRec goes through MCO_Sub_GeraCRC_TCP_Com first and is then checked
            ' by MCO_funbool_ComparaCRC. The two calls have to stay in this order.
            Call MCO_Sub_GeraCRC_TCP_Com(strRec)

            ' A reply of two characters or fewer skips decoding and falls through to the "no
            ' response" message below.
            If Len(strRec) > 2 Then
                If MCO_funbool_ComparaCRC(strRec) = True Then   'Testa se CRC recebido é igual ao CRC Calculado

                    ' Byte 2 of the reply equal to 192 (&HC0) is handled as a refusal: the method
                    ' returns False with no message. Any other value there is treated as carrying
                    ' data.
                    If Asc(Mid(strRec, 2, 1)) <> 192 Then

                        ' The four bytes are stored in reverse order: reply character 5 goes into
                        ' bytValor(3) and character 8 into bytValor(0). A reply whose bytes 5 to 8
                        ' are A, B, C, D therefore yields bytValor = {D, C, B, A} for the
                        ' converter.
                        bytValor(3) = Asc(Mid(strRec, 5, 1))
                        bytValor(2) = Asc(Mid(strRec, 6, 1))
                        bytValor(1) = Asc(Mid(strRec, 7, 1))
                        bytValor(0) = Asc(Mid(strRec, 8, 1))

                        Call FunBln_Convert_4BytesToFloat(bytValor, psngValue)
                        Exit For

                    ElseIf Asc(Mid(strRec, 2, 1)) = 192 Then

                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Else
                    ' A reply that is long enough but fails the CRC comparison shows the checksum
                    ' message and returns False.
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information) 'Checksum ou CodOp solicitado não é equivalente ao recebido
                    System.Windows.Forms.Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If

            ' This line is reached only when no branch above exited, which means the reply was too
            ' short. bytAux is 1 at this point, so the condition always holds and the message is
            ' shown.
            If bytAux > 0 Then
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information) 'Não existe resposta do cmd solicitado
                System.Windows.Forms.Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
        Next

        ' The success path, reached only through Exit For after psngValue has been filled.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_WUI101_CalibrarFloat = True

        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function

' Error target for On Error. It repeats the UI teardown and forces False, and it does not report
' the error.
L0:

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        System.Windows.Forms.Application.UseWaitCursor = False
        FunBln_WUI101_CalibrarFloat = False


    End Function

    ''' <summary>
    ''' After the designer setup, the form becomes an MDI child of frmMain, and frmMain is shown so
    ''' the child has a visible container.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        Me.MdiParent = frmMain
        frmMain.Show()

    End Sub

    ''' <summary>
    ''' Scans every slot of gAsyncCmmdSend for entries with CommandIndex 808, as queued by
    ''' cmdSendPasswordCal. Each match is sent with up to gbytNumRetrans + 1 attempts, and an
    ''' accepted reply sets bit 3 of gintOnLineStatus and calls liberarCalibração. The result is
    ''' reset to False for each matching entry, so it reflects the last 808 entry processed. When no
    ''' 808 entry exists it returns False and the screen is left as it was. The method does not
    ''' remove entries from the queue.
    ''' </summary>
    Public Function FunBln_WUI101_SendSenhaCalibrar() As Boolean

        Dim bln1mTimer As Boolean
        Dim bytAux As Integer
        Dim intCount As Integer
        Dim strRec As String
        Dim strRespCMD_Prev As String
        Dim stCod As String
        Dim ind1 As Integer
        Dim I As Integer
        Dim J As Integer
        Dim K As Integer
        Dim strRecQuery As String
        Dim strVariVal As String
        Dim strRxSts As String
        Dim strCMDIndex As String
        Dim strPassword As String
        Dim strBuffer As String
        Dim intTimeOut As Integer
        Dim NumPart As Integer
        Dim FimLin As String

        bln1mTimer = False

        On Error GoTo L0

        FunBln_WUI101_SendSenhaCalibrar = False

        For i = 0 To UBound(gAsyncCmmdSend)
            'Sends command(decimal) if presentes in the Communication Structure

            If gAsyncCmmdSend(i).CommandIndex = 808 Then 'Command(808 or 0x328)
                ' Resets the result and locks save and reset for each password entry, so a refused
                ' or failed exchange leaves them disabled.
                FunBln_WUI101_SendSenhaCalibrar = False

                cmdSalvar.Enabled = False
                cmdResetCalib.Enabled = False

                ' The calibration group stays hidden from here on. Only liberarCalibração shows it
                ' again, and only for logged levels 0 and 1.
                System.Windows.Forms.Application.UseWaitCursor = True
                'Hide Calibration Screen
                gbCalibracao.Visible = False

                System.Windows.Forms.Application.UseWaitCursor = True

                frmMain.tmrOnLineComm.Enabled = False

                frmPrgBar.Show()
                sub_EnableImg(True)

                Dim s_Counter As Long
                Dim n_DelayPrg_ms As Short
                Dim n_PacoteEnviado As Integer

                With frmPrgBar
                    .imgRXOff.BringToFront()
                End With

                sub_SettingPartProg(1, 1)

                frmMain.sbStatusBar_Panel3.Minimum = 0
                frmMain.sbStatusBar_Panel3.Maximum = 1

                frmMain.sbStatusBar_Panel3.Visible = True
                s_Counter = 0

                sub_RxTxImg(False)
                s_Counter += 1
                sub_UpdatePrgBar(s_Counter, False)
                frmMain.sbStatusBar_Panel3.Value = s_Counter

                strBuffer = Nothing
                ' Sends the stored frame exactly as cmdSendPasswordCal built it: ID, "@", the two
                ' password bytes and three zero bytes.
                strBuffer = gAsyncCmmdSend(i).Buffer

                n_DelayPrg_ms = 0
                n_PacoteEnviado = 0
                n_DelayPrg_ms = 9

                strRec = ""
                ' The attempt count is one more than gbytNumRetrans. For example, gbytNumRetrans =
                ' 2 gives attempts 1, 2 and 3, while 0 gives a single attempt.
                For bytAux = 1 To gbytNumRetrans + 1
                    ' A failure of the exchange call ends the method at once with the
                    ' communication-failure message. Only a short reply or a CRC mismatch leads to
                    ' another attempt.
                    If Not MCO_FunboolEnvRecDado(bytAux, strBuffer, strRec, n_DelayPrg_ms) Then
                        MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage)) 'Equipment not responding. Communication failure

                        frmPrgBar.Close()
                        System.Windows.Forms.Application.UseWaitCursor = False

                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If

                    If gbytTipoConexao < 2 Then
                        System.Windows.Forms.Application.DoEvents()
                    End If

                    Call MCO_Sub_GeraCRC_TCP_Com(strRec)

                    If Len(strRec) > 2 Then
                        ' A CRC mismatch shows no message here. It falls through to the
                        ' attempt-limit check and, if attempts remain, the loop sends again.
                        If MCO_funbool_ComparaCRC(strRec) = True Then   'Testa se CRC recebido é igual ao CRC Calculado  
                            ' Any second reply byte other than 192 counts as acceptance and leaves
                            ' the retry loop.
                            If Asc(Mid(strRec, 2, 1)) <> 192 Then

                                Exit For

                            ElseIf Asc(Mid(strRec, 2, 1)) = 192 Then
                                ' On refusal the message ends with the numeric value of reply byte
                                ' 3. For example, a byte of Chr(5) appends " 5".
                                MsgBox(GetStrings(104 + gintLanguage) & " " & CType(Asc(Mid(strRec, 3, 1)), String) & "", MsgBoxStyle.Information) 'Senha recebida pelo equipamento inválida ou diferente da esperada
                                System.Windows.Forms.Application.UseWaitCursor = False
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                Exit Function
                            End If
                        End If
                    End If

                    ' After the final attempt, with bytAux = gbytNumRetrans + 1, the method gives
                    ' up silently and returns False.
                    If bytAux > gbytNumRetrans Then
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Next

                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False


                FunBln_WUI101_SendSenhaCalibrar = True

                ' Bit 3 records that calibration access was granted. FormClosed clears it again.
                gintOnLineStatus = gintOnLineStatus Or &H8

                ' Unlocks the screen only after the result and the status bit are set, so the tab
                ' layout follows a confirmed password.
                liberarCalibração()

                System.Windows.Forms.Application.UseWaitCursor = False

            End If
        Next

        Exit Function
' The error target clears the progress UI and the wait cursor. The result keeps whatever value it
' had when the error was raised.
L0:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False

        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function
    End Function

    ''' <summary>
    ''' Makes one request and reply, like FunBln_WUI101_CalibrarFloat, but decodes two 16-bit
    ''' big-endian numbers. Bytes 6 and 7 go into pintBufferIn and bytes 8 and 9 into
    ''' pintBufferInAD. The failure paths match those of the float routine. After a success, and
    ''' only when strADLogDBPath is not empty, it calls passDataADLogger.
    ''' </summary>
    Public Function FunBln_WUI101_Calibrar(ByVal pstrBuffer As String, ByRef pintBufferIn As Integer, ByRef pintBufferInAD As Integer, Optional ByVal pintTimeOut As Integer = 2000) As Boolean

        Dim bln1mTimer As Boolean
        Dim bytAux As Byte
        Dim intCount As Integer
        Dim strRec As String
        Dim strRespCMD_Prev As String

        Dim strCod As String
        Dim strRxSts As String
        Dim strCMDIndex As String

        bln1mTimer = False

        FunBln_WUI101_Calibrar = False

        System.Windows.Forms.Application.UseWaitCursor = True

        On Error GoTo L0


        frmPrgBar.Show()
        sub_EnableImg(True)

        Dim s_Counter As Long
        Dim n_DelayPrg_ms As Short
        Dim n_PacoteEnviado As Integer

        With frmPrgBar
            .imgRXOff.BringToFront()
        End With

        sub_SettingPartProg(1, 1)

        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1

        frmMain.sbStatusBar_Panel3.Visible = True
        s_Counter = 0

        sub_RxTxImg(False)
        s_Counter += 1
        sub_UpdatePrgBar(s_Counter, False)
        frmMain.sbStatusBar_Panel3.Value = s_Counter

        n_DelayPrg_ms = 0
        n_PacoteEnviado = 0
        n_DelayPrg_ms = 9

        strRec = ""

        For bytAux = 1 To 1
            ' A failed exchange returns False silently, as in the float routine. The one attempt
            ' is passed pintTimeOut, whose default is 2000.
            If Not MCO_FunboolEnvRecDado(bytAux, pstrBuffer, strRec, n_DelayPrg_ms, False, pintTimeOut) Then
                frmPrgBar.Close()
                System.Windows.Forms.Application.UseWaitCursor = False

                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

            Call MCO_Sub_GeraCRC_TCP_Com(strRec)

            If Len(strRec) > 2 Then
                If MCO_funbool_ComparaCRC(strRec) = True Then   'Testa se CRC recebido é igual ao CRC Calculado

                    If Asc(Mid(strRec, 2, 1)) <> 192 Then

                        ' High byte times 256 plus low byte. For example, bytes 6 and 7 of Chr(3)
                        ' and Chr(232) give 3 * 256 + 232 = 1000. Each value stays between 0 and
                        ' 65535 and is never negative.
                        pintBufferIn = Asc(Mid(strRec, 6, 1)) * 256 + Asc(Mid(strRec, 7, 1))
                        pintBufferInAD = Asc(Mid(strRec, 8, 1)) * 256 + Asc(Mid(strRec, 9, 1))
                        Exit For

                    ElseIf Asc(Mid(strRec, 2, 1)) = 192 Then

                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Else
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information) 'Checksum ou CodOp solicitado não é equivalente ao recebido
                    System.Windows.Forms.Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If

            If bytAux > 0 Then
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information) 'Não existe resposta do cmd solicitado
                System.Windows.Forms.Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
        Next

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_WUI101_Calibrar = True

        System.Windows.Forms.Application.UseWaitCursor = False

        ' Logging happens after the result is already True. passDataADLogger still runs under this
        ' method's On Error, though, so an exception inside it jumps to L0 and turns the result
        ' back to False.
        If strADLogDBPath <> "" Then
            passDataADLogger()
        End If


        Exit Function

L0:

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        System.Windows.Forms.Application.UseWaitCursor = False
        FunBln_WUI101_Calibrar = False

    End Function

    ''' <summary>
    ''' Logs one calibration record through frmADLogger.WUI101_ADLog, and only when all twelve
    ''' reading boxes hold text. The operator picks Yes (status 1), No (status 0) or Cancel (nothing
    ''' logged). The equipment tag is "VERDE" only when all twelve boxes show DefColorOK, and
    ''' "VERMELHO" otherwise. The record also carries the serial from nUDSerial, the firmware
    ''' version text and the application version.
    ''' </summary>
    Private Sub passDataADLogger()
        Dim equi_tag As String
        Dim tensao_0V As Integer
        Dim tensao_5V As Integer
        Dim tensao_100mV As Integer
        Dim corrente_0mA As Integer
        Dim corrente_4mA As Integer
        Dim span_10V As Integer
        Dim span_5V As Integer
        Dim span_44mV As Integer
        Dim span_corrente_20mA As Integer
        Dim span_SAna_Corrente As Integer
        Dim Zero_PT100 As Integer
        Dim Span_PT100 As Integer
        Dim Sts As Integer
        Dim resultado As DialogResult

        ' The twelve boxes checked here are the same twelve converted below.
        ' txtZeroPT100AD_C1_Linha is neither required nor logged. Clearing any box, for example
        ' through cmdResetCalib, makes this method do nothing.
        If txtZero10V.Text <> "" And txtZero5V.Text <> "" And txtZero100mV.Text <> "" And txtZeroCurr0mA.Text <> "" And txtZeroCurr4mA.Text() <> "" And _
           txtSpanAD10V.Text <> "" And txtSpanAD5V.Text <> "" And txtSpanAD44mV.Text <> "" And txtSpanCorrenteAD_20mA_C1.Text <> "" And _
           txtSpanAD88mV.Text <> "" And txtZeroPT100AD_C1.Text <> "" And txtSpanPT100_AD700mV.Text <> "" Then
            resultado = MessageBox.Show("A calibração foi concluída com sucesso?" & vbNewLine & vbNewLine & _
                              "Sim, os valores de AD estão corretos e o equipamento foi calibrado." & vbNewLine & _
                              "Não, os valores de AD estão irregulares, o equipamento apresenta problemas." & vbNewLine & _
                              "Cancelar, algo ainda deve ser feito ou o número serial está incorreto," & vbNewLine & _
                              "não registrar valores ainda.", "Atenção", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            ' Cancel leaves before any conversion or logging, so the operator can change the
            ' serial and save again later.
            If resultado = Windows.Forms.DialogResult.Yes Then
                Sts = 1
            ElseIf resultado = Windows.Forms.DialogResult.No Then
                Sts = 0
            ElseIf resultado = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            ' The tag depends only on the colours that the range checks set, not on the operator's
            ' answer, so a record can have status 1 with the tag "VERMELHO".
            If txtZero10V.BackColor = DefColorOK And txtZero5V.BackColor = DefColorOK And txtZero100mV.BackColor = DefColorOK And txtZeroCurr0mA.BackColor = DefColorOK And txtZeroCurr4mA.BackColor() = DefColorOK And _
               txtSpanAD10V.BackColor = DefColorOK And txtSpanAD5V.BackColor = DefColorOK And txtSpanAD44mV.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C1.BackColor = DefColorOK And txtSpanAD88mV.BackColor = DefColorOK And _
               txtZeroPT100AD_C1.BackColor = DefColorOK And txtSpanPT100_AD700mV.BackColor = DefColorOK Then
                equi_tag = "VERDE"
            Else
                equi_tag = "VERMELHO"
            End If

            ' CType parses each text as an Integer. A text that cannot be converted raises an
            ' exception, which goes to the caller's On Error handler.
            tensao_0V = CType(txtZero10V.Text, Integer)
            tensao_5V = CType(txtZero5V.Text, Integer)
            tensao_100mV = CType(txtZero100mV.Text, Integer)
            corrente_0mA = CType(txtZeroCurr0mA.Text, Integer)
            corrente_4mA = CType(txtZeroCurr4mA.Text, Integer)
            span_10V = CType(txtSpanAD10V.Text, Integer)
            span_5V = CType(txtSpanAD5V.Text, Integer)
            span_44mV = CType(txtSpanAD44mV.Text, Integer)
            span_corrente_20mA = CType(txtSpanCorrenteAD_20mA_C1.Text, Integer)
            span_SAna_Corrente = CType(txtSpanAD88mV.Text, Integer)
            Zero_PT100 = CType(txtZeroPT100AD_C1.Text, Integer)
            Span_PT100 = CType(txtSpanPT100_AD700mV.Text, Integer)

            Dim FWVersion As Integer
            Dim MainFWversion As Integer
            Dim SecondFWversion As Integer
            Dim Fw_ver As String

            FWVersion = 0
            MainFWversion = 0
            SecondFWversion = 0
            Fw_ver = ""

            ' Fw_ver is filled only when FunGetFirmwareVersion returns False. For example, 1, 2
            ' and 3 give "1.2.3". A True return leaves Fw_ver empty.
            If FunGetFirmwareVersion(FWVersion, MainFWversion, SecondFWversion) = False Then
                Fw_ver = CType(FWVersion, String) & "." & CType(MainFWversion, String) & "." & CType(SecondFWversion, String)
            Else
                Fw_ver = ""
            End If

            Dim SW_App_Ver As String
            SW_App_Ver = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision


            ' Converting the serial to Integer cannot overflow, because nUDSerial is capped at
            ' 65535 in Load.
            frmADLogger.WUI101_ADLog(CType(nUDSerial.Value, Integer), Sts, equi_tag, tensao_0V, tensao_5V, tensao_100mV, corrente_0mA, corrente_4mA, _
                                     span_10V, span_5V, span_44mV, span_corrente_20mA, span_SAna_Corrente, Zero_PT100, Span_PT100, Fw_ver, SW_App_Ver)
        End If
    End Sub

    ''' <summary>
    ''' Reads the four zero values in turn with opcodes 1 to 4. Each value goes through
    ''' FunBln_WUI101_CalibrarFloat and is checked against its own inclusive range before its box is
    ''' filled and coloured. A failed read skips its box and the sequence continues. The method
    ''' returns True unless a runtime error reaches L0, even when some readings failed.
    ''' </summary>
    Public Function FunBln_WUI101_CalibrarZero(Optional ByVal pintTimeOut As Integer = 2000) As Boolean

        Dim bln1mTimer As Boolean
        Dim bytAux As Byte
        Dim intCount As Integer
        Dim intValue As Integer
        Dim strRec As String
        Dim strPassword As String

        Dim strRespCMD_Prev As String

        Dim strCod As String
        Dim strRxSts As String
        Dim strCMDIndex As String
        Dim strBuffer As String


        bln1mTimer = False

        FunBln_WUI101_CalibrarZero = False

        System.Windows.Forms.Application.UseWaitCursor = True

        On Error GoTo L0


        'Version of the Firm's Equipm
        Dim FWVersion As Integer
        Dim MainFWversion As Integer
        Dim SecondFWversion As Integer
        Dim IsVersionEqual As Boolean

        frmPrgBar.Show()
        sub_EnableImg(True)

        Dim s_Counter As Long
        Dim n_DelayPrg_ms As Short
        Dim n_PacoteEnviado As Integer

        With frmPrgBar
            .imgRXOff.BringToFront()
        End With

        sub_SettingPartProg(1, 1)

        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1

        FWVersion = 0
        MainFWversion = 0
        SecondFWversion = 0

        ' The firmware query runs before the readings. None of the returned values change the
        ' frames or ranges below.
        IsVersionEqual = FunGetFirmwareVersion(FWVersion, MainFWversion, SecondFWversion)

        frmMain.sbStatusBar_Panel3.Visible = True
        s_Counter = 0

        sub_RxTxImg(False)
        s_Counter += 1
        sub_UpdatePrgBar(s_Counter, False)
        frmMain.sbStatusBar_Panel3.Value = s_Counter

        n_DelayPrg_ms = 0
        n_PacoteEnviado = 0
        n_DelayPrg_ms = 9
        strBuffer = ""
        ' The four boxes are cleared first, so a step whose read fails leaves its box empty. That
        ' empty box also stops passDataADLogger from logging.
        txtZero10V.Text = String.Empty
        txtZero5V.Text = String.Empty
        txtZero100mV.Text = String.Empty
        txtZeroCurr0mA.Text = String.Empty

        ' Steps map as follows: 1 to txtZero10V (39..98), 2 to txtZero5V (71..190), 3 to
        ' txtZero100mV (269..756), 4 to txtZeroCurr0mA (15..32). All bounds are inclusive.
        For bytAux = 1 To 4
            ' Blocks the UI thread for 100 ms before every step, including the first.
            Thread.Sleep(100)
            Select Case bytAux
                Case 1
                    ' The 7-byte frame is gbytID, "@", the password high and low bytes, the
                    ' opcode, and two zero bytes. For example, password 1000 gives Chr(3) &
                    ' Chr(232), because 1000 \ 256 = 3 and 1000 Mod 256 = 232.
                    strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(1) & Chr(0) & Chr(0)
                Case 2
                    strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(2) & Chr(0) & Chr(0)
                    ' Steps 2 and 3 also call MCO_Sub_Pausa(3) before sending. Steps 1 and 4 do
                    ' not.
                    Call MCO_Sub_Pausa(3)
                Case 3
                    strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(3) & Chr(0) & Chr(0)
                    Call MCO_Sub_Pausa(3)
                Case 4
                    strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(4) & Chr(0) & Chr(0)
            End Select

            Dim AD_Value As Single
            Dim BlnResult As Boolean
            AD_Value = 0.0
            BlnResult = False
            ' Each call opens and closes its own progress window and status panel, so the outer
            ' frmPrgBar.Show above does not stay open across the four steps.
            BlnResult = FunBln_WUI101_CalibrarFloat(strBuffer, AD_Value, pintTimeOut)
            If BlnResult = True Then
                Select Case bytAux
                    Case 1
                        ' The bounds are inclusive and the comparison is on the Single. For
                        ' example, 39 and 98 pass, while 38.5 and 98.2 fail. The box shows the
                        ' value through Single.ToString.
                        If AD_Value < 39 Or AD_Value > 98 Then
                            txtZero10V.BackColor = DefColorError
                        Else
                            txtZero10V.BackColor = DefColorOK
                        End If
                        txtZero10V.Text = AD_Value.ToString
                    Case 2
                        If AD_Value < 71 Or AD_Value > 190 Then
                            txtZero5V.BackColor = DefColorError
                        Else
                            txtZero5V.BackColor = DefColorOK
                        End If
                        txtZero5V.Text = AD_Value.ToString
                    Case 3
                        If AD_Value < 269 Or AD_Value > 756 Then
                            txtZero100mV.BackColor = DefColorError
                        Else
                            txtZero100mV.BackColor = DefColorOK
                        End If
                        txtZero100mV.Text = AD_Value.ToString
                    Case 4
                        If AD_Value < 15 Or AD_Value > 32 Then
                            txtZeroCurr0mA.BackColor = DefColorError
                        Else
                            txtZeroCurr0mA.BackColor = DefColorOK
                        End If
                        txtZeroCurr0mA.Text = AD_Value.ToString
                    Case 5
                End Select
            End If
        Next

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_WUI101_CalibrarZero = True

        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function

L0:

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        System.Windows.Forms.Application.UseWaitCursor = False
        FunBln_WUI101_CalibrarZero = False

    End Function

    ''' <summary>
    ''' Reads the 4 mA zero with opcode 5 in a single step and checks it against 25220..29722
    ''' inclusive. Unlike FunBln_WUI101_CalibrarZero, a failed read makes this method return False.
    ''' The box is cleared first, so a failure leaves it empty.
    ''' </summary>
    Public Function FunBln_WUI101_CalibrarZero4mA(Optional ByVal pintTimeOut As Integer = 2000) As Boolean

        Dim bln1mTimer As Boolean
        Dim bytAux As Byte
        Dim intCount As Integer
        Dim intValue As Integer
        Dim strRec As String
        Dim strPassword As String

        Dim strRespCMD_Prev As String

        Dim strCod As String
        Dim strRxSts As String
        Dim strCMDIndex As String
        Dim strBuffer As String


        bln1mTimer = False

        FunBln_WUI101_CalibrarZero4mA = False

        System.Windows.Forms.Application.UseWaitCursor = True

        On Error GoTo L0


        'Version of the Firm's Equipm
        Dim FWVersion As Integer
        Dim MainFWversion As Integer
        Dim SecondFWversion As Integer
        Dim IsVersionEqual As Boolean

        frmPrgBar.Show()
        sub_EnableImg(True)

        Dim s_Counter As Long
        Dim n_DelayPrg_ms As Short
        Dim n_PacoteEnviado As Integer

        With frmPrgBar
            .imgRXOff.BringToFront()
        End With

        sub_SettingPartProg(1, 1)

        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1

        FWVersion = 0
        MainFWversion = 0
        SecondFWversion = 0

        IsVersionEqual = FunGetFirmwareVersion(FWVersion, MainFWversion, SecondFWversion)

        frmMain.sbStatusBar_Panel3.Visible = True
        s_Counter = 0

        sub_RxTxImg(False)
        s_Counter += 1
        sub_UpdatePrgBar(s_Counter, False)
        frmMain.sbStatusBar_Panel3.Value = s_Counter

        n_DelayPrg_ms = 0
        n_PacoteEnviado = 0
        n_DelayPrg_ms = 9
        strBuffer = ""
        txtZeroCurr4mA.Text = String.Empty
        For bytAux = 1 To 1
            Thread.Sleep(100)
            ' The same 7-byte layout as the other zero frames, with 5 in the opcode position.
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(5) & Chr(0) & Chr(0)
            Dim AD_Value As Single
            Dim BlnResult As Boolean
            AD_Value = 0.0
            BlnResult = FunBln_WUI101_CalibrarFloat(strBuffer, AD_Value, pintTimeOut)
            If BlnResult = True Then
                ' For example, 27000 passes and is shown as "27000", while 25219 or 29723 is
                ' coloured as an error but still shown.
                If AD_Value < 25220 Or AD_Value > 29722 Then
                    txtZeroCurr4mA.BackColor = DefColorError
                Else
                    txtZeroCurr4mA.BackColor = DefColorOK
                End If
                txtZeroCurr4mA.Text = AD_Value.ToString
            Else
                System.Windows.Forms.Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
        Next

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_WUI101_CalibrarZero4mA = True
        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function

L0:

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        System.Windows.Forms.Application.UseWaitCursor = False
        FunBln_WUI101_CalibrarZero4mA = False

    End Function

    ''' <summary>
    ''' Queues opcode &amp;HF as CommandIndex 809 with a 1000 timeout. Like the other queueing
    ''' handlers, it does nothing while bit 0 of gintOnLineStatus is clear, and it only appends to
    ''' gAsyncCmmdSend without waiting for a reply.
    ''' </summary>
    Private Sub cmdSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalvar.Click

        Dim lngIndex As Long
        Dim strCMD As String

        lngIndex = 0
        strCMD = ""

        ' With Option Strict Off, the masked Integer is treated as a Boolean: 0 is False and any
        ' nonzero result, here 1, is True.
        If gintOnLineStatus And 1 Then
            ' The new slot is UBound + 1, and ReDim Preserve keeps every entry already queued. For
            ' example, a queue with slots 0 to 2 grows to 0 to 3 and the command goes into slot 3.
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            strCMD = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(&HF) & Chr(&H0) & Chr(&H0)
            gAsyncCmmdSend(lngIndex).Buffer = strCMD
            gAsyncCmmdSend(lngIndex).TimeOut = 1000

            gAsyncCmmdSend(lngIndex).CommandIndex = 809 'Command(809 or 0x329)
        End If
    End Sub

    ''' <summary>
    ''' Queues CommandIndex 805 with opcode 1 followed by three zero bytes. That makes an 8-byte
    ''' frame, one byte longer than the opcode 1 frame used by FunBln_WUI101_CalibrarZero.
    ''' </summary>
    Private Sub cmdZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZero.Click

        Dim lngIndex As Long
        Dim strCMD As String

        lngIndex = 0
        strCMD = ""

        If gintOnLineStatus And 1 Then
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)
            'Command(805 or 0x325)
            strCMD = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(1) & Chr(&H0) & Chr(&H0) & Chr(&H0)

            gAsyncCmmdSend(lngIndex).Buffer = strCMD
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = 805 'Command(805 or 0x325)
        End If
    End Sub


    ''' <summary>
    ''' Shows one calibration result chosen by pintIndex. pintValor is taken as hundredths of the
    ''' nominal value, and pintValorAD is checked against inclusive per-index bounds to colour its
    ''' box. Indexes with empty Case bodies, and any index not listed, change nothing. n_id comes
    ''' from Sub_GetIDandNomeEqui and only affects the value computed for index 2.
    ''' </summary>
    Public Sub SubAtualizaValorCalib(ByVal pintIndex As Integer, ByVal pintValor As Integer, ByVal pintValorAD As Integer)
        Dim valorcalibrado As Single
        Dim n_id As Integer
        Dim nom_equip As String
        Dim fDev As Integer
        Dim fMainRev As Integer
        Dim fSecondRev As Integer

        valorcalibrado = 0
        Call Sub_GetIDandNomeEqui(n_id, nom_equip)

        Call FunGetFirmwareVersion(fDev, fMainRev, fSecondRev)

        Select Case pintIndex
            'Calibração Geral	
            Case 1  'Tensão Span 10V ( Posicao 2 bytes do comando) (escala Positiva)
                ' For example, pintValor 998 gives 9.98, and 10 - 9.98 = 0.02 is within ±0.05, so
                ' the box is OK. pintValor 994 gives 0.06, which is an error.
                valorcalibrado = (10 - (pintValor / 100))
                If valorcalibrado > 0.05 Or valorcalibrado < -0.05 Then
                    txtSpan10V.BackColor = DefColorError
                Else
                    txtSpan10V.BackColor = DefColorOK
                End If
                txtSpan10V.Text = (pintValor / 100)
                ' Bounds for the 10 V span reading are 113688..114976. Both ends pass.
                If pintValorAD < 113688 Or pintValorAD > 114976 Then
                    txtSpanAD10V.BackColor = DefColorError
                Else
                    txtSpanAD10V.BackColor = DefColorOK
                End If
                txtSpanAD10V.Text = (pintValorAD)
            Case 2  'Tensão Zero 10V (escala Positiva)
                ' Only n_id values 1, 5 and 6 change valorcalibrado. Any other n_id leaves it at
                ' 0, and no box is updated for this index.
                If (n_id = 1) Then
                    valorcalibrado = (176 - (pintValor / 100))
                ElseIf (n_id = 5) Or (n_id = 6) Then
                    valorcalibrado = (150 - (pintValor / 100))
                End If
            Case 3
                If pintValorAD < 26946 Or pintValorAD > 27397 Then
                    txtSpanAD88mV.BackColor = DefColorError
                Else
                    txtSpanAD88mV.BackColor = DefColorOK
                End If
                txtSpanAD88mV.Text = (pintValorAD)
            Case 4  'Tensão Span Alta 44mV
                If pintValorAD < 34748 Or pintValorAD > 40239 Then
                    txtSpanAD44mV.BackColor = DefColorError
                Else
                    txtSpanAD44mV.BackColor = DefColorOK
                End If
                txtSpanAD44mV.Text = (pintValorAD)
            Case 5  'Tensão Span 5V ( Posicao 2 bytes do comando)
                If pintValorAD < 109934 Or pintValorAD > 111557 Then
                    txtSpanAD5V.BackColor = DefColorError
                Else
                    txtSpanAD5V.BackColor = DefColorOK
                End If
                txtSpanAD5V.Text = (pintValorAD)
            Case 6  'Spam PT100
                valorcalibrado = (350 - (pintValor / 100))
            Case 7  'Zero PT100

            Case 8
            Case 9
            Case 10
            Case 11
            Case 12
            Case 13
            Case 14 'Spam Corrente AD 20mA
                If pintValorAD < 126298 Or pintValorAD > 126659 Then
                    txtSpanCorrenteAD_20mA_C1.BackColor = DefColorError
                Else
                    txtSpanCorrenteAD_20mA_C1.BackColor = DefColorOK
                End If
                txtSpanCorrenteAD_20mA_C1.Text = (pintValorAD)

                'Calibração dos canais
            Case 30 'Zero PT100 AD NORMAL
                ' Treats the 16-bit value as two's complement. 0..32767 stay as they are, while
                ' 32768..65535 become negative: 65535 gives -1 and 65000 gives -(65536 - 65000) =
                ' -536.
                If pintValorAD < 32768 Then

                Else
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If

                ' Applies after the sign conversion, so a raw value of 65500 (-36) is out of range
                ' here and is shown as -36.
                If pintValorAD < 6171 Or pintValorAD > 6351 Then '6261 +/- 100
                    txtZeroPT100AD_C1.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C1.BackColor = DefColorOK
                End If
                txtZeroPT100AD_C1.Text = (pintValorAD)
            Case 31 'Spam PT100 700 AD NORMAL
                If pintValorAD < 20792 Or pintValorAD > 21364 Then
                    txtSpanPT100_AD700mV.BackColor = DefColorError
                Else
                    txtSpanPT100_AD700mV.BackColor = DefColorOK
                End If
                txtSpanPT100_AD700mV.Text = (pintValorAD)

            Case 32 'Zero PT100 AD LINHA

                If pintValorAD < 32768 Then

                Else
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If

                ' The line zero must fall within -100..100 after sign conversion. Index 66 fills
                ' the same box with a tighter window of -10..10.
                If pintValorAD < -100 Or pintValorAD > 100 Then
                    txtZeroPT100AD_C1_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C1_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C1_Linha.Text = (pintValorAD)

            Case 33 'Spam PT100 700 AD LINHA

            Case 34 ' Spam S. Analogica Tensão

            ' Index 50 fills txtZeroPT100AD_C1 with exactly the same conversion and window as
            ' index 30.
            Case 50 'Zero PT100 AD NORMAL
                If pintValorAD < 32768 Then

                Else
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If

                If pintValorAD < 6171 Or pintValorAD > 6351 Then '6261 +/- 100
                    txtZeroPT100AD_C1.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C1.BackColor = DefColorOK
                End If
                txtZeroPT100AD_C1.Text = (pintValorAD)
            ' Same box and conversion as index 32, but a value such as 50 passes there and fails
            ' here.
            Case 66 'Zero PT100 AD LINHA

                If pintValorAD < 32768 Then

                Else
                    pintValorAD = (65536 - pintValorAD) * (-1)
                End If

                If pintValorAD < -10 Or pintValorAD > 10 Then
                    txtZeroPT100AD_C1_Linha.BackColor = DefColorError
                Else
                    txtZeroPT100AD_C1_Linha.BackColor = DefColorOK
                End If

                txtZeroPT100AD_C1_Linha.Text = (pintValorAD)

                'Calibração dos Canais Partes
            Case 15
            Case 16
            Case 17
            Case 18
            Case 19
            Case 20
            Case 21
            Case 22
            Case 23
            Case 24
            Case 25
            Case 26
            Case 27
            Case 28
            Case 29
        End Select

    End Sub

    ''' <summary>
    ''' Queues opcode 7 as CommandIndex 806 in the standard 7-byte frame.
    ''' </summary>
    Private Sub cmdSpan10V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan10V.Click

        Dim lngIndex As Long
        Dim strCMD As String

        lngIndex = 0
        strCMD = ""

        If gintOnLineStatus And 1 Then
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)
            'Command(806 or 0x326)
            strCMD = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(7) & Chr(0) & Chr(0)


            gAsyncCmmdSend(lngIndex).Buffer = strCMD
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = 806 'Command(806 or 0x326)
        End If
    End Sub

    ''' <summary>
    ''' Queues opcode 8 as CommandIndex 810.
    ''' </summary>
    Private Sub cmdSpan5V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan5V.Click

        Dim lngIndex As Long
        Dim strCMD As String

        lngIndex = 0
        strCMD = ""

        If gintOnLineStatus And 1 Then
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)
            'Command(810 or 0x32A)
            strCMD = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(8) & Chr(0) & Chr(0)


            gAsyncCmmdSend(lngIndex).Buffer = strCMD
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = 810 'Command(810 or 0x32A)
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to cmdZeroSpanSAnaCurr.Click. It queues opcode 12 as
    ''' CommandIndex 816.
    ''' </summary>
    Private Sub cmdSpan88mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroSpanSAnaCurr.Click

        Dim lngIndex As Long
        Dim strCMD As String

        lngIndex = 0
        strCMD = ""

        If gintOnLineStatus And 1 Then
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)
            'Command(816 or 0x330)
            strCMD = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(12) & Chr(0) & Chr(0)


            gAsyncCmmdSend(lngIndex).Buffer = strCMD
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = 816 'Command(816 or 0x330)
        End If
    End Sub

    ''' <summary>
    ''' Queues opcode 9 as CommandIndex 813.
    ''' </summary>
    Private Sub cmdSpan44mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan44mV.Click

        Dim lngIndex As Long
        Dim strCMD As String

        lngIndex = 0
        strCMD = ""

        If gintOnLineStatus And 1 Then
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)
            'Command(813 or 0x32D)
            strCMD = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(9) & Chr(0) & Chr(0)


            gAsyncCmmdSend(lngIndex).Buffer = strCMD
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = 813 'Command(813 or 0x32D)
        End If
    End Sub

    ''' <summary>
    ''' Queues opcode 11 as CommandIndex 812.
    ''' </summary>
    Private Sub cmdSpanPT100_620mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanPT100_620mV.Click
        Dim lngIndex As Long
        Dim strCMD As String

        lngIndex = 0
        strCMD = ""

        If gintOnLineStatus And 1 Then
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)
            'Command(812 or 0x32C)
            strCMD = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(11) & Chr(&H0) & Chr(&H0)


            gAsyncCmmdSend(lngIndex).Buffer = strCMD
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = 812 'Command(812 or 0x32C)
        End If
    End Sub

    ''' <summary>
    ''' Queues opcode 6 as CommandIndex 811. The index is set before the buffer, but the entry is
    ''' complete before the handler returns.
    ''' </summary>
    Private Sub cmdZeroPT100_C1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroPT100_C1.Click

        Dim lngIndex As Long
        Dim strCMD As String

        lngIndex = 0
        strCMD = ""

        If gintOnLineStatus And 1 Then
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)
            gAsyncCmmdSend(lngIndex).CommandIndex = 811 'Command(811 or 0x32B)
            strCMD = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(6) & Chr(&H0) & Chr(&H0)

            gAsyncCmmdSend(lngIndex).Buffer = strCMD
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
        End If

    End Sub

    Private Sub cmdTensaoRefAD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    'Serial Button: To read Serial Number from Equipment
    Private Sub cmdLerSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerSerial.Click
        ' Reading the serial is delegated entirely to MDC_SubSendCmd11. Nothing is queued here.
        MDC_SubSendCmd11()
    End Sub


    ''' <summary>
    ''' Queues opcode 14 as CommandIndex 815, with the two serial bytes from nUDSerial in place of
    ''' the usual zero padding.
    ''' </summary>
    Private Sub cmdEnviarSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarSerial.Click
        Dim lngIndex As Long
        Dim strCMD As String

        lngIndex = 0
        strCMD = ""


        If gintOnLineStatus And 1 Then
            Dim aux_valordaescala As Single
            Dim texto As String
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            ' Serial as two bytes, high then low, e.g. 1234 gives Chr(4) & Chr(210). The up-down
            ' control allows 0 to 65535.
            strCMD = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(14) & Chr(CLng(nUDSerial.Value) \ 256) & Chr(nUDSerial.Value Mod 256)


            gAsyncCmmdSend(lngIndex).Buffer = strCMD
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = 815 'Command(815 or 0x32F)
        End If

    End Sub

    Private Sub cmdSpanSAnaTensao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub txtSpanPT100_700mV_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSpanPT100_700mV.TextChanged

    End Sub

    Private Sub txtSpanSAnaTensao_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub txtSpanSAnaTensaoAD_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' After a Yes, clears nineteen boxes and sets their colours back to SystemColors.Control. It
    ''' sends nothing to the device. No, or closing the dialog, leaves everything as it was. Once
    ''' the boxes are cleared, passDataADLogger will not log until fresh readings fill them.
    ''' </summary>
    Private Sub cmdResetCalib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetCalib.Click

        Dim resultado As DialogResult


        resultado = MessageBox.Show("Deseja realmente resetar a calibração?", "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If resultado = Windows.Forms.DialogResult.Yes Then


            Me.txtZero10V.Text = Nothing
            Me.txtZero5V.Text = Nothing
            Me.txtZero100mV.Text = Nothing
            Me.txtZeroCurr0mA.Text = Nothing
            Me.txtZeroCurr4mA.Text = Nothing
            Me.txtSpan44mV.Text = Nothing
            Me.txtSpanAD44mV.Text = Nothing
            Me.txtSpan88mV.Text = Nothing
            Me.txtSpanAD88mV.Text = Nothing
            Me.txtSpan5V.Text = Nothing
            Me.txtSpanAD5V.Text = Nothing
            Me.txtSpan10V.Text = Nothing
            Me.txtSpanAD10V.Text = Nothing
            Me.txtSpanCorrente_20mA_C1.Text = Nothing
            Me.txtSpanCorrenteAD_20mA_C1.Text = Nothing

            Me.txtZeroPT100AD_C1.Text = Nothing
            Me.txtZeroPT100AD_C1_Linha.Text = Nothing
            Me.txtSpanPT100_700mV.Text = Nothing
            Me.txtSpanPT100_AD700mV.Text = Nothing


            Me.txtZero10V.BackColor = SystemColors.Control
            Me.txtZero5V.BackColor = SystemColors.Control
            Me.txtZero100mV.BackColor = SystemColors.Control
            Me.txtZeroCurr0mA.BackColor = SystemColors.Control
            Me.txtZeroCurr4mA.BackColor = SystemColors.Control
            Me.txtSpan44mV.BackColor = SystemColors.Control
            Me.txtSpanAD44mV.BackColor = SystemColors.Control
            Me.txtSpan88mV.BackColor = SystemColors.Control
            Me.txtSpanAD88mV.BackColor = SystemColors.Control
            Me.txtSpan5V.BackColor = SystemColors.Control
            Me.txtSpanAD5V.BackColor = SystemColors.Control
            Me.txtSpan10V.BackColor = SystemColors.Control
            Me.txtSpanAD10V.BackColor = SystemColors.Control
            Me.txtSpanCorrente_20mA_C1.BackColor = SystemColors.Control
            Me.txtSpanCorrenteAD_20mA_C1.BackColor = SystemColors.Control

            Me.txtZeroPT100AD_C1.BackColor = SystemColors.Control
            Me.txtZeroPT100AD_C1_Linha.BackColor = SystemColors.Control
            Me.txtSpanPT100_700mV.BackColor = SystemColors.Control
            Me.txtSpanPT100_AD700mV.BackColor = SystemColors.Control
        ElseIf resultado = Windows.Forms.DialogResult.No Then
        End If
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        ' Closing triggers FormClosed, which clears bit 3 of gintOnLineStatus and resets the menu
        ' entry.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Queues opcode 10 as CommandIndex 814. The two payload bytes in texto are both zero.
    ''' </summary>
    Private Sub cmdSpanCorrente_20mA_C1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanCorrente_20mA_C1.Click

        Dim lngIndex As Long
        Dim strCMD As String

        lngIndex = 0
        strCMD = ""

        If gintOnLineStatus And 1 Then
            Dim aux_valordaescala As Single
            Dim texto As String
            Dim inicio As Integer
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)
            gAsyncCmmdSend(lngIndex).CommandIndex = 814  'Command(814 or 0x32E)
            texto = Chr(0) & Chr(0)

            strCMD = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(10) & texto


            gAsyncCmmdSend(lngIndex).Buffer = strCMD
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
        End If

    End Sub

    ''' <summary>
    ''' Queues the same 8-byte opcode 1 frame as cmdZero_Click, but under CommandIndex 807 instead
    ''' of 805.
    ''' </summary>
    Private Sub cmdZero4mA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZero4mA.Click
        Dim lngIndex As Long
        Dim strCMD As String

        lngIndex = 0
        strCMD = ""

        If gintOnLineStatus And 1 Then
            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            strCMD = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(1) & Chr(&H0) & Chr(&H0) & Chr(&H0)

            gAsyncCmmdSend(lngIndex).Buffer = strCMD
            gAsyncCmmdSend(lngIndex).TimeOut = 1000
            gAsyncCmmdSend(lngIndex).CommandIndex = 807 'Command(807 or 0x327)
        End If
    End Sub

    ''' <summary>
    ''' Only a Yes queues anything. The frame carries opcode 16 and four zero bytes, so it is 9
    ''' bytes long, and is queued as CommandIndex 817.
    ''' </summary>
    Private Sub cmdDefaultCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefaultCal.Click

        Dim DefaultCal As DialogResult

        DefaultCal = MessageBox.Show("Deseja realmente enviar o comando Default Calibração?", "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If DefaultCal = Windows.Forms.DialogResult.Yes Then

            Dim lngIndex As Long
            Dim strCMD As String

            lngIndex = 0
            strCMD = ""

            If gintOnLineStatus And 1 Then
                lngIndex = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(lngIndex)
                'Command(817 or 0x331) 
                strCMD = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(16) & Chr(0) & Chr(0) & Chr(0) & Chr(0)


                gAsyncCmmdSend(lngIndex).Buffer = strCMD
                gAsyncCmmdSend(lngIndex).TimeOut = 1000
                gAsyncCmmdSend(lngIndex).CommandIndex = 817 'Command(817 or 0x331)
            End If
        ElseIf DefaultCal = Windows.Forms.DialogResult.No Then
        End If
    End Sub

    ''' <summary>
    ''' Only a Yes queues anything. The frame carries opcode 17 as CommandIndex 818 in the standard
    ''' 7-byte layout.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim DefaultMod As DialogResult

        DefaultMod = MessageBox.Show("Deseja realmente enviar o comando Default Modbus?", "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If DefaultMod = Windows.Forms.DialogResult.Yes Then
            Dim lngIndex As Long
            Dim strCMD As String

            lngIndex = 0
            strCMD = ""

            If gintOnLineStatus And 1 Then
                lngIndex = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(lngIndex)
                'Command(818 or 0x332) 
                strCMD = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(17) & Chr(0) & Chr(0)


                gAsyncCmmdSend(lngIndex).Buffer = strCMD
                gAsyncCmmdSend(lngIndex).TimeOut = 1000
                gAsyncCmmdSend(lngIndex).CommandIndex = 818 'Command(818 or 0x332)
            End If
        ElseIf DefaultMod = Windows.Forms.DialogResult.No Then
        End If
    End Sub

    Private Sub btnADLogger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADLogger.Click
        ' Opens frmADLogger modally, so this screen waits until that dialog is closed.
        frmADLogger.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reads the calibration password through getPassword and accepts it only when it is numeric
    ''' and between 0 and 32767. The accepted value is stored in gintSenhaCalibWUI101, which every
    ''' later frame on this screen embeds. It then queues CommandIndex 808 for
    ''' FunBln_WUI101_SendSenhaCalibrar to pick up. A rejected password sets gintSenhaCalibWUI101 to
    ''' 0, shows a message and queues nothing.
    ''' </summary>
    Private Sub cmdSendPasswordCal()
        Dim lngIndex As Long
        Dim strCMD As String
        lngIndex = 0
        strCMD = ""

        If gintOnLineStatus And 1 Then
            Dim SenhaCalib As Integer
            Dim SenhaCalibStr As String
            Dim PasswordCalibWUI101 As String

            SenhaCalib = 0
            SenhaCalibStr = ""
            getPassword(PasswordCalibWUI101)
            If IsNumeric(PasswordCalibWUI101) Then
                ' CInt rounds any fractional input to the nearest even whole number. For example,
                ' "12.5" becomes 12, "12.7" becomes 13, and "40000" is rejected.
                If CDbl(PasswordCalibWUI101) <= 32767 And CDbl(PasswordCalibWUI101) >= 0 Then
                    SenhaCalib = CInt(PasswordCalibWUI101)
                    ' Splits the password into a high and a low byte. For example, 1000 gives
                    ' Chr(3) & Chr(232). The 32767 ceiling keeps the high byte at 127 or below.
                    SenhaCalibStr = Chr(SenhaCalib \ 256) + Chr(SenhaCalib Mod 256)
                    gintSenhaCalibWUI101 = SenhaCalib
                Else
                    gintSenhaCalibWUI101 = 0
                    MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                    PasswordCalibWUI101 = String.Empty
                    Exit Sub
                End If
            Else
                gintSenhaCalibWUI101 = 0
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                PasswordCalibWUI101 = String.Empty
                Exit Sub
            End If

            lngIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngIndex)

            'Command(808 or 0x328) 
            strCMD = Chr(gbytID) & "@" & SenhaCalibStr & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(lngIndex).Buffer = strCMD
            gAsyncCmmdSend(lngIndex).TimeOut = 1000

            gAsyncCmmdSend(lngIndex).CommandIndex = 808 'Command(808 or 0x328)

        End If

    End Sub
    ''' <summary>
    ''' Rebuilds the tab strip with three pages: the serial tab first, then the general and PT100
    ''' tabs. It also clears each page's wait cursor and fills lbInfoSerial with the
    ''' serial-registration guidance.
    ''' </summary>
    Private Sub ajustaTabsInterno()
        Me.tabCalibracao.TabPages.Clear()
        Me.tabCalibracao.TabPages.Add(TabTrocaSerial)
        TabTrocaSerial.UseWaitCursor = False
        Me.tabCalibracao.TabPages.Add(tabGeral)
        tabGeral.UseWaitCursor = False
        Me.tabCalibracao.TabPages.Add(tabPT100_1)
        tabPT100_1.UseWaitCursor = False

        Me.lbInfoSerial.Text = "O Garravel registra os valores de AD de todos os equipamentos" & vbNewLine & _
                                "calibrados para podermos detectar problemas com mais facilidade" & vbNewLine & _
                                "e melhorar o nosso processo." & vbNewLine & vbNewLine & _
                                "É muito importante que o número serial seja enviado corretamente" & vbNewLine & _
                                "para identificarmos os equipamentos irregulares." & vbNewLine & vbNewLine & _
                                "Atenção:" & vbNewLine & vbNewLine & _
                                "- Para equipamentos novos, envie o novo número serial" & vbNewLine & _
                                "  corretamente antes de registrar a calibração no ADLogger." & vbNewLine & vbNewLine & _
                                "- Para equipamentos que já possuem um número serial válido" & vbNewLine & _
                                "  e serão calibrados novamente, mantenha o mesmo número serial." & vbNewLine & vbNewLine & _
                                "- NÃO REGISTRAR COMO CORRETO quando houverem valores" & vbNewLine & _
                                "  de AD não aceitáveis ou problemas no equipamento." & vbNewLine & vbNewLine & _
                                "- NÃO REGISTRAR a calibração se o número serial do equipamento" & vbNewLine & _
                                "  estiver incorreto (pressione Cancelar ao final da calibração" & vbNewLine & _
                                "  e altere o número serial antes de salvar novamente)."

    End Sub
    ''' <summary>
    ''' Rebuilds the tab strip with only the general and PT100 pages, so the serial tab is not
    ''' available at this level.
    ''' </summary>
    Private Sub ajustaTabsExterno()
        Me.tabCalibracao.TabPages.Clear()
        Me.tabCalibracao.TabPages.Add(tabGeral)
        tabGeral.UseWaitCursor = False
        Me.tabCalibracao.TabPages.Add(tabPT100_1)
        tabPT100_1.UseWaitCursor = False

    End Sub
    ''' <summary>
    ''' Level 1 gets the internal layout and level 0 the external one. Both enable save and reset,
    ''' show the logged user's full name and show the calibration group. Any other level changes
    ''' nothing, so the group stays hidden and the buttons stay disabled.
    ''' </summary>
    Private Sub liberarCalibração()

        If frmADLogger.loggedLevel = 1 Then
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome
            Me.cmdSalvar.Enabled = True
            Me.cmdResetCalib.Enabled = True
            ajustaTabsInterno()
            gbCalibracao.Visible = True
        ElseIf frmADLogger.loggedLevel = 0 Then
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome
            Me.cmdSalvar.Enabled = True
            Me.cmdResetCalib.Enabled = True
            ajustaTabsExterno()
            gbCalibracao.Visible = True
        End If

    End Sub

    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click

        ' Both fields must be non-empty. The credentials are checked by
        ' frmADLogger.verificarCadastro, and only a True result queues the password command.
        ' Unlocking waits until FunBln_WUI101_SendSenhaCalibrar processes that queued entry.
        If Me.txtUsuario.Text <> "" And Me.txtSenha.Text <> "" Then
            Dim pass_toSend As Boolean
            pass_toSend = frmADLogger.verificarCadastro(Me.txtUsuario.Text, Me.txtSenha.Text)
            If pass_toSend = True Then
                cmdSendPasswordCal()
            End If
        End If

    End Sub

    Private Sub tabPT100_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabPT100_1.Click

    End Sub
End Class
