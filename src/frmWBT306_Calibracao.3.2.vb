' Loads calibration settings for the current equipment from Trab.mdb into the form's controls, and
' runs one device exchange that returns a float value. Sub_GetIDandNomeEqui supplies the equipment
' name that prefixes the _Config and _Modbus table names. Load reads the _Config rows first and
' then calls Funbl_UpdateControls for the _Modbus rows; a missing row stops the chain with one
' exception. FunBln_SD300_HabilitaRegs builds a request frame and hands it to
' FunBln_WBT306_CalibrarFloat, which sends it, validates the reply and decodes four bytes into a
' Single. A status check then decides whether the adjustment controls on frmWBT306_Config are
' shown, and bit flags in the shared gintOnLineStatus are cleared on close and tested before
' cyclic monitoring restarts.
Option Compare Text
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.ControlChars
Imports System.Math
Imports System.Data.SqlClient
Imports MathNet.Numerics
Partial Public Class frmWBT306_Calibracao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Restores the calibration menu entry through frmMain and clears only the bit with value 8 in
    ''' gintOnLineStatus, leaving the other flags unchanged; for example 13 becomes 5.
    ''' </summary>
    Private Sub frmWBT306_Calibracao_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs)
        frmMain.sub_AjustaMenuToolBar(frmMain.MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
        gintOnLineStatus = gintOnLineStatus And (Not 8)
    End Sub

    ''' <summary>
    ''' Every read below counts as failed when MDBFunSng_GetValueFromConfig returns -1, so a row
    ''' whose stored value is exactly -1 cannot be told apart from a missing row.
    ''' </summary>
    Private Sub frmWBT306_Calibracao_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            'Desabilita a primeira vez que o form é carregado.
            cmdSalvar.Enabled = False
            cmdResetCalib.Enabled = False
            cmdDefault.Enabled = False
            Me.Size = New System.Drawing.Size(860, 640)
            txtDefaultSent.BackColor = DefColorError
            Dim intID As Integer = 0
            Dim strNomeEqui As String = ""
            Call Sub_GetIDandNomeEqui(intID, strNomeEqui)
            Dim strSql As String = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = " & "'" & "CTRL" & "'" & " ;"
            Dim sngValue As Single = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            If sngValue <> -1 Then
                ' Only bit 0 of CTRL matters: 6 And 1 = 0 checks optCtlrXSHabilita, and 5 And 1 =
                ' 1 checks optCtrlXSDesabi. CLng rounds half to even first, so 2.5 becomes 2 and
                ' counts as even.
                If CInt(CLng(sngValue) And &H1) = 0 Then
                    optCtlrXSHabilita.Checked = True
                Else
                    optCtrlXSDesabi.Checked = True
                End If
            Else
                ' On a failed read, optCtlrXSHabilita is unchecked here and optCtrlXSDesabi is
                ' left in whatever state it already had.
                optCtlrXSHabilita.Checked = False
            End If

            '------------------------------------------------------------------
            'Carrega os valores armazenados no banco no DA1
            strSql = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = " & "'" & "DA1" & "'" & " ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            If sngValue <> -1 Then
                nDUDA1.Value = CDec(sngValue)
            Else
                nDUDA1.Value = CDec(0)
                ' The Catch below reports this, but DA2, DA4 and every Funbl_UpdateControls field
                ' keep their designer values. Each read depends on all earlier ones succeeding.
                Throw New Exception("An exception has occurred.")
            End If
            '------------------------------------------------------------------
            'Carrega os valores armazenados no banco no DA2
            strSql = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = " & "'" & "DA2" & "'" & " ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            If sngValue <> -1 Then
                nDUDA2.Value = CDec(sngValue)
            Else
                nDUDA2.Value = CDec(0)
                Throw New Exception("An exception has occurred.")
            End If
            '------------------------------------------------------------------
            'Carrega os valores armazenados no banco no DA4
            strSql = "SELECT * FROM [" & strNomeEqui & "_Config] WHERE Mnemonico = " & "'" & "DA4" & "'" & " ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
            If sngValue <> -1 Then
                nDUDA4.Value = CDec(sngValue)
            Else
                nDUDA4.Value = CDec(0)
                Throw New Exception("An exception has occurred.")
            End If
            ' Runs only after all three DA reads from _Config have succeeded; anything it throws
            ' reaches the same Catch, so one message box covers both tables.
            Funbl_UpdateControls()
        Catch ex As Exception
            ' Every failure path throws the same fixed text, so the message does not say which
            ' mnemonic was missing.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Fills six controls from the _Modbus table in the order MXS, DA1, DA2, DA4, FILD, ERRD. There
    ''' is no handler here, so a missing row zeroes its control, leaves the later controls untouched
    ''' and passes the exception to the caller.
    ''' </summary>
    Public Function Funbl_UpdateControls() As Boolean
        Dim strSql As String = ""
        Dim sngValue As Single = 0
        Dim intID As Integer = 0
        Dim strNomeEqui As String = ""
        Call Sub_GetIDandNomeEqui(intID, strNomeEqui)
        ' The DA1, DA2 and DA4 keys that Load reads from _Config are read here from _Modbus, into
        ' a different set of controls.
        strSql = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Mnemonico = " & "'" & "MXS" & "'" & " ;"
        sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
        If sngValue <> -1 Then
            nDUMetaXs.Value = CDec(sngValue)
        Else
            nDUMetaXs.Value = CDec(0)
            Throw New Exception("An exception has occurred.")
        End If
        '------------------------------------------------------------------
        'Carrega os valores armazenados no banco no DA1
        strSql = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Mnemonico = " & "'" & "DA1" & "'" & " ;"
        sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
        If sngValue <> -1 Then
            nDUCanal1DA1.Value = CDec(sngValue)
        Else
            nDUCanal1DA1.Value = CDec(0)
            Throw New Exception("An exception has occurred.")
        End If
        '------------------------------------------------------------------
        'Carrega os valores armazenados no banco no DA2
        strSql = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Mnemonico = " & "'" & "DA2" & "'" & " ;"
        sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
        If sngValue <> -1 Then
            nDU_DA2.Value = CDec(sngValue)
        Else
            nDU_DA2.Value = CDec(0)
            Throw New Exception("An exception has occurred.")
        End If
        '------------------------------------------------------------------
        'Carrega os valores armazenados no banco no DA4
        strSql = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Mnemonico = " & "'" & "DA4" & "'" & " ;"
        sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
        If sngValue <> -1 Then
            nDUCanal4DA1.Value = CDec(sngValue)
        Else
            nDUCanal4DA1.Value = CDec(0)
            Throw New Exception("An exception has occurred.")
        End If
        '------------------------------------------------------------------
        'Carrega os valores armazenados no banco no Filtro
        strSql = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Mnemonico = " & "'" & "FILD" & "'" & " ;"
        sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
        If sngValue <> -1 Then
            nDUFiltroDefa.Value = CDec(sngValue)
        Else
            nDUFiltroDefa.Value = CDec(0)
            Throw New Exception("An exception has occurred.")
        End If
        '------------------------------------------------------------------
        strSql = "SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Mnemonico = " & "'" & "ERRD" & "'" & " ;"
        sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSql, "Mnemonico")
        If sngValue <> -1 Then
            nDUErroDefa.Value = CDec(sngValue)
        Else
            nDUErroDefa.Value = CDec(0)
            Throw New Exception("An exception has occurred.")
        End If
        ' Every path that returns gives False, so success can only be judged by the absence of an
        ' exception.
        Return False
    End Function

    ''' <summary>
    ''' Returns True only when the exchange succeeds and the value is passed to
    ''' SubAtualizaValorCalib. The monitoring-form restart below runs in both outcomes.
    ''' </summary>
    Public Function FunBln_SD300_HabilitaRegs() As Boolean
        Try
            FunBln_SD300_HabilitaRegs = False
            Dim sngValue As Single = 0
            Dim intFunCalibracao As Integer = 0
            Dim strTxBuff As String = ""
            ' Builds a nine-character frame: device ID, "@", gintSenhaCalibWBT306 split into a
            ' high and a low byte, "7", then four zero bytes. For 1234 the two bytes are 1234 \
            ' 256 = 4 and 1234 Mod 256 = 210.
            strTxBuff = Chr(gbytID) & "@" & Chr(gintSenhaCalibWBT306 \ 256) & Chr(gintSenhaCalibWBT306 Mod 256) & _
                        "7" & Chr(0) & Chr(0) & Chr(0) & Chr(0)
            ' Allows 15000 ms for the reply instead of the default 2000.
            If Not FunBln_WBT306_CalibrarFloat(strTxBuff, sngValue, 15000) Then
                MsgBox(GetStrings(380 + gintLanguage), MsgBoxStyle.Critical)
            Else
                intFunCalibracao = 17
                Dim bln = False
                Funbl_GetValueToCheckStatusCalibWBT306(bln)
                Dim intValue As Integer
                'Verifica se está habilitado a calibração
                intValue = CInt(bln)
                ' When the test holds, the parameter group on frmWBT306_Config is hidden and the
                ' button offers to enable adjustments; otherwise the group is shown and the button
                ' offers to disable them.
                If (intValue And 512) = 512 Then
                    frmWBT306_Config.gbPrmControle.Visible = False
                    frmWBT306_Config.cmdPassword.Text = "Habilita Ajustes"
                    fun_blnCtrlShowRegCalibWBT306(False)
                Else
                    frmWBT306_Config.gbPrmControle.Visible = True
                    frmWBT306_Config.cmdPassword.Text = "Desabilita Ajustes"
                    fun_blnCtrlShowRegCalibWBT306(True)
                End If
                ' Passes code 17 together with the Single decoded from the device reply.
                SubAtualizaValorCalib(intFunCalibracao, sngValue, 0)
                FunBln_SD300_HabilitaRegs = True
            End If
            ' Closes and reopens the monitoring form, and restarts its cyclic mode only if the bit
            ' with value 2 in gintOnLineStatus is set.
            If MGE_CheckIsFormOpened("frmmonitoracao") Then
                frmmonitoracao.Close()
                frmmonitoracao.Show()
                If (gintOnLineStatus And 2) = 2 Then
                    frmmonitoracao.cmdCyclic_Click(frmmonitoracao.cmdCyclic, New System.EventArgs)
                End If
            End If
        Catch ex As Exception
            ' Any exception, including one raised while reopening the monitoring form, gives
            ' False.
            FunBln_SD300_HabilitaRegs = False
        End Try
    End Function
    ''' <summary>
    ''' Sends pstrBuffer once, checks the reply and decodes a float into psngValue. Every exit
    ''' closes frmPrgBar, hides the status-bar panel and resets the wait cursor; True comes back
    ''' only from the decode path.
    ''' </summary>
    Public Function FunBln_WBT306_CalibrarFloat(ByVal pstrBuffer As String, ByRef psngValue As Single, _
                                                Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim intCount As Integer = 0
        Dim bytValues(3) As Byte
        Dim strBuffer As String = ""
        FunBln_WBT306_CalibrarFloat = False
        Application.UseWaitCursor = True
        ' From here on, any runtime error jumps to Err_, which cleans up and leaves the result
        ' False.
        On Error GoTo Err_

        'Deve mostrar o FRMPROCESS
        frmPrgBar.Show()
        'Habilita os LEDS de Recepcao/Transmissão
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()

        'Atualiza qtde de registros q sera lida.
        sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        Dim lngI As Long = 0
        sub_RxTxImg(False)
        lngI = lngI + 1
        Call sub_UpdatePrgBar(lngI, False)
        frmMain.sbStatusBar_Panel3.Value = lngI
        Dim shtFunc As Short = 0

        shtFunc = 9 'Função necessaria para todas as rotinas de calibração.

        strBuffer = ""
        ' The loop runs once, with intCount = 1; Exit For is the only way to reach the success
        ' code that follows it.
        For intCount = 1 To 1
            ' If the send or receive fails, the function returns False without showing a message.
            If Not MCO_FunboolEnvRecDado(intCount, pstrBuffer, strBuffer, shtFunc, False, pintTimeOut) Then
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If

            ' When gbytTipoConexao is 0 or 1, the message loop is pumped so the UI can repaint
            ' before the reply is checked.
            If gbytTipoConexao < 2 Then
                Application.DoEvents()
            End If
            'Gera o CRC para todas as respostas.
            Call MCO_Sub_GeraCRC_TCP_Com(strBuffer)

            ' A reply of two characters or fewer skips every check and falls through to the
            ' message below.
            If Len(strBuffer) > 2 Then
                If MCO_funbool_ComparaCRC(strBuffer) Then
                    ' If character 2 equals &HC0, the function returns False and shows no message.
                    If Asc(Microsoft.VisualBasic.Mid(strBuffer, 2, 1)) <> &HC0 Then
                        ' Characters 6 to 9 are copied in reverse order, so character 9 goes to
                        ' index 0 and character 6 to index 3. For a reply of 3 to 8 characters,
                        ' Mid returns an empty string, Asc raises an error and control goes to
                        ' Err_.
                        bytValues(0) = Asc(Microsoft.VisualBasic.Mid(strBuffer, 9, 1))
                        bytValues(1) = Asc(Microsoft.VisualBasic.Mid(strBuffer, 8, 1))
                        bytValues(2) = Asc(Microsoft.VisualBasic.Mid(strBuffer, 7, 1))
                        bytValues(3) = Asc(Microsoft.VisualBasic.Mid(strBuffer, 6, 1))
                        Call FunBln_Convert_4BytesToFloat(bytValues, psngValue)
                        Exit For
                    Else
                        If Asc(Microsoft.VisualBasic.Mid(strBuffer, 2, 1)) = &HC0 Then
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If
                Else
                    ' A CRC mismatch shows string 106 in the current language and then returns
                    ' False.
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If
            End If

            ' Reached only for replies of two characters or fewer, because every other path has
            ' already left the loop; intCount is 1, so this test always holds.
            If intCount > 0 Then
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function
            End If
            intCount = intCount + 1
        Next

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_WBT306_CalibrarFloat = True
        Application.UseWaitCursor = False
        ' After success, passDataADLogger runs only when strADLogDBPath is not empty.
        If strADLogDBPath <> "" Then
            passDataADLogger()
        End If

        Exit Function
' Reached only through On Error; the result stays False from its first assignment.
Err_:
        'Se Erro
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
    End Function

End Class
