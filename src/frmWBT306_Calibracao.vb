Option Compare Text
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Public Class frmWBT306_Calibracao
    Inherits System.Windows.Forms.Form

    ' *** Cuidado: a função desta tela é utilizada para saber a revisão do firmware do equipamento ******
    ' *** Esta versão de firmware deve ser verificada pelo menos 2 vezes (antes de ligar equipamento *****
    ' *** e após a ligação do equipamento), pois é alterada a tela de calibração cada vez que é ********
    ' *** ligado o equipamento. **************************************************************************

    Private Sub frmWBT306_Calibracao_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Passing MnuCalibracao with True re-enables the calibration menu entry once this screen
        ' is gone.
        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

        '******** Há também a necessidade de garantir que ao sair da tela de calibração não se permita a aquisição e nem o controle
        '******** manual. EX: o cara esta no Modo Controle, põe na tela de Calibração (com o Modo Controle ainda ligado), faz toda a
        '******** calibração e permanece com o Modo Controle ligado já que os requisitos da tela de calibração não abrangem isso.
        gintOnLineStatus = gintOnLineStatus And (Not 8)
    End Sub

    Private Sub frmWBT306_Calibracao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Try

            ' All three action buttons start disabled on every load.
            cmdSalvar.Enabled = False
            cmdResetCalib.Enabled = False
            cmdDefault.Enabled = False

            Me.Size = New Size(860, 640)

            txtDefaultSent.BackColor = DefColorError

            'Mudança realizada em 02/04/2013
            'Esta alteração foi realizada para alterar a leitura do nome do CLP,
            'pois com a leitura do Modbus.Ini, a versão do WBT306 nº V2.0 e V2.1
            'verificava o primeiro nome que surgia da leitura do arquivo.
            Dim intID As Integer = 0
            Dim strNomeEqui As String = ""
            Call Sub_GetIDandNomeEqui(intID, strNomeEqui)
            Dim strSQL As String
            Dim sngValue As Single
            ' The table name is built from the equipment name returned by Sub_GetIDandNomeEqui, so
            ' each device reads its own "_Config" table.
            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'CTRL' ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            ' The code treats -1 as "no value found"; a stored value of -1 cannot be told apart
            ' from a missing row.
            If sngValue <> -1 Then
                ' Only bit 0 matters here: a value of 6 (bit 0 clear) checks the enable option,
                ' and 7 checks the disable option.
                If (CLng(sngValue) And &H1) = 0 Then
                    optCtlrXSHabilita.Checked = True
                Else
                    optCtrlXSDesabi.Checked = True
                End If
            Else
                ' With no CTRL value, the enable option is unchecked and the disable option keeps
                ' whatever state it had.
                optCtlrXSHabilita.Checked = False
            End If

            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'DA1' ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If sngValue <> -1 Then
                ' NumericUpDown.Value throws if the stored value is outside the control's Minimum
                ' and Maximum, and the load stops the same way as for a missing value.
                nDUDA1.Value = Convert.ToDecimal(sngValue)
            Else
                nDUDA1.Value = 0
                ' This exception lands in the Catch below, which reports it. The remaining fields keep their
                ' previous values and Funbl_UpdateControls is not called.
                Throw New Exception("An exception has occurred.")
            End If

            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'DA2' ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngValue <> -1 Then
                nDUDA2.Value = Convert.ToDecimal(sngValue)
            Else
                nDUDA2.Value = 0
                Throw New Exception("An exception has occurred.")
            End If

            strSQL = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = 'DA4' ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngValue <> -1 Then
                nDUDA4.Value = Convert.ToDecimal(sngValue)
            Else
                nDUDA4.Value = 0
                Throw New Exception("An exception has occurred.")
            End If

            ' Any exception thrown inside Funbl_UpdateControls is also reported by this Catch, and
            ' a missing Modbus value leaves later fields unfilled.
            Funbl_UpdateControls()
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation)
        End Try
    End Sub

    ' *****************************************************
    ' *** Parte 1: Calibração
    ' *****************************************************

    Public Function Funbl_UpdateControls() As Boolean

        Dim strSQL As String = ""
        Dim sngValue As Single = 0

        Dim intID As Integer = 0
        Dim strNomeEqui As String = ""
        ' These values come from the "_Modbus" table. DA1, DA2 and DA4 are also read from
        ' "_Config" at load, and the two sets fill different controls.
        Call Sub_GetIDandNomeEqui(intID, strNomeEqui)

        ' ***************************************************
        ' *** Tudo pela calibração em Modbus
        ' ***************************************************

        strSQL = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Mnemonico = 'MXS' ;"
        sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
        If sngValue <> -1 Then
            nDUMetaXs.Value = Convert.ToDecimal(sngValue)
        Else
            nDUMetaXs.Value = 0
            ' The function has no Catch; callers must handle this exception. On a full success it
            ' still returns False, because nothing assigns its result.
            Throw New Exception("An exception has occurred.")
        End If

        strSQL = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Mnemonico = 'DA1' ;"
        sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
        If sngValue <> -1 Then
            nDUCanal1DA1.Value = Convert.ToDecimal(sngValue)
        Else
            nDUCanal1DA1.Value = 0
            Throw New Exception("An exception has occurred.")
        End If

        strSQL = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Mnemonico = 'DA2' ;"
        sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
        If sngValue <> -1 Then
            nDU_DA2.Value = Convert.ToDecimal(sngValue)
        Else
            nDU_DA2.Value = 0
            Throw New Exception("An exception has occurred.")
        End If

        strSQL = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Mnemonico = 'DA4' ;"
        sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
        If sngValue <> -1 Then
            nDUCanal4DA1.Value = Convert.ToDecimal(sngValue)
        Else
            nDUCanal4DA1.Value = 0
            Throw New Exception("An exception has occurred.")
        End If

        strSQL = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Mnemonico = 'FILD' ;"
        sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
        If sngValue <> -1 Then
            nDUFiltroDefa.Value = Convert.ToDecimal(sngValue)
        Else
            nDUFiltroDefa.Value = 0
            Throw New Exception("An exception has occurred.")
        End If

        strSQL = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Mnemonico = 'ERRD' ;"
        sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
        If sngValue <> -1 Then
            nDUErroDefa.Value = Convert.ToDecimal(sngValue)
        Else
            nDUErroDefa.Value = 0
            Throw New Exception("An exception has occurred.")
        End If

    End Function

    '*** Rotina que habilita os parâmetros de controle
    Public Function FunBln_SD300_HabilitaRegs() As Boolean
        Try
            Dim strBuffer As String
            Dim sngValue As Single

            FunBln_SD300_HabilitaRegs = False

            sngValue = 0
            Dim intValue As Integer = 0
            ' The nine-character frame is the ID byte, "@", the password split into two bytes with
            ' the high byte first, "7", then four null characters. Example: a password of 1000
            ' gives the bytes 3 and 232.
            strBuffer = Chr(gbytID) & "@" & Chr((gintSenhaCalibWBT306 \ 256)) & Chr((gintSenhaCalibWBT306 Mod 256)) & "7" & vbNullChar & vbNullChar & vbNullChar & vbNullChar
            ' This call uses a 15000 ms timeout instead of the 2000 ms default.
            If FunBln_WBT306_CalibrarFloat(strBuffer, sngValue, 15000) Then
                intValue = 17
                ' Value starts at 0, because False converts to 0.
                Dim Value As Integer = False
                Funbl_GetValueToCheckStatusCalibWBT306(Value)
                ' When bit &H200 is set, the adjustment panel is hidden and the button offers to
                ' enable adjustments. Otherwise the panel is shown and the button offers to
                ' disable them.
                If (Value And &H200) = &H200 Then
                    frmWBT306_Config.gbPrmControle.Visible = False
                    frmWBT306_Config.cmdPassword.Text = "Habilita Ajustes"
                    fun_blnCtrlShowRegCalibWBT306(False)
                Else
                    frmWBT306_Config.gbPrmControle.Visible = True
                    frmWBT306_Config.cmdPassword.Text = "Desabilita Ajustes"
                    fun_blnCtrlShowRegCalibWBT306(True)
                End If

                SubAtualizaValorCalib(intValue, sngValue, 0)
                FunBln_SD300_HabilitaRegs = True

            Else
                MsgBox(GetStrings(380 + gintLanguage), vbCritical)
            End If

            ' The monitoring form is reopened after every attempt, successful or not, so that it
            ' reflects the new state.
            If MGE_CheckIsFormOpened("frmmonitoracao") = True Then
                frmMonitoracao.Close()
                frmMonitoracao.Show()
                ' If bit 2 was set, the cyclic handler is started again on the reopened form.
                If (gintOnLineStatus And 2) = 2 Then
                    frmMonitoracao.cmdCyclic_Click(frmMonitoracao.cmdCyclic, New System.EventArgs)
                End If
            End If
        Catch ex As Exception
            Return (False)
        End Try
    End Function

    Function FunBln_WBT306_CalibrarFloat(ByVal pstrBuffer As String, ByRef psngValue As Single, Optional ByVal pintTimeOut As Integer = 2000) As Boolean

        Dim blnAnswer As Boolean
        Dim i As Integer

        Dim byteCalib(3) As Byte
        Dim strASKValue As String = ""

        FunBln_WBT306_CalibrarFloat = False
        ' From here on, every exit must turn off the wait cursor, close frmPrgBar and hide the
        ' status panel. L0 does the same when an error occurs.
        Application.UseWaitCursor = True

        On Error GoTo L0
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()

        Call Sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        Dim barPrgBar As Long = 0
        sub_RxTxImg(False)

        barPrgBar += 1
        Call Sub_UpdatePrgBar(barPrgBar, False)
        frmMain.sbStatusBar_Panel3.Value = barPrgBar
        Dim intAnswerLen As Short = 0

        ' 9 is the reply length passed to MCO_FunboolEnvRecDado.
        intAnswerLen = 9
        strASKValue = ""
        ' The loop makes a single attempt; there is no retry.
        For i = 1 To 1
            If Not (MCO_FunboolEnvRecDado(i, pstrBuffer, strASKValue, intAnswerLen, False, pintTimeOut)) Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

            If gbytTipoConexao < 2 Then  'Escoando tempo em condições extremas 27/08/2014
                Application.DoEvents()
            End If

            'Processo de envio que passa a mensagem e retorna a mensagem de confirmação
            Call MCO_Sub_GeraCRC_TCP_Com(strASKValue)
            If Len(strASKValue) > 2 Then
                If MCO_funbool_ComparaCRC(strASKValue) Then
                    ' Mid is 1-based. When the second character of the reply is &HC0, the function
                    ' returns False without showing a message.
                    If Asc(Mid(strASKValue, 2, 1)) <> &HC0 Then
                        ' The four bytes at positions 6 to 9 are stored in reverse, so position 9
                        ' goes into element 0.
                        byteCalib(0) = CByte(Asc(Mid(strASKValue, 9, 1)))
                        byteCalib(1) = CByte(Asc(Mid(strASKValue, 8, 1)))
                        byteCalib(2) = CByte(Asc(Mid(strASKValue, 7, 1)))
                        byteCalib(3) = CByte(Asc(Mid(strASKValue, 6, 1)))
                        blnAnswer = FunBln_Convert_4BytesToFloat(byteCalib, psngValue)
                        Exit For
                    ElseIf Asc(Mid(strASKValue, 2, 1)) = &HC0 Then
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                Else
                    MsgBox(GetStrings(106 + gintLanguage), vbInformation)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If
            ' This line runs only when no reply was accepted (empty, too short, or with no Exit
            ' For). It always shows the message and returns False.
            If i > 0 Then
                MsgBox(GetStrings(99 + gintLanguage), vbInformation)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
        Next i

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_WBT306_CalibrarFloat = True
        Application.UseWaitCursor = False

        '*** Grava operação de Ajustar Zero e Ajustar Span no arquivo ADLogger 05/08/2010
        If strADLogDBPath <> "" Then
            passDataADLogger()
        End If
        '******
        Exit Function

