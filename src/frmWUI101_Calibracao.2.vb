' Drives a device calibration screen. After login, a password frame is queued and then sent
' directly. That unlocks the calibration group and picks the tabs by login level. Calibration
' buttons append frames to the shared gAsyncCmmdSend array, each built as device ID, '@', two
' password bytes, a subcommand and zero padding, while the zero routines send their frames at once
' and read floats back. Readings reach the text boxes through SubAtualizaValorCalib or those read
' routines, each box painted green or red against a fixed range, and passDataADLogger passes
' twelve of them to frmADLogger. Option Compare Text makes string comparisons in this file
' case-insensitive.
Option Compare Text

Public Class frmWUI101_Calibracao

    ''' <summary>
    ''' Clears bit 8 of gintOnLineStatus on close, so the unlock set by
    ''' FunBln_WUI101_SendSenhaCalibrar does not outlive the form; a status of 9 becomes 1, and bit
    ''' 1 is left as it was.
    ''' </summary>
    Private Sub frmWUI101_Calibracao_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        'Sub prara zerar flag
        frmMain.sub_AjustaMenuToolBar(frmMain.MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
        'Flag de Calibração FWUI101
        gintOnLineStatus = gintOnLineStatus And Not 8

    End Sub

    ''' <summary>
    ''' The form always opens locked: liberarCalibração is the only place in this file that enables
    ''' save and reset again, after the password has been accepted.
    ''' </summary>
    Private Sub frmWUI101_Calibracao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmdSalvar.Enabled = False
        cmdResetCalib.Enabled = False
        ' The serial is sent as two bytes, so it cannot exceed 65535.
        nUDSerial.Maximum = 65535

        ' Forces the window to 816 by 613 pixels on every load, whatever size the designer set.
        Me.Size = New System.Drawing.Size(816, 613)

        ' Both default-command boxes start in the error colour, and nothing in this file sets them
        ' to DefColorOK.
        txtDefaultCalSent.BackColor = DefColorError
        txtDefaultModSent.BackColor = DefColorError
        Me.Text = "Calibração " & gstrEquip

    End Sub

    ''' <summary>
    ''' Sends one ready frame synchronously and decodes a 4-byte float from the reply into
    ''' psngValue. It returns True only after a reply of more than two characters with a matching
    ''' CRC and a second byte other than &amp;HC0. Every failure path closes frmPrgBar, hides the
    ''' status panel and clears the wait cursor before returning False, so callers need no cleanup
    ''' of their own.
    ''' </summary>
    Public Function FunBln_WUI101_CalibrarFloat(ByVal pstrBuffer As String, ByRef psngValue As Single, Optional ByVal pintTimeOut As Int32 = 2000) As Boolean

        'Definição das Variáveis
        Dim intLoopCont As Integer = 0
        ' Holds the float bytes in reverse wire order: reply byte 5 goes to index 3 and byte 8 to
        ' index 0.
        Dim varArrayAux(3) As Byte
        Dim strBuffer As String = ""

        FunBln_WUI101_CalibrarFloat = False
        ' The wait cursor is turned on before On Error is armed, and each exit path below turns it
        ' off again.
        Application.UseWaitCursor = True

        ' Any runtime error from here on, including one inside a called routine, lands in
        ' ErrorHandler and leaves the result False.
        On Error GoTo ErrorHandler

        ' The progress display covers a single step, range 0 to 1 with value 1 after the increment
        ' below, so it shows as full for the whole exchange.
        frmPrgBar.Show()
        'Habilita status gráfico 
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        Call sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True

        Dim lngI As Long = 0
        'Init Prg Bar Copynig
        sub_RxTxImg(False)
        lngI = lngI + 1
        Call sub_UpdatePrgBar(lngI, False)
        frmMain.sbStatusBar_Panel3.Value = lngI
        'CMD User
        Dim intCMDUser As Int16 = 0
        ' The same value 9 is passed to MCO_FunboolEnvRecDado by all three direct-send routines in
        ' this file.
        intCMDUser = 9
        strBuffer = ""

        ' Runs once only. There is no retry here, unlike FunBln_WUI101_SendSenhaCalibrar, so one
        ' lost reply ends the call with False.
        For intLoopCont = 1 To 1

            ' A failed send or receive returns False at once, with no message box.
            If Not MCO_FunboolEnvRecDado(intLoopCont, pstrBuffer, strBuffer, intCMDUser, False, pintTimeOut) Then
                'Either Comms failed or CRC is wrong so wait and try again
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            Else
                ' For connection types below 2 the UI gets to process pending messages before the
                ' reply is handled.
                If gbytTipoConexao < 2 Then Application.DoEvents()

                ' The reply string goes through MCO_Sub_GeraCRC_TCP_Com before the length and CRC
                ' checks below read it.
                MCO_Sub_GeraCRC_TCP_Com(strBuffer)
            End If

            ' A reply of two characters or fewer is treated as a time-out and shows message 99. A
            ' longer reply goes on to the CRC check.
            If Len(strBuffer) > 2 Then
                ' A CRC mismatch shows message 106 and returns False.
                If MCO_funbool_ComparaCRC(strBuffer) Then
                    ' A second byte of &HC0 marks an error reply, which returns False without a
                    ' message. Any other value is read as data.
                    If Asc(Mid$(strBuffer, 2, 1)) <> &HC0 Then
                        'compose the float value
                        varArrayAux(3) = Asc(Mid$(strBuffer, 5, 1))
                        varArrayAux(2) = Asc(Mid$(strBuffer, 6, 1))
                        varArrayAux(1) = Asc(Mid$(strBuffer, 7, 1))
                        varArrayAux(0) = Asc(Mid$(strBuffer, 8, 1))
                        'converte para Float
                        Call FunBln_Convert_4BytesToFloat(varArrayAux, psngValue)

                        Exit For
                    Else
                        'get the cmd no
                        If Asc(Mid$(strBuffer, 2, 1)) = &HC0 Then
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If
                Else
                    ' GetStrings indexes are offset by gintLanguage, so every message in this form
                    ' follows the selected language.
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            Else
                'Time-out occurred
                If intLoopCont > 0 Then
                    ' Refresh Form Object
                    MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If

        Next intLoopCont

        ' Success path: the only place where this function's result becomes True.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_WUI101_CalibrarFloat = True
        Application.UseWaitCursor = False
        Exit Function

