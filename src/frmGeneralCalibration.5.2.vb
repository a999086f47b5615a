' Sends a calibration command to the connected device, waits for a single reply, and returns two
' 16-bit readings taken from it, while a progress form, the main status bar and the wait cursor
' show that work is going on. When the reply is accepted and an AD logger database path is set,
' the calibration function calls passDataADLogger. That method checks the firmware version and
' equipment type, requires every calibration text box to be filled, asks the operator to confirm,
' and hands the values to frmADLogger. Each exit path of the calibration function closes the
' progress form, hides the status bar and clears the wait cursor. Runtime errors raised in either
' method during a call end at the calibration function's Err_Main handler.
Option Compare Text

Imports MathNet.Numerics
Imports System.Resources
Imports System.Data.OleDb
Imports System.IO.Ports
Imports System.threading.thread
Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices
Imports Microsoft.VisualBasic.Compatibility
Imports System.Math
Imports Microsoft.VisualBasic.Logging
Imports System.Net.Sockets
Imports System.Net.IPAddress

Partial Public Class frmGeneralCalibration
    Inherits System.Windows.Forms.Form

#Region "Calibrar"
    ''' <summary>
    ''' Returns True only when a reply passes the CRC check and its second byte is not 192; in that
    ''' case the two ByRef integers receive readings decoded from that reply. pintTimeOut is passed
    ''' unchanged to MCO_FunboolEnvRecDado.
    ''' </summary>
    Public Function FunBln_WUI211_WUC711_Calibrar(ByVal pstrBuffer As String, ByRef pintBufferIn As Integer, ByRef pintBufferInAD As Integer, Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim FunBooTA As Boolean
        Dim FunBytTentEnvId As Integer = 0
        Dim strResposta As String = ""
        ' Every early Exit Function below, and an error raised before success is set, leaves this
        ' False.
        FunBln_WUI211_WUC711_Calibrar = False

        Application.UseWaitCursor = True 'A1.4.1 Efeito na Est cursor
        ' The error handler is installed only after the wait cursor is set, so Err_Main always has
        ' a cursor to restore.
        On Error GoTo Err_Main
        frmPrgBar.Show()
        Call sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront() 'A1.4.1 Coloca imagem RX off na frente
        ' The progress display is configured for a single step, and the status bar range is 0 to
        ' 1. Setting j to 1 and assigning it as the value therefore shows the bar already full for
        ' this one exchange.
        Call sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0 'Mostra barra...
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        Dim j As Long = 0
        Call sub_RxTxImg(False) 'A1.6.4
        j = j + 1
        Call sub_UpdatePrgBar(CInt(j), False) 'A1.4.1
        'A1.4.1 Fim

        frmMain.sbStatusBar_Panel3.Value = CInt(j) 'Mostra barra...
        Dim intTentIdReceb As Short = 0 'A1.4.1
        ' This count of 9 is passed to the send/receive routine together with the timeout,
        ' alongside the attempt id below.
        intTentIdReceb = 9 'A1.6.0 (1.6.1) 4,3[s]
        strResposta = ""
        FunBytTentEnvId = 1

        ' FunBytTentEnvId starts at 1, and every path through the body either exits the loop or
        ' exits the function. The body therefore runs exactly once, and the increment at the
        ' bottom is never reached.
        Do While FunBytTentEnvId <= 1
            ' strResposta is filled ByRef with the raw reply. A False result means no usable
            ' exchange happened, so the UI is reset and the function returns False without showing
            ' a message.
            FunBooTA = MCO_FunboolEnvRecDado(CByte(FunBytTentEnvId), pstrBuffer, strResposta, intTentIdReceb, False, pintTimeOut)
            If FunBooTA = False Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False 'A1.4.1 Efeito na Est cursor
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

            ' Pending window messages are pumped only for connection types below 2, so the form
            ' stays responsive on those links after the blocking exchange.
            If gbytTipoConexao < 2 Then
                Application.DoEvents() 'A1.6.7 Move para cá
            End If


            ' strResposta is passed to the CRC routine before its length and CRC are checked
            ' below.
            Call MCO_Sub_GeraCRC_TCP_Com(strResposta)

            ' Replies of two characters or fewer skip all decoding and fall through to the error
            ' message for attempt ids above zero.
            If Len(strResposta) > 2 Then
                If MCO_funbool_ComparaCRC(strResposta) = True Then 'A1.4.1 Inclui este if true neste else (Antes estava "<>False")
                    ' The second reply byte selects the outcome. Any value other than 192 is a
                    ' data reply, while 192 makes the function return False silently.
                    If Asc(Mid(strResposta, 2, 1)) <> 192 Then 'A1.4.1
                        ' Each reading is a big-endian 16-bit value built from two reply
                        ' characters. For example, characters 6 and 7 with codes 1 and 44 give
                        ' 1*256+44 = 300. Characters 8 and 9 form the AD reading the same way.
                        pintBufferIn = Asc(Mid(strResposta, 6, 1)) * 256 + Asc(Mid(strResposta, 7, 1))
                        pintBufferInAD = Asc(Mid(strResposta, 8, 1)) * 256 + Asc(Mid(strResposta, 9, 1))
                        Exit Do
                    Else
                        ' This test repeats the outer condition, so this branch always exits. No
                        ' message is shown, unlike the CRC and short-reply cases.
                        If Asc(Mid(strResposta, 2, 1)) = 192 Then
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If
                Else
                    ' A CRC mismatch shows the localized message chosen by offsetting index 106
                    ' with gintLanguage, then returns False.
                    MsgBox(GetStrings(106 + gintLanguage), vbInformation)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            Else
            End If
            ' This is reached only for a reply of two characters or fewer. Because the id is 1,
            ' the localized message at 99 plus gintLanguage is always shown, and the function
            ' returns False.
            If FunBytTentEnvId > 0 Then
                MsgBox(GetStrings(99 + gintLanguage), vbInformation)
                Application.UseWaitCursor = False 'A1.4.1 Efeito na Est cursor
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
            FunBytTentEnvId = FunBytTentEnvId + 1
        Loop

        ' The UI is restored before the AD logger step, so the confirmation dialog it may show is
        ' not covered by the progress form.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        ' True is set before logging: the reply was good. An error raised inside passDataADLogger
        ' jumps to Err_Main, which reports it, and the function still returns True.
        FunBln_WUI211_WUC711_Calibrar = True
        Application.UseWaitCursor = False 'A1.4.1 Efeito na Est cursor

        'Verifica se versão do FW é >= 2.9 para passar para o AD Logger
        If strADLogDBPath = "" Then
        Else
            ' This runs after the success value is set, so Cancel or any other outcome of the
            ' logging step does not change the True already decided.
            passDataADLogger()
        End If

        Exit Function
' Cleanup shared by any runtime error. It hides the progress form and the status bar, clears
' the wait cursor and shows the error message.
Err_Main:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False 'A1.4.1 Efeito na Est cursor
        MsgBox(Err.Description, vbExclamation)
    End Function

    ''' <summary>
    ''' Logging happens only when the firmware is at least 2.9, the equipment type is 5 or 6, and
    ''' every text box for that type is non-empty. Any other case returns silently without logging.
    ''' </summary>
    Private Sub passDataADLogger()
        Dim ver1, ver2, ver3 As Integer
        ver1 = 0
        ver2 = 0
        ver3 = 0

        Dim strFW As String
        strFW = ""
        ' The version string is built only when FunGetFirmwareVersion returns False; otherwise
        ' strFW stays empty. ver1 to ver3 are ByRef, so the version check below uses whatever
        ' values the call left in them.
        If FunGetFirmwareVersion(ver1, ver2, ver3) = False Then
            strFW = ver1 & "." & ver2 & "." & ver3
        Else
            strFW = ""
        End If

        Dim tipoEquipamento As Integer
        tipoEquipamento = 0
        Dim nomeEquipamento As String
        nomeEquipamento = ""
        ' The type code is filled ByRef; nomeEquipamento is read here but not used afterwards.
        Sub_GetIDandNomeEqui(tipoEquipamento, nomeEquipamento) 'A1.6.0

        ' Example: 2.9 and 3.0 pass, 2.8 fails. With the initial zeros left in place, the check
        ' fails and nothing is logged.
        If ver1 > 2 Or (ver1 = 2 And ver2 >= 9) Then
            ' Type 5 logs sixteen current channels, C1 to C16, through WUI211_16V2ADLog.
            If tipoEquipamento = 5 Then 'WUI-211
                ' If any field is blank, the whole branch is skipped without a message, so a
                ' partial calibration is never recorded.
                If Not txtZero10V.Text = "" And Not txtZero5V.Text = "" And Not txtZero88mV.Text = "" And Not txtZero44mV.Text = "" And _
                    Not txtSpanAD44mV.Text = "" And Not txtSpanAD88mV.Text = "" And Not txtSpanAD10V.Text = "" And Not txtSpanAD5V.Text = "" And _
                    Not txtZero20mA.Text = "" And Not txtSpanSAnaCorrenteAD.Text = "" And Not txtZero176mV.Text = "" And Not txtSpanAD176mV.Text = "" And _
                    Not txtPT100_1Temp_Out.Text = "" And Not txtSpanCorrenteAD_20mA_C1.Text = "" And Not txtSpanCorrenteAD_20mA_C2.Text = "" And _
                    Not txtSpanCorrenteAD_20mA_C3.Text = "" And Not txtSpanCorrenteAD_20mA_C4.Text = "" And Not txtSpanCorrenteAD_20mA_C5.Text = "" And _
                    Not txtSpanCorrenteAD_20mA_C6.Text = "" And Not txtSpanCorrenteAD_20mA_C7.Text = "" And Not txtSpanCorrenteAD_20mA_C8.Text = "" And _
                    Not txtSpanCorrenteAD_20mA_C9.Text = "" And Not txtSpanCorrenteAD_20mA_C10.Text = "" And Not txtSpanCorrenteAD_20mA_C11.Text = "" And _
                    Not txtSpanCorrenteAD_20mA_C12.Text = "" And Not txtSpanCorrenteAD_20mA_C13.Text = "" And Not txtSpanCorrenteAD_20mA_C14.Text = "" And _
                    Not txtSpanCorrenteAD_20mA_C15.Text = "" And Not txtSpanCorrenteAD_20mA_C16.Text = "" And Not txtZeroPT100AD_1.Text = "" And _
                    Not txtSpanPT100_AD620mV.Text = "" And Not txtZeroCu10AD.Text = "" And Not txtSpanCu10AD.Text = "" Then
                    Dim status As Integer
                    Dim result As System.Windows.Forms.DialogResult
                    ' Closing this Yes/No/Cancel box from its title bar returns Cancel, so it is
                    ' treated the same as pressing Cancel.
                    result = MessageBox.Show _
                             ("A calibração foi concluída com sucesso?" & vbCrLf & vbCrLf & _
                              "Sim, os valores de AD estão corretos e o equipamento foi calibrado." & vbCrLf & _
                              "Não, os valores de AD estão irregulares, o equipamento apresenta problemas." & vbCrLf & _
                              "Cancelar, algo ainda deve ser feito ou o número serial está incorreto," & vbCrLf & _
                              "não registrar valores ainda.", "Atenção", _
                    MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    ' Status is 1 for Yes and 0 for No. The operator's answer is stored separately
                    ' from the colour-based result computed next.
                    If result = System.Windows.Forms.DialogResult.Yes Then
                        status = 1
                    ElseIf result = System.Windows.Forms.DialogResult.No Then
                        status = 0
                    ElseIf result = System.Windows.Forms.DialogResult.Cancel Then
                        ' Cancel leaves the sub before any value is converted or logged.
                        Exit Sub
                    End If

                    Dim resultado As String
                    ' The result is "VERDE" only when every field listed here has the DefColorOK
                    ' background; one field of any other colour makes it "VERMELHO". The check
                    ' compares colours only and does not look at the numbers themselves.
                    If txtZero10V.BackColor = DefColorOK And txtZero5V.BackColor = DefColorOK And txtZero88mV.BackColor = DefColorOK And txtZero44mV.BackColor = DefColorOK And _
                        txtSpanAD44mV.BackColor = DefColorOK And txtSpanAD88mV.BackColor = DefColorOK And txtSpanAD10V.BackColor = DefColorOK And txtSpanAD5V.BackColor = DefColorOK And _
                        txtZero20mA.BackColor = DefColorOK And txtSpanSAnaCorrenteAD.BackColor = DefColorOK And txtZero176mV.BackColor = DefColorOK And txtSpanAD176mV.BackColor = DefColorOK And _
                        txtPT100_1Temp_Out.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C1.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C2.BackColor = DefColorOK And _
                        txtSpanCorrenteAD_20mA_C3.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C4.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C5.BackColor = DefColorOK And _
                        txtSpanCorrenteAD_20mA_C6.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C7.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C8.BackColor = DefColorOK And _
                        txtSpanCorrenteAD_20mA_C9.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C10.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C11.BackColor = DefColorOK And _
                        txtSpanCorrenteAD_20mA_C12.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C13.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C14.BackColor = DefColorOK And _
                        txtSpanCorrenteAD_20mA_C15.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C16.BackColor = DefColorOK And _
                        txtZeroPT100AD_1.BackColor = DefColorOK And txtSpanPT100_AD620mV.BackColor = DefColorOK And txtZeroCu10AD.BackColor = DefColorOK And txtSpanCu10AD.BackColor = DefColorOK Then
                        resultado = "VERDE"
                    Else
                        resultado = "VERMELHO"
                    End If

                    ' All values are Integer except spanSnsTerm_Out, which keeps the PT100 output
                    ' text as typed.
                    Dim zero10v_AD, zero5v_AD, zero88mV_AD, zero44mV_AD, spanAD44mV, spanAD88mV, spanAD10V, spanAD5V, zero20mA_AD, spanSnsCorAD, zero176mV_AD, spanAD176mV As Integer, spanSnsTerm_Out As String, spanTermCorAD_C1, spanTermCorAD_C2, spanTermCorAD_C3, spanTermCorAD_C4, spanTermCorAD_C5, spanTermCorAD_C6, spanTermCorAD_C7, _
                        spanTermCorAD_C8, spanTermCorAD_C9, spanTermCorAD_C10, spanTermCorAD_C11, spanTermCorAD_C12, spanTermCorAD_C13, spanTermCorAD_C14, spanTermCorAD_C15, spanTermCorAD_C16, zeroTermAD_1, spanTerm_AD620mV, zeroCu10_AD, spanCu10_AD As Integer
                    ' These assignments convert String to Integer implicitly. A non-numeric entry
                    ' throws here, before logging, and the error reaches Err_Main in the calling
                    ' function.
                    zero10v_AD = txtZero10V.Text
                    zero5v_AD = txtZero5V.Text
                    zero88mV_AD = txtZero88mV.Text
                    zero44mV_AD = txtZero44mV.Text
                    spanAD44mV = txtSpanAD44mV.Text
                    spanAD88mV = txtSpanAD88mV.Text
                    spanAD10V = txtSpanAD10V.Text
                    spanAD5V = txtSpanAD5V.Text
                    zero20mA_AD = txtZero20mA.Text
                    zero176mV_AD = txtZero176mV.Text
                    spanAD176mV = txtSpanAD176mV.Text
                    spanSnsCorAD = txtSpanSAnaCorrenteAD.Text
                    ' The temperature output is copied as text, so no numeric conversion can fail
                    ' for this field.
                    spanSnsTerm_Out = txtPT100_1Temp_Out.Text
                    spanTermCorAD_C1 = txtSpanCorrenteAD_20mA_C1.Text
                    spanTermCorAD_C2 = txtSpanCorrenteAD_20mA_C2.Text
                    spanTermCorAD_C3 = txtSpanCorrenteAD_20mA_C3.Text
                    spanTermCorAD_C4 = txtSpanCorrenteAD_20mA_C4.Text
                    spanTermCorAD_C5 = txtSpanCorrenteAD_20mA_C5.Text
                    spanTermCorAD_C6 = txtSpanCorrenteAD_20mA_C6.Text
                    spanTermCorAD_C7 = txtSpanCorrenteAD_20mA_C7.Text
                    spanTermCorAD_C8 = txtSpanCorrenteAD_20mA_C8.Text
                    spanTermCorAD_C9 = txtSpanCorrenteAD_20mA_C9.Text
                    spanTermCorAD_C10 = txtSpanCorrenteAD_20mA_C10.Text
                    spanTermCorAD_C11 = txtSpanCorrenteAD_20mA_C11.Text
                    spanTermCorAD_C12 = txtSpanCorrenteAD_20mA_C12.Text
                    spanTermCorAD_C13 = txtSpanCorrenteAD_20mA_C13.Text
                    spanTermCorAD_C14 = txtSpanCorrenteAD_20mA_C14.Text
                    spanTermCorAD_C15 = txtSpanCorrenteAD_20mA_C15.Text
                    spanTermCorAD_C16 = txtSpanCorrenteAD_20mA_C16.Text
                    zeroTermAD_1 = txtZeroPT100AD_1.Text
                    spanTerm_AD620mV = txtSpanPT100_AD620mV.Text
                    zeroCu10_AD = txtZeroCu10AD.Text
                    spanCu10_AD = txtSpanCu10AD.Text

                    Dim verPrsDesk As String
                    ' The desktop program's four-part version, Major.Minor.Build.Revision, is
                    ' logged next to the firmware string so each record shows both sides.
                    verPrsDesk = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision

                    ' The serial comes from the numeric up-down control and is converted to Int32.
                    ' The argument order must match WUI211_16V2ADLog's parameter list, because the
                    ' values are passed by position.
                    frmADLogger.WUI211_16V2ADLog(Convert.ToInt32(nUDSerial.Value), status, resultado, zero10v_AD, zero5v_AD, zero88mV_AD, zero44mV_AD, _
                    spanAD44mV, spanAD88mV, spanAD10V, spanAD5V, zero20mA_AD, zero176mV_AD, spanAD176mV, spanSnsCorAD, spanSnsTerm_Out, _
                    spanTermCorAD_C1, spanTermCorAD_C2, spanTermCorAD_C3, spanTermCorAD_C4, spanTermCorAD_C5, spanTermCorAD_C6, spanTermCorAD_C7, _
                    spanTermCorAD_C8, spanTermCorAD_C9, spanTermCorAD_C10, spanTermCorAD_C11, spanTermCorAD_C12, spanTermCorAD_C13, spanTermCorAD_C14, _
                    spanTermCorAD_C15, spanTermCorAD_C16, zeroTermAD_1, spanTerm_AD620mV, zeroCu10_AD, spanCu10_AD, strFW, verPrsDesk)
                End If
            ElseIf tipoEquipamento = 6 Then 'WUI-210
                ' Type 6 uses the same checks as type 5 but requires only channels C1 to C10.
                ' Blank C11 to C16 fields do not block logging for this type.
                If Not txtZero10V.Text = "" And Not txtZero5V.Text = "" And Not txtZero88mV.Text = "" And Not txtZero44mV.Text = "" And _
                    Not txtSpanAD44mV.Text = "" And Not txtSpanAD88mV.Text = "" And Not txtSpanAD10V.Text = "" And Not txtSpanAD5V.Text = "" And _
                    Not txtZero20mA.Text = "" And Not txtSpanSAnaCorrenteAD.Text = "" And Not txtZero176mV.Text = "" And Not txtSpanAD176mV.Text = "" And _
                    Not txtPT100_1Temp_Out.Text = "" And Not txtSpanCorrenteAD_20mA_C1.Text = "" And Not txtSpanCorrenteAD_20mA_C2.Text = "" And _
                    Not txtSpanCorrenteAD_20mA_C3.Text = "" And Not txtSpanCorrenteAD_20mA_C4.Text = "" And Not txtSpanCorrenteAD_20mA_C5.Text = "" And _
                    Not txtSpanCorrenteAD_20mA_C6.Text = "" And Not txtSpanCorrenteAD_20mA_C7.Text = "" And Not txtSpanCorrenteAD_20mA_C8.Text = "" And _
                    Not txtSpanCorrenteAD_20mA_C9.Text = "" And Not txtSpanCorrenteAD_20mA_C10.Text = "" And Not txtZeroPT100AD_1.Text = "" And _
                    Not txtSpanPT100_AD620mV.Text = "" And Not txtZeroCu10AD.Text = "" And Not txtSpanCu10AD.Text = "" Then
                    Dim status As Integer
                    Dim result As System.Windows.Forms.DialogResult
                    ' Same confirmation as type 5: Yes gives status 1, No gives 0, and Cancel or
                    ' closing the box records nothing.
                    result = MessageBox.Show _
                             ("A calibração foi concluída com sucesso?" & vbCrLf & vbCrLf & _
                              "Sim, os valores de AD estão corretos e o equipamento foi calibrado." & vbCrLf & _
                              "Não, os valores de AD estão irregulares, o equipamento apresenta problemas." & vbCrLf & _
                              "Cancelar, algo ainda deve ser feito ou o número serial está incorreto," & vbCrLf & _
                              "não registrar valores ainda.", "Atenção", _
                    MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    If result = System.Windows.Forms.DialogResult.Yes Then
                        status = 1
                    ElseIf result = System.Windows.Forms.DialogResult.No Then
                        status = 0
                    ElseIf result = System.Windows.Forms.DialogResult.Cancel Then
                        Exit Sub
                    End If

                    Dim resultado As String
                    ' The colour check covers only the fields this type logs, so C11 to C16 do not
                    ' affect the result.
                    If txtZero10V.BackColor = DefColorOK And txtZero5V.BackColor = DefColorOK And txtZero88mV.BackColor = DefColorOK And txtZero44mV.BackColor = DefColorOK And _
                        txtSpanAD44mV.BackColor = DefColorOK And txtSpanAD88mV.BackColor = DefColorOK And txtSpanAD10V.BackColor = DefColorOK And txtSpanAD5V.BackColor = DefColorOK And _
                        txtZero20mA.BackColor = DefColorOK And txtSpanSAnaCorrenteAD.BackColor = DefColorOK And txtZero176mV.BackColor = DefColorOK And txtSpanAD176mV.BackColor = DefColorOK And _
                        txtPT100_1Temp_Out.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C1.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C2.BackColor = DefColorOK And _
                        txtSpanCorrenteAD_20mA_C3.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C4.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C5.BackColor = DefColorOK And _
                        txtSpanCorrenteAD_20mA_C6.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C7.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C8.BackColor = DefColorOK And _
                        txtSpanCorrenteAD_20mA_C9.BackColor = DefColorOK And txtSpanCorrenteAD_20mA_C10.BackColor = DefColorOK And _
                        txtZeroPT100AD_1.BackColor = DefColorOK And txtSpanPT100_AD620mV.BackColor = DefColorOK And txtZeroCu10AD.BackColor = DefColorOK And txtSpanCu10AD.BackColor = DefColorOK Then
                        resultado = "VERDE"
                    Else
                        resultado = "VERMELHO"
                    End If

                    Dim zero10v_AD, zero5v_AD, zero88mV_AD, zero44mV_AD, spanAD44mV, spanAD88mV, spanAD10V, spanAD5V, zero20mA_AD, spanSnsCorAD, zero176mV_AD, spanAD176mV As Integer, spanSnsTerm_Out As String, spanTermCorAD_C1, spanTermCorAD_C2, spanTermCorAD_C3, spanTermCorAD_C4, spanTermCorAD_C5, spanTermCorAD_C6, spanTermCorAD_C7, _
                        spanTermCorAD_C8, spanTermCorAD_C9, spanTermCorAD_C10, zeroTermAD_1, spanTerm_AD620mV, zeroCu10_AD, spanCu10_AD As Integer
                    ' The same implicit conversions as for type 5 apply, and a non-numeric entry
                    ' stops the sub before logging.
                    zero10v_AD = txtZero10V.Text
                    zero5v_AD = txtZero5V.Text
                    zero88mV_AD = txtZero88mV.Text
                    zero44mV_AD = txtZero44mV.Text
                    spanAD44mV = txtSpanAD44mV.Text
                    spanAD88mV = txtSpanAD88mV.Text
                    spanAD10V = txtSpanAD10V.Text
                    spanAD5V = txtSpanAD5V.Text
                    zero20mA_AD = txtZero20mA.Text
                    zero176mV_AD = txtZero176mV.Text
                    spanAD176mV = txtSpanAD176mV.Text
                    spanSnsCorAD = txtSpanSAnaCorrenteAD.Text
                    spanSnsTerm_Out = txtPT100_1Temp_Out.Text
                    spanTermCorAD_C1 = txtSpanCorrenteAD_20mA_C1.Text
                    spanTermCorAD_C2 = txtSpanCorrenteAD_20mA_C2.Text
                    spanTermCorAD_C3 = txtSpanCorrenteAD_20mA_C3.Text
                    spanTermCorAD_C4 = txtSpanCorrenteAD_20mA_C4.Text
                    spanTermCorAD_C5 = txtSpanCorrenteAD_20mA_C5.Text
                    spanTermCorAD_C6 = txtSpanCorrenteAD_20mA_C6.Text
                    spanTermCorAD_C7 = txtSpanCorrenteAD_20mA_C7.Text
                    spanTermCorAD_C8 = txtSpanCorrenteAD_20mA_C8.Text
                    spanTermCorAD_C9 = txtSpanCorrenteAD_20mA_C9.Text
                    spanTermCorAD_C10 = txtSpanCorrenteAD_20mA_C10.Text
                    zeroTermAD_1 = txtZeroPT100AD_1.Text
                    spanTerm_AD620mV = txtSpanPT100_AD620mV.Text
                    zeroCu10_AD = txtZeroCu10AD.Text
                    spanCu10_AD = txtSpanCu10AD.Text

                    Dim verPrsDesk As String
                    verPrsDesk = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision

                    ' This calls WUI211_10V2ADLog, which takes ten current channels; the remaining
                    ' arguments are in the same order as the type 5 call.
                    frmADLogger.WUI211_10V2ADLog(Convert.ToInt32(nUDSerial.Value), status, resultado, zero10v_AD, zero5v_AD, zero88mV_AD, zero44mV_AD, _
                    spanAD44mV, spanAD88mV, spanAD10V, spanAD5V, zero20mA_AD, zero176mV_AD, spanAD176mV, spanSnsCorAD, spanSnsTerm_Out, _
                    spanTermCorAD_C1, spanTermCorAD_C2, spanTermCorAD_C3, spanTermCorAD_C4, spanTermCorAD_C5, spanTermCorAD_C6, spanTermCorAD_C7, _
                    spanTermCorAD_C8, spanTermCorAD_C9, spanTermCorAD_C10, zeroTermAD_1, spanTerm_AD620mV, zeroCu10_AD, spanCu10_AD, strFW, verPrsDesk)
                End If
            End If
        End If
    End Sub
#End Region

End Class