L0:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        Exit Function
    End Function

    ' *****************************************************
    ' *** Resposta dos comandos de calibração
    ' *****************************************************

    ''' <summary>
    ''' Shows the reply of a calibration command: pintIndex is the function code of the "@" frame
    ''' (enumWBT300_ComandoExec), psngValor the value the device answered. The password frame (code 0) unlocks
    ''' the screen; every other step shows its value in its box, the default lights its box. Save and the serial have no box.
    ''' </summary>
    Public Sub SubAtualizaValorCalib(ByVal pintIndex As Integer, ByVal psngValor As Single, ByVal pintValorAD As Integer)
        Dim txtValor As TextBox = Nothing

        Select Case pintIndex
            Case 0 ' cmdSendPasswordCal
                liberarCalibração()
            Case enumWBT300_ComandoExec.XS_AZERO
                txtValor = txtZeroEscalaXS
            Case enumWBT300_ComandoExec.XS_SPAN
                txtValor = txtSpanEscalaXS
            Case enumWBT300_ComandoExec.RS_AZERO
                txtValor = txtZeroEscalaRS
            Case enumWBT300_ComandoExec.RS_SPAN
                txtValor = txtSpanEscalaRS
            Case enumWBT300_ComandoExec.DA0_CONSTANTE4MA
                txtValor = txtZeroCurr20mA
            Case enumWBT300_ComandoExec.DA0_CONSTANTE20MA
                txtValor = txtSpanCurr20mA
            Case enumWBT300_ComandoExec.AD0_AZERO
                txtValor = txtZeroAD1
            Case enumWBT300_ComandoExec.AD0_SPAN
                txtValor = txtSpanAD1
            Case enumWBT300_ComandoExec.DA1_CANAL1
                txtValor = txtVC1DA_Out
            Case 10 ' Button1, beside txtVC3DA_Out
                txtValor = txtVC3DA_Out
            Case enumWBT300_ComandoExec.DA1_CONSTANTE20MA
                txtValor = txtVC4DA_Out
            Case enumWBT300_ComandoExec.DA2_CONSTANTE4MA
                txtValor = txtSaidaCurr1
            Case enumWBT300_ComandoExec.DA2_CONSTANTE20MA
                txtValor = txtSaidaCurr2
            Case enumWBT300_ComandoExec.DEFAULT_CALIB ' the light beside Default, red since the load
                txtDefaultSent.BackColor = DefColorOK
        End Select

        If txtValor IsNot Nothing Then
            txtValor.BackColor = DefColorOK
            txtValor.Text = CStr(psngValor)
        End If
    End Sub

    ''' <summary>
    ''' Records the AD values in the ADLogger: step 2 (the XS/RS scales and the rod type) once its four
    ''' boxes hold a value, else step 1 (AD input, 20 mA scale, analog and DA outputs) once its nine do.
    ''' Cancel records nothing.
    ''' </summary>
    Friend Sub passDataADLogger()
        Dim txtEtapa() As TextBox
        Dim answer As DialogResult
        Dim l_Status As Integer = 0
        Dim l_Status_Str As String = "VERDE"

        If txtZeroEscalaXS.Text <> "" And txtSpanEscalaXS.Text <> "" And txtZeroEscalaRS.Text <> "" And txtSpanEscalaRS.Text <> "" Then
            txtEtapa = New TextBox() {txtZeroEscalaXS, txtSpanEscalaXS, txtZeroEscalaRS, txtSpanEscalaRS}
        Else
            txtEtapa = New TextBox() {txtZeroAD1, txtSpanAD1, txtZeroCurr20mA, txtSpanCurr20mA, txtSaidaCurr1, txtSaidaCurr2, txtVC1DA_Out, txtVC4DA_Out, txtVC3DA_Out}
        End If
        For Each txtValor As TextBox In txtEtapa
            If txtValor.Text = "" Then Exit Sub
            If txtValor.BackColor <> DefColorOK Then l_Status_Str = "VERMELHO"
        Next

        answer = MessageBox.Show("A calibração foi concluída com sucesso?" & vbCrLf & vbCrLf & _
                                 "Sim, os valores de AD estão corretos e o equipamento foi calibrado." & vbCrLf & _
                                 "Não, os valores de AD estão irregulares, o equipamento apresenta problemas." & vbCrLf & _
                                 "Cancelar, algo ainda deve ser feito ou o número serial está incorreto," & vbCrLf & _
                                 "não registrar valores ainda.", _
                                 "Atenção", _
                                 MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If answer = Windows.Forms.DialogResult.Yes Then
            l_Status = 1
        ElseIf answer = Windows.Forms.DialogResult.No Then
            l_Status = 0
        Else
            Exit Sub
        End If

        Dim lintFirmVerMajor As Integer = 0
        Dim lintFirmVerMinor As Integer = 0
        Dim lintFirmVerRev As Integer = 0
        Dim lstrFirmVer As String = ""
        If FunGetFirmwareVersion(lintFirmVerMajor, lintFirmVerMinor, lintFirmVerRev) = False Then
            lstrFirmVer = lintFirmVerMajor & "." & lintFirmVerMinor & "." & lintFirmVerRev
        End If
        Dim lstrAppVer As String = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision

        If txtEtapa.Length = 4 Then
            frmADLogger.WBT306_ADLogP2(nUDSerial.Value, l_Status, l_Status_Str, cbTipoHaste.Text, _
                                       CSng(txtZeroEscalaXS.Text), CSng(txtSpanEscalaXS.Text), _
                                       CSng(txtZeroEscalaRS.Text), CSng(txtSpanEscalaRS.Text), _
                                       lstrFirmVer, lstrAppVer)
        Else
            frmADLogger.WBT306_ADLogP1(nUDSerial.Value, l_Status, l_Status_Str, _
                                       CSng(txtZeroAD1.Text), CSng(txtSpanAD1.Text), _
                                       CSng(txtZeroCurr20mA.Text), CSng(txtSpanCurr20mA.Text), _
                                       CSng(txtSaidaCurr1.Text), CSng(txtSaidaCurr2.Text), _
                                       CSng(txtVC1DA_Out.Text), CSng(txtVC4DA_Out.Text), CSng(txtVC3DA_Out.Text), _
                                       lstrFirmVer, lstrAppVer)
        End If
    End Sub

End Class