' Reached only through On Error, because the success path exits just above. It tidies the UI and
' keeps the result False.
ErrorHandler:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False

    End Function
    ''' <summary>
    ''' Makes the form an MDI child of frmMain's default instance and shows that parent, so the
    ''' child has a visible container.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call
        Me.MdiParent = frmMain
        frmMain.Show()

    End Sub
    ''' <summary>
    ''' Looks in gAsyncCmmdSend for entries with CommandIndex 808, which cmdSendPasswordCal queues.
    ''' It sends each entry's buffer directly, making up to gbytNumRetrans + 1 attempts. On
    ''' acceptance it sets bit 8 of gintOnLineStatus and calls liberarCalibração. The queue entry
    ''' itself is not removed here.
    ''' </summary>
    Public Function FunBln_WUI101_SendSenhaCalibrar() As Boolean

        Dim intLoopCont As Integer = 0
        Dim intAsync As Integer = 0
        Dim strBuffer As String = ""
        Dim strCMD As String = ""

        On Error GoTo ErrorHandler

        ' The result starts False, and only a completed exchange sets it True. If no entry has
        ' index 808, it stays False.
        FunBln_WUI101_SendSenhaCalibrar = False
        ' Scans the whole array, so each 808 entry triggers its own exchange and the last one
        ' decides the result.
        For intAsync = 0 To UBound(gAsyncCmmdSend)

            If gAsyncCmmdSend(intAsync).CommandIndex = 808 Then
                FunBln_WUI101_SendSenhaCalibrar = False
                'Flag para liberar a calibração
                cmdSalvar.Enabled = False
                cmdResetCalib.Enabled = False
                System.Windows.Forms.Application.UseWaitCursor = True
                ' The calibration group is hidden while the password exchange runs.
                ' liberarCalibração shows it again only for login level 0 or 1.
                gbCalibracao.Visible = False
                Application.UseWaitCursor = True
                frmMain.tmrOnLineComm.Enabled = False

                frmPrgBar.Show()
                'Habilita status gráfico 
                sub_EnableImg(True)
                frmPrgBar.imgRXOff.BringToFront()
                Call sub_SettingPartProg(1, 1)
                frmMain.sbStatusBar_Panel3.Minimum = 0
                frmMain.sbStatusBar_Panel3.Maximum = 1
                frmMain.sbStatusBar_Panel3.Visible = True

                Dim lngI As Long = 0
                'Init Prg Bar Copynig
                sub_RxTxImg(False)
                lngI = lngI + 1
                Call sub_UpdatePrgBar(lngI, False)
                frmMain.sbStatusBar_Panel3.Value = lngI

                strCMD = Nothing
                ' The frame sent is exactly the queued buffer: ID, '@', two password bytes and
                ' three zero bytes.
                strCMD = gAsyncCmmdSend(intAsync).Buffer

                Dim intCMDUser As Int16 = 0
                intCMDUser = 9
                strBuffer = ""

                ' Makes gbytNumRetrans + 1 attempts, for example 3 when gbytNumRetrans is 2. On an
                ' early attempt, a short reply or a CRC mismatch simply moves on to the next
                ' attempt.
                For intLoopCont = 1 To gbytNumRetrans + 1

                    ' The time-out is fixed at 10 here, not the caller-supplied value the read
                    ' routines use. A failed send shows message 102 with caption 103 and returns
                    ' False without retrying.
                    If Not MCO_FunboolEnvRecDado(intLoopCont, strCMD, strBuffer, intCMDUser, False, 10) Then

                        MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))

                        frmPrgBar.Close()
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    Else
                        If gbytTipoConexao < 2 Then Application.DoEvents()

                        MCO_Sub_GeraCRC_TCP_Com(strBuffer)
                    End If

                    If Len(strBuffer) > 2 Then
                        If MCO_funbool_ComparaCRC(strBuffer) Then
                            ' Any second byte other than &HC0 is taken as acceptance of the
                            ' password and ends the retries.
                            If Asc(Mid$(strBuffer, 2, 1)) <> &HC0 Then
                                Exit For
                            Else
                                'get the cmd no
                                If Asc(Mid$(strBuffer, 2, 1)) = &HC0 Then
                                    ' On &HC0, the third reply byte is shown as a number after
                                    ' message 104, and the method returns False.
                                    MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid$(strBuffer, 3, 1)), MsgBoxStyle.Information)

                                    System.Windows.Forms.Application.UseWaitCursor = False
                                    frmPrgBar.Close()
                                    frmMain.sbStatusBar_Panel3.Visible = False
                                    Exit Function
                                End If
                            End If
                        End If
                    Else
                        'Time-out occurred
                        If intLoopCont > gbytNumRetrans Then
                            ' Refresh Form Object
                            System.Windows.Forms.Application.UseWaitCursor = False

                            ' Reached on a short reply in the last attempt only, for example
                            ' attempt 3 of 3 when gbytNumRetrans is 2. It returns False without a
                            ' message.
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If

                Next intLoopCont

                ' If the loop never hit Exit For, the counter now stands at gbytNumRetrans + 2,
                ' for example 4 with two retransmissions. Control then goes to ErrorHandler with
                ' the result still False. This covers a last attempt that failed its CRC.
                If intLoopCont > gbytNumRetrans + 1 Then GoTo ErrorHandler

                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                FunBln_WUI101_SendSenhaCalibrar = True
                ' Bit 8 marks calibration as unlocked, and the FormClosed handler clears it again.
                gintOnLineStatus = gintOnLineStatus Or 8
                'Libera a calibração
                liberarCalibração()
                System.Windows.Forms.Application.UseWaitCursor = False
            End If
        Next intAsync


' Reached both through errors and by falling out of the intAsync loop. In the second case the
' result keeps whatever the loop set, and the cleanup just repeats on controls already closed or
' hidden.
ErrorHandler:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False

    End Function

    ''' <summary>
    ''' Sends one frame and reads two 16-bit values from the reply, high byte first: bytes 6 and 7
    ''' into pintBufferIn, bytes 8 and 9 into pintBufferInAD. Failures are handled as in
    ''' FunBln_WUI101_CalibrarFloat. On success it goes on to passDataADLogger, but only when
    ''' strADLogDBPath is not empty.
    ''' </summary>
    Public Function FunBln_WUI101_Calibrar(ByVal pstrBuffer As String, ByRef pintBufferIn As Integer, ByRef pintBufferInAD As Integer, Optional ByVal pintTimeOut As Int32 = 2000) As Boolean

        'Definição das Variáveis
        Dim intLoopCont As Integer = 0
        Dim strBuffer As String = ""

        FunBln_WUI101_Calibrar = False
        Application.UseWaitCursor = True

        On Error GoTo ErrorHandler

        frmPrgBar.Show()
        'Habilita status gráfico 
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        Call sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True

        Dim lngI As Long = 0
        'Init Prg Bar Copynig
        sub_RxTxImg(False)
        lngI = lngI + 1
        Call sub_UpdatePrgBar(lngI, False)
        frmMain.sbStatusBar_Panel3.Value = lngI
        'Cmd deve ser TCP
        Dim intCMDUser As Int16 = 0
        intCMDUser = 9
        strBuffer = ""

        'Teste de Transmissão
        For intLoopCont = 1 To 1

            If Not MCO_FunboolEnvRecDado(intLoopCont, pstrBuffer, strBuffer, intCMDUser, False, pintTimeOut) Then
                'Either Comms failed or CRC is wrong so wait and try again
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            Else
                ' Unlike FunBln_WUI101_CalibrarFloat, there is no DoEvents call before the reply
                ' is processed.
                MCO_Sub_GeraCRC_TCP_Com(strBuffer)

            End If

            If Len(strBuffer) > 2 Then
                If MCO_funbool_ComparaCRC(strBuffer) Then
                    If Asc(Mid$(strBuffer, 2, 1)) <> &HC0 Then
                        ' Byte 6 = &H01 and byte 7 = &H2C give 256 + 44 = 300. Each value lies
                        ' between 0 and 65535, and no sign conversion happens here.
                        pintBufferIn = (Asc(Mid$(strBuffer, 6, 1)) * 256 + Asc(Mid$(strBuffer, 7, 1)))
                        pintBufferInAD = (Asc(Mid$(strBuffer, 8, 1)) * 256 + Asc(Mid$(strBuffer, 9, 1)))
                        Exit For
                    Else
                        'get the cmd no
                        If Asc(Mid$(strBuffer, 2, 1)) = &HC0 Then
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If
                Else
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            Else
                'Time-out occurred
                If intLoopCont > 0 Then
                    ' Refresh Form Object
                    MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If

        Next intLoopCont

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        ' The result is set True before the logger step. So a Cancel in passDataADLogger, or an
        ' error there that lands in ErrorHandler below, still leaves the function returning True.
        FunBln_WUI101_Calibrar = True
        Application.UseWaitCursor = False

        'Só chama o método para registrar no BD depois que o login é feito
        If strADLogDBPath = "" Then
            Exit Function
        Else
            passDataADLogger()
        End If

        Exit Function

' Reached only through On Error. It hides the progress UI and leaves whatever result had been set
' by then.
ErrorHandler:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function

    ''' <summary>
    ''' Collects the twelve zero and AD readings shown on the form and asks the operator whether
    ''' calibration succeeded. It passes them to frmADLogger.WUI101_ADLog together with the serial,
    ''' the verdict, an overall colour status, and the firmware and software versions. Nothing is
    ''' logged if any of the twelve boxes is empty or the operator picks Cancel.
    ''' </summary>
    Private Sub passDataADLogger()
        'Só faz a verificação se todas as caixas de texto não estiverem vazios
        If txtZero10V.Text <> "" And txtZero5V.Text <> "" And txtZero100mV.Text <> "" And txtZeroCurr0mA.Text <> "" And txtZeroCurr4mA.Text <> "" _
        And txtSpanAD10V.Text <> "" And txtSpanAD5V.Text <> "" And txtSpanAD44mV.Text <> "" And txtSpanCorrenteAD_20mA_C1.Text <> "" _
        And txtSpanAD88mV.Text <> "" And txtZeroPT100AD_C1.Text <> "" And txtSpanPT100_AD700mV.Text <> "" Then

            'Método para exibir mensagem 
            Dim resultado As DialogResult = MessageBox.Show("A calibração foi concluída com sucesso?" & vbNewLine & vbNewLine & _
                            "Sim, os valores de AD estão corretos e o equipamento foi calibrado." & vbNewLine & _
                            "Não, os valores de AD estão irregulares, o equipamento apresenta problemas." & vbNewLine & _
                            "Cancelar, algo ainda deve ser feito ou o número serial está incorreto," & vbNewLine & _
                            "não registrar valores ainda.", _
                            "Atenção", _
                            MessageBoxButtons.YesNoCancel, _
                            MessageBoxIcon.Question)

            ' Yes gives 1 and No gives 0. Cancel leaves the sub before the value is used.
            Dim intCalibOK As Integer
            If resultado = Windows.Forms.DialogResult.Yes Then
                'Sucesso
                intCalibOK = 1
            ElseIf resultado = Windows.Forms.DialogResult.No Then
                'Fracasso
                intCalibOK = 0
            ElseIf resultado = Windows.Forms.DialogResult.Cancel Then
                'Fim
                Exit Sub
            End If

            Dim strValorCalibAtual As String
            ' The status is "VERDE" only when all twelve boxes carry DefColorOK. One red box, or
            ' one still in a default colour, gives "VERMELHO".
            If txtZero10V.BackColor = DefColorOK And txtZero5V.BackColor = DefColorOK And txtZero100mV.BackColor = DefColorOK _
                And txtZeroCurr0mA.BackColor = DefColorOK And txtZeroCurr4mA.BackColor = DefColorOK And txtSpanAD10V.BackColor = DefColorOK _
                And txtSpanAD5V.BackColor = DefColorOK And txtSpanAD44mV.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C1.BackColor = DefColorOK _
                And txtSpanAD88mV.BackColor = DefColorOK And txtZeroPT100AD_C1.BackColor = DefColorOK And txtSpanPT100_AD700mV.BackColor = DefColorOK Then
                strValorCalibAtual = "VERDE"
            Else
                strValorCalibAtual = "VERMELHO"
            End If

            ' CInt rounds to the nearest whole number, with halves going to the even number, so
            ' the zero readings shown as fractions are logged rounded. Text that is not numeric
            ' raises an error here.
            Dim intZero10V As Integer = CInt(txtZero10V.Text)
            Dim intZero5V As Integer = CInt(txtZero5V.Text)
            Dim intZero100mV As Integer = CInt(txtZero100mV.Text)
            Dim intZeroCurr0mA As Integer = CInt(txtZeroCurr0mA.Text)
            Dim intZeroCurr4mA As Integer = CInt(txtZeroCurr4mA.Text)
            Dim intSpanAD10V As Integer = CInt(txtSpanAD10V.Text)
            Dim intSpanAD5V As Integer = CInt(txtSpanAD5V.Text)
            Dim intSpanAD44mV As Integer = CInt(txtSpanAD44mV.Text)
            Dim intSpanAD20mA As Integer = CInt(txtSpanCorrenteAD_20mA_C1.Text)
            Dim intSpanAD88mV As Integer = CInt(txtSpanAD88mV.Text)
            Dim intZeroPT100AD_C1 As Integer = CInt(txtZeroPT100AD_C1.Text)
            Dim intSpanPT100_AD700mV As Integer = CInt(txtSpanPT100_AD700mV.Text)

            Dim intFWMajor As Integer = 0
            Dim intFWMinor As Integer = 0
            Dim intFWRevision As Integer = 0
            Dim strFirmware As String = ""

            ' strFirmware becomes "major.minor.revision", for example "1.4.2", when
            ' FunGetFirmwareVersion returns False. When it returns True, strFirmware stays empty.
            If Not FunGetFirmwareVersion(intFWMajor, intFWMinor, intFWRevision) Then
                strFirmware = intFWMajor & "." & _
                                intFWMinor & "." & _
                                intFWRevision
            Else
                strFirmware = ""
            End If

            Dim strSWversion As String = CStr(My.Application.Info.Version.Major()) & "." & _
                            CStr(My.Application.Info.Version.Minor()) & "." & _
                            CStr(My.Application.Info.Version.Build()) & "." & _
                            CStr(My.Application.Info.Version.Revision())

            ' The serial comes from nUDSerial, whose maximum is set to 65535 on load, so this CInt
            ' stays within range.
            frmADLogger.WUI101_ADLog(CInt(nUDSerial.Value), intCalibOK, strValorCalibAtual, intZero10V, intZero5V, intZero100mV, intZeroCurr0mA, intZeroCurr4mA, intSpanAD10V, _
                                    intSpanAD5V, intSpanAD44mV, intSpanAD20mA, intSpanAD88mV, intZeroPT100AD_C1, intSpanPT100_AD700mV, _
                                    strFirmware, strSWversion)
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Reads four zero values in a fixed order, subcommands 1 to 4, each through
    ''' FunBln_WUI101_CalibrarFloat. Each value goes to its own box, coloured against its own range.
    ''' The first failed read stops the sequence with False and leaves the later boxes empty.
    ''' </summary>
    Public Function FunBln_WUI101_CalibrarZero(Optional ByVal pintTimeOut As Int32 = 2000) As Boolean

        'Definição das Variáveis

        FunBln_WUI101_CalibrarZero = False
        Application.UseWaitCursor = True
        On Error GoTo ErrorHandler

        frmPrgBar.Show()
        'Habilita status gráfico 
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        Call sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1

        Dim intFWMajor As Integer = 0
        Dim intFWMinor As Integer = 0
        Dim intFWRevision As Integer = 0
        Call FunGetFirmwareVersion(intFWMajor, intFWMinor, intFWRevision)

        frmMain.sbStatusBar_Panel3.Visible = True

        Dim lngI As Long = 0
        'Init Prg Bar Copynig
        sub_RxTxImg(False)
        lngI = lngI + 1
        Call sub_UpdatePrgBar(lngI, False)
        frmMain.sbStatusBar_Panel3.Value = lngI

        Dim intLoopCont As Integer = 0
        Dim strCMD As String = ""
        Dim sngValue As Single = 0

        ' The four boxes are cleared first, so a run that stops early shows no stale value from an
        ' earlier run.
        txtZero10V.Text = String.Empty : txtZero5V.Text = String.Empty : txtZero100mV.Text = String.Empty
        txtZeroCurr0mA.Text = String.Empty

        For intLoopCont = 1 To 4
            ' Waits 100 ms before each frame. Steps 2 and 3 also call MCO_Sub_Pausa(3) after
            ' building their frame and before sending it.
            System.Threading.Thread.Sleep(100)

            Select Case intLoopCont
                ' Frame layout: device ID, '@', password high and low byte, subcommand 1, then two
                ' zero bytes. A password of 1234 gives bytes 4 and 210.
                Case 1
                    'Zero 10V
                    strCMD = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(1) & Chr(0) & Chr(0)
                Case 2
                    'Zero 5V
                    strCMD = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(2) & Chr(0) & Chr(0)
                    Call MCO_Sub_Pausa(3, Nothing)
                Case 3
                    'Zero 100mV
                    strCMD = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(3) & Chr(0) & Chr(0)
                    Call MCO_Sub_Pausa(3, Nothing)
                Case 4
                    'Zero Corrente
                    strCMD = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(4) & Chr(0) & Chr(0)
            End Select

            sngValue = 0
            ' Each call shows and closes frmPrgBar itself and shows any error message. A failed
            ' read jumps to ErrorHandler, which returns False.
            If Not FunBln_WUI101_CalibrarFloat(strCMD, sngValue, pintTimeOut) Then
                GoTo ErrorHandler
            Else
                Select Case intLoopCont
                    ' Accepted range is 39 to 98 inclusive: 40.5 turns the box green and 38.9
                    ' turns it red. The box is coloured before its text is set.
                    Case 1
                        'Zero 10V
                        If sngValue < 39 Or sngValue > 98 Then txtZero10V.BackColor = DefColorError Else txtZero10V.BackColor = DefColorOK
                        txtZero10V.Text = sngValue.ToString
                    ' The 5 V zero is accepted from 71 to 190.
                    Case 2
                        'Zero 5V
                        If sngValue < 71 Or sngValue > 190 Then txtZero5V.BackColor = DefColorError Else txtZero5V.BackColor = DefColorOK
                        txtZero5V.Text = sngValue.ToString
                    ' The 100 mV zero is accepted from 269 to 756.
                    Case 3
                        'Zero 100mV
                        If sngValue < 269 Or sngValue > 756 Then txtZero100mV.BackColor = DefColorError Else txtZero100mV.BackColor = DefColorOK
                        txtZero100mV.Text = sngValue.ToString
                    ' The current zero is accepted from 15 to 32.
                    Case 4
                        'Zero Corrente
                        If sngValue < 15 Or sngValue > 32 Then txtZeroCurr0mA.BackColor = DefColorError Else txtZeroCurr0mA.BackColor = DefColorOK
                        txtZeroCurr0mA.Text = sngValue.ToString
                End Select
            End If
        Next intLoopCont

        ' Reached only after all four reads succeeded.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_WUI101_CalibrarZero = True
        Application.UseWaitCursor = False
        Exit Function

ErrorHandler:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function

    ''' <summary>
    ''' Single-step version for subcommand 5 that fills txtZeroCurr4mA. On a failed read it cleans
    ''' up and returns False directly rather than through ErrorHandler.
    ''' </summary>
    Public Function FunBln_WUI101_CalibrarZero4mA(Optional ByVal pintTimeOut As Int32 = 2000) As Boolean

        'Definição das Variáveis

        FunBln_WUI101_CalibrarZero4mA = False
        Application.UseWaitCursor = True
        On Error GoTo ErrorHandler

        frmPrgBar.Show()
        'Habilita status gráfico 
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        Call sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1

        Dim intFWMajor As Integer = 0
        Dim intFWMinor As Integer = 0
        Dim intFWRevision As Integer = 0
        Call FunGetFirmwareVersion(intFWMajor, intFWMinor, intFWRevision)

        frmMain.sbStatusBar_Panel3.Visible = True

        Dim lngI As Long = 0
        'Init Prg Bar Copynig
        sub_RxTxImg(False)
        lngI = lngI + 1
        Call sub_UpdatePrgBar(lngI, False)
        frmMain.sbStatusBar_Panel3.Value = lngI

        Dim intLoopCont As Integer = 0
        Dim strCMD As String = ""
        Dim sngValue As Single = 0

        txtZeroCurr4mA.Text = String.Empty


        'Antigo Calibração WUI101, valor constantes
        For intLoopCont = 1 To 1
            System.Threading.Thread.Sleep(100)

            strCMD = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(5) & Chr(0) & Chr(0)

            sngValue = 0
            If Not FunBln_WUI101_CalibrarFloat(strCMD, sngValue, pintTimeOut) Then
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Application.UseWaitCursor = False
                Exit Function
            Else
                ' Green only from 25220 to 29722: a reading of 27000 passes and 30000 turns red.
                If sngValue < 25220 Or sngValue > 29722 Then txtZeroCurr4mA.BackColor = DefColorError Else txtZeroCurr4mA.BackColor = DefColorOK
                txtZeroCurr4mA.Text = sngValue.ToString
            End If
        Next

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_WUI101_CalibrarZero4mA = True
        Application.UseWaitCursor = False
        Exit Function

ErrorHandler:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False

    End Function

    ''' <summary>
    ''' Queues subcommand 15 under CommandIndex 809 with a time-out of 1000. The frame is only
    ''' appended to gAsyncCmmdSend; this handler does not send it.
    ''' </summary>
    Private Sub cmdSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalvar.Click
        'salvar tabelas canal a canal
        'enviar dados coletados com base nas diferenças
        Dim intAsync As Long = 0
        Dim strBuffer As String = ""

        ' Option Strict is off here, so any status with bit 1 set, such as 9, counts as True, and
        ' 8 counts as False. Without bit 1 nothing is queued.
        If gintOnLineStatus And 1 Then
            ' Adds one slot: with UBound 3 the new entry is index 4, and Preserve keeps entries 0
            ' to 3.
            intAsync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intAsync)
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(15) & Chr(&H0) & Chr(&H0)
            gAsyncCmmdSend(intAsync).Buffer = strBuffer
            gAsyncCmmdSend(intAsync).TimeOut = 1000
            gAsyncCmmdSend(intAsync).CommandIndex = 809
        End If

    End Sub

    ''' <summary>
    ''' Queues subcommand 1 followed by three zero bytes, one more than the subcommand-1 frame in
    ''' FunBln_WUI101_CalibrarZero, under CommandIndex 805.
    ''' </summary>
    Private Sub cmdZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZero.Click

        Dim intAsync As Long = 0
        Dim strBuffer As String = ""

        If gintOnLineStatus And 1 Then

            intAsync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intAsync)

            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(1) & Chr(&H0) & Chr(&H0) & Chr(&H0)
            gAsyncCmmdSend(intAsync).Buffer = strBuffer
            gAsyncCmmdSend(intAsync).TimeOut = 1000
            gAsyncCmmdSend(intAsync).CommandIndex = 805

        End If

    End Sub

    ''' <summary>
    ''' Shows one span or PT100 result chosen by pintIndex. pintValor is divided by 100 where it is
    ''' used, and pintValorAD is checked against a range for that index, colouring the box green or
    ''' red. Indexes 7 to 13, 15 to 29, 33 and 34 have empty cases, and any other index not listed
    ''' matches no case; neither changes the form.
    ''' </summary>
    Public Sub SubAtualizaValorCalib(ByVal pintIndex As Integer, ByVal pintValor As Integer, ByVal pintValorAD As Integer)

        Dim sngValue As Single = 0
        Dim intTipo_EquEquipamento As Int32 = 0
        Dim strNomeEquipamento As String = ""
        ' Fills intTipo_EquEquipamento, which only case 2 reads.
        Call Sub_GetIDandNomeEqui(intTipo_EquEquipamento, strNomeEquipamento)

        Dim intFWMajor As Integer = 0
        Dim intFWMinor As Integer = 0
        Dim intFWRevision As Integer = 0
        Call FunGetFirmwareVersion(intFWMajor, intFWMinor, intFWRevision)

        Select Case pintIndex

            Case 1
                ' With pintValor 1003 the box shows 10.03 and the difference from 10 is -0.03,
                ' within ±0.05, so it turns green. With 1006 the difference is -0.06, so it turns
                ' red.
                sngValue = 10 - (pintValor / 100)
                If sngValue > 0.05 Or sngValue < -0.05 Then txtSpan10V.BackColor = DefColorError Else txtSpan10V.BackColor = DefColorOK
                txtSpan10V.Text = (pintValor / 100)

                ' The AD value for this index is accepted from 113688 to 114976.
                If pintValorAD < 113688 Or pintValorAD > 114976 Then txtSpanAD10V.BackColor = DefColorError Else txtSpanAD10V.BackColor = DefColorOK
                txtSpanAD10V.Text = pintValorAD

            Case 2
                'Sinal de menos pois, veio calculado direto de Wireless_Top

                If intTipo_EquEquipamento = 1 Then
                    ' Equipamento = WUI101
                    sngValue = 176 - (pintValor / 100)
                ElseIf intTipo_EquEquipamento = 5 Or intTipo_EquEquipamento = 6 Then
                    'Equipamento = WRIO420
                    sngValue = 150 - (pintValor / 100)
                End If

            Case 3
                ' The 88 mV AD value is accepted from 26946 to 27397.
                If pintValorAD < 26946 Or pintValorAD > 27397 Then txtSpanAD88mV.BackColor = DefColorError Else txtSpanAD88mV.BackColor = DefColorOK
                txtSpanAD88mV.Text = pintValorAD

            Case 4
                ' The 44 mV AD value is accepted from 34748 to 40239.
                If pintValorAD < 34748 Or pintValorAD > 40239 Then txtSpanAD44mV.BackColor = DefColorError Else txtSpanAD44mV.BackColor = DefColorOK
                txtSpanAD44mV.Text = pintValorAD

            Case 5
                ' The 5 V AD value is accepted from 109934 to 111557.
                If pintValorAD < 109934 Or pintValorAD > 111557 Then txtSpanAD5V.BackColor = DefColorError Else txtSpanAD5V.BackColor = DefColorOK
                txtSpanAD5V.Text = pintValorAD

            Case 6
                'Sinal de menos pois, veio calculado direto de Wireless_Top
                sngValue = 350 - (pintValor / 100)

            ' The 20 mA current AD value is accepted from 126298 to 126659.
            Case 14
                If pintValorAD < 126298 Or pintValorAD > 126659 Then txtSpanCorrenteAD_20mA_C1.BackColor = DefColorError _
                Else txtSpanCorrenteAD_20mA_C1.BackColor = DefColorOK
                txtSpanCorrenteAD_20mA_C1.Text = pintValorAD

            Case 30
                ' Reads the 16-bit value as signed: 65500 becomes -(65536 - 65500) = -36, while
                ' values up to 32767 stay as they are.
                If pintValorAD >= 32768 Then pintValorAD = ((65536 - pintValorAD) * -1)
                'Spec = 6261 +- 90 em AD
                If pintValorAD < 6171 Or pintValorAD > 6351 Then txtZeroPT100AD_C1.BackColor = DefColorError Else txtZeroPT100AD_C1.BackColor = DefColorOK
                txtZeroPT100AD_C1.Text = pintValorAD

            Case 31
                ' The PT100 span AD value is accepted from 20792 to 21364, with no sign
                ' conversion.
                If pintValorAD < 20792 Or pintValorAD > 21364 Then txtSpanPT100_AD700mV.BackColor = DefColorError Else txtSpanPT100_AD700mV.BackColor = DefColorOK
                txtSpanPT100_AD700mV.Text = pintValorAD

            Case 32
                'Inverter a máscara de Hexa
                If pintValorAD >= 32768 Then pintValorAD = ((65536 - pintValorAD) * -1)
                If pintValorAD < -100 Or pintValorAD > 100 Then txtZeroPT100AD_C1_Linha.BackColor = DefColorError _
                Else txtZeroPT100AD_C1_Linha.BackColor = DefColorOK
                txtZeroPT100AD_C1_Linha.Text = pintValorAD

            ' Index 50 updates the same box with the same conversion and range as case 30.
            Case 50
                'Inverter a máscara de Hexa
                If pintValorAD >= 32768 Then pintValorAD = ((65536 - pintValorAD) * -1)
                'Spec = 6261 +- 90 em AD
                If pintValorAD < 6171 Or pintValorAD > 6351 Then txtZeroPT100AD_C1.BackColor = DefColorError _
                Else txtZeroPT100AD_C1.BackColor = DefColorOK
                txtZeroPT100AD_C1.Text = pintValorAD

            Case 66
                'Inverter a máscara de Hexa
                If pintValorAD >= 32768 Then pintValorAD = ((65536 - pintValorAD) * -1)
                If pintValorAD < -10 Or pintValorAD > 10 Then txtZeroPT100AD_C1_Linha.BackColor = DefColorError _
                Else txtZeroPT100AD_C1_Linha.BackColor = DefColorOK
                txtZeroPT100AD_C1_Linha.Text = pintValorAD

            Case 7
            Case 8
            Case 9
            Case 10
            Case 11
            Case 12
            Case 13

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

            Case 33
            Case 34

        End Select

    End Sub

    ''' <summary>
    ''' Queues subcommand 7 under CommandIndex 806.
    ''' </summary>
    Private Sub cmdSpan10V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan10V.Click

        Dim intAsync As Long = 0
        Dim strBuffer As String = ""

        If gintOnLineStatus And 1 Then

            intAsync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intAsync)

            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(7) & Chr(&H0) & Chr(&H0)
            gAsyncCmmdSend(intAsync).Buffer = strBuffer
            gAsyncCmmdSend(intAsync).TimeOut = 1000
            gAsyncCmmdSend(intAsync).CommandIndex = 806

        End If

    End Sub

    ''' <summary>
    ''' Queues subcommand 8 under CommandIndex 810.
    ''' </summary>
    Private Sub cmdSpan5V_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan5V.Click

        Dim intAsync As Long = 0
        Dim strBuffer As String = ""

        If gintOnLineStatus And 1 Then

            intAsync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intAsync)

            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(8) & Chr(&H0) & Chr(&H0)
            gAsyncCmmdSend(intAsync).Buffer = strBuffer
            gAsyncCmmdSend(intAsync).TimeOut = 1000
            gAsyncCmmdSend(intAsync).CommandIndex = 810

        End If

    End Sub

    ''' <summary>
    ''' Bound to cmdZeroSpanSAnaCurr.Click. Queues subcommand 12 under CommandIndex 816.
    ''' </summary>
    Private Sub cmdSpan88mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroSpanSAnaCurr.Click

        Dim intAsync As Long = 0
        Dim strBuffer As String = ""

        If gintOnLineStatus And 1 Then

            intAsync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intAsync)

            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(12) & Chr(&H0) & Chr(&H0)
            gAsyncCmmdSend(intAsync).Buffer = strBuffer
            gAsyncCmmdSend(intAsync).TimeOut = 1000
            gAsyncCmmdSend(intAsync).CommandIndex = 816

        End If

    End Sub

    ''' <summary>
    ''' Queues subcommand 9 under CommandIndex 813.
    ''' </summary>
    Private Sub cmdSpan44mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpan44mV.Click

        Dim intAsync As Long = 0
        Dim strBuffer As String = ""

        If gintOnLineStatus And 1 Then

            intAsync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intAsync)

            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(9) & Chr(&H0) & Chr(&H0)
            gAsyncCmmdSend(intAsync).Buffer = strBuffer
            gAsyncCmmdSend(intAsync).TimeOut = 1000
            gAsyncCmmdSend(intAsync).CommandIndex = 813

        End If

    End Sub

    ''' <summary>
    ''' Queues subcommand 11 under CommandIndex 812.
    ''' </summary>
    Private Sub cmdSpanPT100_620mV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanPT100_620mV.Click

        Dim intAsync As Long = 0
        Dim strBuffer As String = ""

        If gintOnLineStatus And 1 Then

            intAsync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intAsync)

            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(11) & Chr(&H0) & Chr(&H0)
            gAsyncCmmdSend(intAsync).Buffer = strBuffer
            gAsyncCmmdSend(intAsync).TimeOut = 1000
            gAsyncCmmdSend(intAsync).CommandIndex = 812

        End If

    End Sub

    ''' <summary>
    ''' Queues subcommand 6 under CommandIndex 811. The slot is filled completely before the handler
    ''' returns, so the order of the three field assignments does not matter.
    ''' </summary>
    Private Sub cmdZeroPT100_C1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroPT100_C1.Click

        Dim intAsync As Long = 0
        Dim strBuffer As String = ""

        If gintOnLineStatus And 1 Then

            intAsync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intAsync)
            gAsyncCmmdSend(intAsync).CommandIndex = 811
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(6) & Chr(&H0) & Chr(&H0)
            gAsyncCmmdSend(intAsync).Buffer = strBuffer
            gAsyncCmmdSend(intAsync).TimeOut = 1000

        End If

    End Sub

    Private Sub cmdTensaoRefAD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Calls MDC_SubSendCmd11 without the bit-1 check that the queuing handlers make.
    ''' </summary>
    Private Sub cmdLerSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLerSerial.Click


        MDC_SubSendCmd11()


    End Sub

    ''' <summary>
    ''' Queues subcommand 14 carrying the serial from nUDSerial, high byte first, under CommandIndex
    ''' 815. A serial of 1000 is sent as bytes 3 and 232.
    ''' </summary>
    Private Sub cmdEnviarSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarSerial.Click

        Dim intAsync As Long = 0
        Dim strBuffer As String = ""

        If gintOnLineStatus And 1 Then

            intAsync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intAsync)

            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(14) & Chr(nUDSerial.Value \ 256) & Chr(nUDSerial.Value Mod 256)
            gAsyncCmmdSend(intAsync).Buffer = strBuffer
            gAsyncCmmdSend(intAsync).TimeOut = 1000
            gAsyncCmmdSend(intAsync).CommandIndex = 815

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
    ''' After a Yes, blanks every result box and restores SystemColors.Control. Only the form
    ''' changes; nothing is queued or sent. Because the boxes are now empty, passDataADLogger logs
    ''' nothing until all twelve readings are filled again.
    ''' </summary>
    Private Sub cmdResetCalib_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetCalib.Click

        Dim resultado As DialogResult = MessageBox.Show("Deseja realmente resetar a calibração?", "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If resultado = Windows.Forms.DialogResult.Yes Then

            txtZero10V.Text = Nothing : txtZero5V.Text = Nothing : txtZero100mV.Text = Nothing : txtZeroCurr0mA.Text = Nothing : txtZeroCurr4mA.Text = Nothing
            txtSpan44mV.Text = Nothing : txtSpanAD44mV.Text = Nothing : txtSpan88mV.Text = Nothing : txtSpanAD88mV.Text = Nothing : txtSpan5V.Text = Nothing : txtSpanAD5V.Text = Nothing : txtSpan10V.Text = Nothing : txtSpanAD10V.Text = Nothing
            txtSpanCorrente_20mA_C1.Text = Nothing : txtSpanCorrenteAD_20mA_C1.Text = Nothing
            txtZeroPT100AD_C1.Text = Nothing : txtZeroPT100AD_C1_Linha.Text = Nothing
            txtSpanPT100_700mV.Text = Nothing : txtSpanPT100_AD700mV.Text = Nothing


            txtZero10V.BackColor = SystemColors.Control : txtZero5V.BackColor = SystemColors.Control : txtZero100mV.BackColor = SystemColors.Control : txtZeroCurr0mA.BackColor = SystemColors.Control : txtZeroCurr4mA.BackColor = SystemColors.Control
            txtSpan44mV.BackColor = SystemColors.Control : txtSpanAD44mV.BackColor = SystemColors.Control : txtSpan88mV.BackColor = SystemColors.Control : txtSpanAD88mV.BackColor = SystemColors.Control
            txtSpan5V.BackColor = SystemColors.Control : txtSpanAD5V.BackColor = SystemColors.Control : txtSpan10V.BackColor = SystemColors.Control : txtSpanAD10V.BackColor = SystemColors.Control
            txtSpanCorrente_20mA_C1.BackColor = SystemColors.Control : txtSpanCorrenteAD_20mA_C1.BackColor = SystemColors.Control
            txtZeroPT100AD_C1.BackColor = SystemColors.Control : txtZeroPT100AD_C1_Linha.BackColor = SystemColors.Control
            txtSpanPT100_700mV.BackColor = SystemColors.Control : txtSpanPT100_AD700mV.BackColor = SystemColors.Control

        ElseIf resultado = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Closing raises FormClosed, which clears the unlock bit 8.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Queues subcommand 10 followed by the two zero bytes held in strChecksum, under CommandIndex
    ''' 814.
    ''' </summary>
    Private Sub cmdSpanCorrente_20mA_C1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSpanCorrente_20mA_C1.Click

        Dim intAsync As Long = 0
        Dim strBuffer As String = ""

        If gintOnLineStatus And 1 Then
            Dim strChecksum As String = ""
            intAsync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intAsync)
            gAsyncCmmdSend(intAsync).CommandIndex = 814
            strChecksum = Chr(0) & Chr(0)
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(10) & strChecksum
            gAsyncCmmdSend(intAsync).Buffer = strBuffer
            gAsyncCmmdSend(intAsync).TimeOut = 1000

        End If

    End Sub

    ''' <summary>
    ''' Queues the same subcommand-1 frame with three zero bytes as cmdZero_Click, but under
    ''' CommandIndex 807, so the two entries differ only in their index.
    ''' </summary>
    Private Sub cmdZero4mA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZero4mA.Click

        Dim intAsync As Long = 0
        Dim strBuffer As String = ""

        If gintOnLineStatus And 1 Then

            intAsync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intAsync)
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(1) & Chr(0) & Chr(0) & Chr(0)
            gAsyncCmmdSend(intAsync).Buffer = strBuffer
            gAsyncCmmdSend(intAsync).TimeOut = 1000
            gAsyncCmmdSend(intAsync).CommandIndex = 807
        End If

    End Sub

    ''' <summary>
    ''' Only after a Yes, and only with bit 1 set, queues subcommand 16 followed by four zero bytes
    ''' under CommandIndex 817. No does nothing.
    ''' </summary>
    Private Sub cmdDefaultCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefaultCal.Click

        Dim resultado As DialogResult = MessageBox.Show("Deseja realmente enviar o comando Default Calibração?", "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If resultado = Windows.Forms.DialogResult.Yes Then

            Dim intAsync As Long = 0
            Dim strBuffer As String = ""

            If gintOnLineStatus And 1 Then
                intAsync = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(intAsync)
                strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(16) & Chr(0) & Chr(0) & Chr(0) & Chr(0)
                gAsyncCmmdSend(intAsync).Buffer = strBuffer
                gAsyncCmmdSend(intAsync).TimeOut = 1000
                gAsyncCmmdSend(intAsync).CommandIndex = 817
            End If

        ElseIf resultado = Windows.Forms.DialogResult.No Then
        End If

    End Sub

    ''' <summary>
    ''' Only after a Yes, and only with bit 1 set, queues subcommand 17 with two zero bytes under
    ''' CommandIndex 818.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim resultado As DialogResult = MessageBox.Show("Deseja realmente enviar o comando Default Modbus?", "Garravel", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If resultado = Windows.Forms.DialogResult.Yes Then

            Dim intAsync As Long = 0
            Dim strBuffer As String = ""

            If gintOnLineStatus And 1 Then
                intAsync = UBound(gAsyncCmmdSend) + 1
                ReDim Preserve gAsyncCmmdSend(intAsync)
                strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWUI101 \ 256) & Chr(gintSenhaCalibWUI101 Mod 256) & Chr(17) & Chr(0) & Chr(0)
                gAsyncCmmdSend(intAsync).Buffer = strBuffer
                gAsyncCmmdSend(intAsync).TimeOut = 1000
                gAsyncCmmdSend(intAsync).CommandIndex = 818
            End If

        ElseIf resultado = Windows.Forms.DialogResult.No Then
        End If

    End Sub

    ''' <summary>
    ''' Opens frmADLogger modally, so this form waits until it closes.
    ''' </summary>
    Private Sub btnADLogger_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnADLogger.Click
        frmADLogger.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reads the password through getPassword and accepts only numbers that round into the range 0
    ''' to 32767. A valid password is stored in gintSenhaCalibWUI101, which every later frame uses.
    ''' The password frame is then queued under CommandIndex 808, the index
    ''' FunBln_WUI101_SendSenhaCalibrar looks for. An invalid password resets gintSenhaCalibWUI101
    ''' to 0, shows message 250 and queues nothing.
    ''' </summary>
    Private Sub cmdSendPasswordCal()
        'Envia a senha no início pra  permitir a calibração
        Dim intAsync As Long = 0
        Dim strBuffer As String = ""

        If gintOnLineStatus And 1 Then
            Dim intSenha As Integer = 0
            Dim strSenha As String = ""

            getPassword(strSenha)

            If IsNumeric(strSenha) Then
                ' The range is checked on the rounded value, so 32767.4 is accepted and 32767.6 is
                ' rejected.
                If Math.Round(CDbl(strSenha)) <= 32767 And Math.Round(CDbl(strSenha)) >= 0 Then
                    intSenha = CInt(strSenha)
                    ' 1234 becomes bytes 4 and 210, high byte first, the same split the other
                    ' frames compute from gintSenhaCalibWUI101.
                    strSenha = Chr(intSenha \ 256) & Chr(intSenha Mod 256)
                    gintSenhaCalibWUI101 = intSenha
                Else
                    gintSenhaCalibWUI101 = 0
                    MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                    strSenha = String.Empty
                    Exit Sub
                End If

            Else
                gintSenhaCalibWUI101 = 0
                MsgBox(GetStrings(250 + gintLanguage), MsgBoxStyle.Exclamation)
                strSenha = String.Empty
                Exit Sub
            End If

            intAsync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(intAsync)

            ' The password frame has no subcommand byte: three zero bytes follow the password
            ' directly.
            strBuffer = Chr(gbytID) & "@" & strSenha & Chr(&H0) & Chr(&H0) & Chr(&H0)
            gAsyncCmmdSend(intAsync).Buffer = strBuffer
            gAsyncCmmdSend(intAsync).TimeOut = 1000
            gAsyncCmmdSend(intAsync).CommandIndex = 808
        End If
    End Sub

    ''' <summary>
    ''' Internal layout: rebuilds the tab control with the serial tab first, then the general and
    ''' PT100 tabs, and fills the serial instructions label.
    ''' </summary>
    Private Sub ajustaTabsInterno()

        tabCalibracao.TabPages.Clear()
        tabCalibracao.TabPages.Add(TabTrocaSerial)
        TabTrocaSerial.UseWaitCursor = False

        tabCalibracao.TabPages.Add(tabGeral)
        tabGeral.UseWaitCursor = False

        tabCalibracao.TabPages.Add(tabPT100_1)
        tabPT100_1.UseWaitCursor = False

        lbInfoSerial.Text = "O Garravel registra os valores de AD de todos os equipamentos" & vbNewLine & _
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
    ''' External layout: the same tabs as the internal one, minus the serial tab, and the label text
    ''' is not set.
    ''' </summary>
    Private Sub ajustaTabsExterno()

        tabCalibracao.TabPages.Clear()
        tabCalibracao.TabPages.Add(tabGeral)
        tabGeral.UseWaitCursor = False

        tabCalibracao.TabPages.Add(tabPT100_1)
        tabPT100_1.UseWaitCursor = False

    End Sub

    ''' <summary>
    ''' Unlocks the form with the internal tabs for login level 1, or the external tabs for level 0.
    ''' Any other level changes nothing, so after FunBln_WUI101_SendSenhaCalibrar the calibration
    ''' group stays hidden and save and reset stay disabled.
    ''' </summary>
    Private Sub liberarCalibração()
        If frmADLogger.loggedLevel = 1 Then
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome

            cmdSalvar.Enabled = True
            cmdResetCalib.Enabled = True

            'Os métodos para os logins internos e externos irão configurar a calibração
            'As abas serão editadas dinamicamente dependendo do login
            ajustaTabsInterno()

            'Libera a calibração
            gbCalibracao.Visible = True

        ElseIf frmADLogger.loggedLevel = 0 Then
            gbLogin.Visible = False
            gbAcesso.Visible = True
            lblnomeCompleto.Text = frmADLogger.loggedNome & " " & frmADLogger.loggedSobrenome

            cmdSalvar.Enabled = True
            cmdResetCalib.Enabled = True

            'Os métodos para os logins internos e externos irão configurar a calibração
            'As abas serão editadas dinamicamente dependendo do login
            ajustaTabsExterno()

            'Libera a calibração
            gbCalibracao.Visible = True

        End If
    End Sub

    ''' <summary>
    ''' Both fields must be filled. frmADLogger.verificarCadastro checks them, and only on success
    ''' is the password frame queued. A failed check shows nothing from this handler.
    ''' </summary>
    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click

        If txtUsuario.Text <> "" And txtSenha.Text <> "" Then
            If frmADLogger.verificarCadastro(txtUsuario.Text, txtSenha.Text) Then
                'Se passar pela verificação, pode continuar para a calibração
                cmdSendPasswordCal()
            End If
        Else
            Exit Sub
        End If
    End Sub

    Private Sub tabPT100_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabPT100_1.Click

    End Sub
End Class
