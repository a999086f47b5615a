' Drives a calibration form for a measuring device over a framed serial or TCP protocol. On load
' it hides or removes tabs and panels based on the device ID and firmware version, and fills the
' temperature-compensation controls from a local DAO table. The button handlers do not talk to the
' device themselves; they append framed commands to the shared gAsyncCmmdSend queue.
' FunBln_WMT305_SendSenhaCalibrar later finds one queued command type in that queue and sends it
' with retries. The FunBln_WMT305_Calibrar* functions make a single exchange each, check the CRC
' and a 192 rejection marker, and share frmPrgBar, the status-bar panel and gintOnLineStatus.
' Option Compare Text makes string comparisons here, such as the strADLogDBPath test,
' case-insensitive.
Option Compare Text
Partial Class frmWMT305_Calibracao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets up the form in a fixed order: buttons, size, stored values, tabs by device ID, then
    ''' panels by firmware version. The outer Try swallows any error, so a failure part way leaves
    ''' the remaining steps undone with no message.
    ''' </summary>
    Private Sub frmWMT305_Calibracao_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.cmdSalvar.Enabled = False
            Me.cmdResetCalib.Enabled = False
            Me.Size = New Size(860, 640)
            Dim intID As Integer = 0
            Dim strNomeEqui As String = ""
            Sub_GetIDandNomeEqui(intID, strNomeEqui)
            ' Errors from filling the stored values are swallowed so that tab and panel setup
            ' still runs. For example, a stored value outside a NumericUpDown's Minimum..Maximum
            ' raises ArgumentOutOfRangeException, which is caught here.
            Try
                Funbl_UpdateControls()
            Catch exUpd As Exception
            End Try
            ' IDs 36 and 37 lose the second analog output's zero and span groups, the automatic
            ' compensation tab and the data-logger tab. The frequency tab is removed for every ID.
            If intID = 36 Or intID = 37 Then
                gdbZeroSaidaAnalog2.Visible = False
                gdbSpanSaidaAnalog2.Visible = False
                tabCompTempAutoManual.TabPages.Remove(tabTempCompAuto)
                tabCalibracao.TabPages.Remove(tabFrequencia)
                tabCalibracao.TabPages.Remove(tabDataLogger)
                tabCalibracao.Refresh()
            Else
                tabCalibracao.TabPages.Remove(tabFrequencia)
                tabCalibracao.Refresh()
            End If

            Dim vMainVersion As Integer = 0
            Dim vMinorVersion As Integer = 0
            Dim vRevision As Integer = 0
            FunGetFirmwareVersion(vMainVersion, vMinorVersion, vRevision)
            ' The online test masks IsOnline out of the status flags, so any nonzero result counts
            ' as online. Versions from 2.3 up pass: 2.3, 2.5 and 3.0 pass, while 2.2 and
            ' 1.9 do not. Offline, the manual coefficient and reference boxes always show.
            If (gintOnLineStatus And enumCommStatus.IsOnline) And (vMainVersion > 2 Or (vMainVersion = 2 And vMinorVersion >= 3)) Then
                gbCoefCompTemp_1.Visible = False
                gbTempReferencia.Visible = False
                lblTempCompAviso.Visible = True
            Else
                gbCoefCompTemp_1.Visible = True
                gbTempReferencia.Visible = True
                lblTempCompAviso.Visible = False
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Copies the reference temperature and coefficient from the equipment's
    ''' "&lt;name&gt;_TEMPCOMP" table into the two NumericUpDowns. No result is ever assigned, so
    ''' the function returns False. If the table does not exist, the controls keep their designer
    ''' values.
    ''' </summary>
    Public Function Funbl_UpdateControls() As Boolean

        Dim dblCoefCompTemp As Single = 0.0
        Dim intID As Integer = 0
        Dim strNomeEqui As String = ""

        Sub_GetIDandNomeEqui(intID, strNomeEqui)
        ''ATUALIZA COMPENSAÇÃO DE TEMPERATURA      
        Dim LocStrSQL3 As String = "SELECT * FROM [" & strNomeEqui & "_TEMPCOMP]  ; "
        If (Mod_FunBool_TabelaExiste(gdbTrab, strNomeEqui & "_TEMPCOMP")) Then
            ' The Finally closes the recordset even when a value assignment throws; the exception
            ' then goes on to the caller.
            Dim rec_Sensor As DAO.Recordset = gdbTrab.OpenRecordset(LocStrSQL3, DAO.RecordsetTypeEnum.dbOpenDynaset)
            With rec_Sensor
                Try
                    ' An empty table leaves both controls unchanged. With several rows, only the
                    ' first one is used.
                    If (.EOF = False) Then
                        .MoveFirst()
                        Me.nUDSendTempRef.Value = .Fields("TEMPCOMP").Value
                        Me.nUDCoefCompTemp_1.Value = .Fields("COEFCOMP").Value
                    End If
                Finally
                    .Close()
                End Try
            End With
        End If

    End Function

    ''' <summary>
    ''' Sends pstrBuffer once and decodes a 4-byte float from the reply into psngValue. It returns
    ''' True only for a reply with a valid CRC and no 192 rejection marker. On every failure path
    ''' psngValue keeps its incoming value.
    ''' </summary>
    Public Function FunBln_WMT305_CalibrarFloat(ByVal pstrBuffer As String, ByRef psngValue As Single, Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim Loc_Bln_Aborted, Loc_Bln_Cmmnd_OK As Boolean
        Dim i, Loc_Int_Num_Retrans As Integer
        Dim Loc_bytValue(3) As Byte
        Dim Loc_Str_EnvComm, str_RecComm, Loc_Str_Temp, Loc_Str_Temp2, FECHA As String
        Loc_Bln_Aborted = False
        Cursor.Current = Cursors.WaitCursor
        Dim clnCommand As Long
        Dim shtTime As Short
        Dim shtIndex As Integer
        ' Any runtime error jumps to Err_Trap, which cleans up the UI and exits without assigning
        ' a result, so the call returns False.
        On Error GoTo Err_Trap

        ' The progress bar and status panel run for a single step: maximum 1, and the value is set
        ' to 1 just below.
        frmPrgBar.Show()
        Call sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        Call sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        clnCommand = 0
        Call sub_RxTxImg(False)
        clnCommand = clnCommand + 1

        Call sub_UpdatePrgBar(CInt(clnCommand))
        frmMain.sbStatusBar_Panel3.Value = CInt(clnCommand)

        shtTime = 0
        shtIndex = 0

        ' shtTime is 9 here and in the two-integer overload, and 8 in the plain
        ' FunBln_WMT305_Calibrar. It is passed through to MCO_FunboolEnvRecDado unchanged.
        shtTime = 9
        Loc_Str_EnvComm = ""
        i = 1
        ' The body runs exactly once: i starts at 1 and becomes 2 before the Loop While test.
        ' Every path through the body leaves by Exit Do or Exit Function anyway.
        Do
            ' A failed send or receive ends the call as failed without a message box, unlike a CRC
            ' mismatch.
            If (MCO_FunboolEnvRecDado(CByte(i), pstrBuffer, Loc_Str_EnvComm, shtTime, False, pintTimeOut) = False) Then
                frmPrgBar.Close()
                Cursor.Current = Cursors.Default
                frmMain.sbStatusBar_Panel3.Visible = False
                Loc_Bln_Cmmnd_OK = False
                FunBln_WMT305_CalibrarFloat = Loc_Bln_Cmmnd_OK
                Exit Function
            End If

            ' The UI message pump runs only for connection types ordered below TCPComm_Client in
            ' enumComm_Type.
            If gbytTipoConexao < enumComm_Type.TCPComm_Client Then
                Call Application.DoEvents()
            End If
            ' The reply goes through MCO_Sub_GeraCRC_TCP_Com before MCO_funbool_ComparaCRC checks
            ' it, so the comparison sees the processed string.
            Call MCO_Sub_GeraCRC_TCP_Com(Loc_Str_EnvComm)

            If (Len(Loc_Str_EnvComm) > 2) Then
                If (MCO_funbool_ComparaCRC(Loc_Str_EnvComm)) Then
                    ' A second character of 192 marks a rejected command. Here that ends the call
                    ' as failed with no message.
                    If Asc(Mid$(Loc_Str_EnvComm, 2, 1)) <> 192 Then
                        ' Characters 9, 8, 7, 6 fill indexes 0 to 3. If the reply holds A, B, C, D
                        ' at positions 6 to 9, the array becomes D, C, B, A before
                        ' FunBln_Convert_4BytesToFloat writes psngValue.
                        Loc_bytValue(0) = Asc(Mid(Loc_Str_EnvComm, 9, 1))
                        Loc_bytValue(1) = Asc(Mid(Loc_Str_EnvComm, 8, 1))
                        Loc_bytValue(2) = Asc(Mid(Loc_Str_EnvComm, 7, 1))
                        Loc_bytValue(3) = Asc(Mid(Loc_Str_EnvComm, 6, 1))
                        FunBln_Convert_4BytesToFloat(Loc_bytValue, psngValue)
                        Exit Do
                    ElseIf (Asc(Mid$(Loc_Str_EnvComm, 2, 1)) = 192) Then
                        Cursor.Current = Cursors.Default
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Loc_Bln_Cmmnd_OK = False
                        FunBln_WMT305_CalibrarFloat = Loc_Bln_Cmmnd_OK
                        Exit Function
                    End If
                Else
                    ' The message index is offset by gintLanguage, so one numeric key selects the
                    ' text for the current language.
                    MsgBox(GetStrings(105 + gintLanguage), MsgBoxStyle.Information)
                    Cursor.Current = Cursors.Default
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Loc_Bln_Cmmnd_OK = False
                    FunBln_WMT305_CalibrarFloat = Loc_Bln_Cmmnd_OK
                    Exit Function
                End If
            End If


            ' i is always 1 here, so this test is true. It is reached only when the reply had two
            ' characters or fewer, and it ends the call as failed with message 107.
            If (i > 0) Then
                MsgBox(GetStrings(107 + gintLanguage), MsgBoxStyle.Information)
                Cursor.Current = Cursors.Default
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Loc_Bln_Cmmnd_OK = False
                FunBln_WMT305_CalibrarFloat = Loc_Bln_Cmmnd_OK
                Exit Function
            End If

            i = i + 1
        Loop While (i <= 1)

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Loc_Bln_Cmmnd_OK = True
        FunBln_WMT305_CalibrarFloat = Loc_Bln_Cmmnd_OK
        Cursor.Current = Cursors.Default
        ' The result is set before the logger hand-off, so the call still returns True if
        ' passDataADLogger raises and control jumps to Err_Trap.
        If strADLogDBPath <> "" Then
            passDataADLogger()
        End If
        Exit Function

Err_Trap:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Cursor.Current = Cursors.Default
        Exit Function
    End Function

    ''' <summary>
    ''' The MDI parent is frmMain's default instance, and it is shown, so building this form also
    ''' brings up the main window.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub

    ''' <summary>
    ''' Sends every queued CmndCalibCh0FrequencyWMT305 entry found in gAsyncCmmdSend, retrying each
    ''' up to gbytNumRetrans extra times. After a success it marks the link as writing and unlocks
    ''' calibration. The function returns the current success flag on each early exit.
    ''' </summary>
    Public Function FunBln_WMT305_SendSenhaCalibrar() As Boolean



        Dim Loc_bln_Aborted, Loc_Bln_Cmmnd_OK As Boolean
        Dim i, Loc_Int_Num_Retrans, Loc_int_index As Integer
        Dim Loc_int_Valor_1, Loc_int_Valor_2, Loc_Int_Result As Integer
        Dim Loc_int_Valor_3, Loc_int_Valor_4 As Integer
        Dim Loc_Buffer, Loc_Str_EnvComm, str_RecComm, Loc_Str_Temp, Loc_Str_Temp2 As String

        On Error GoTo Err_Trap
        Loc_bln_Aborted = False
        ' The whole queue is scanned, and matching entries are sent in array order. Entries are
        ' not removed from the queue here. If the array is unallocated, UBound raises an error and
        ' control goes to Err_Trap.
        For Loc_int_index = 0 To UBound(gAsyncCmmdSend)
            If (gAsyncCmmdSend(Loc_int_index).CommandIndex = enumAsyncCommand.CmndCalibCh0FrequencyWMT305) Then
                Me.cmdSalvar.Enabled = False
                Me.cmdResetCalib.Enabled = False
                Cursor.Current = Cursors.WaitCursor
                Me.gbCalibracao.Visible = False
                Cursor.Current = Cursors.WaitCursor
                ' The online polling timer and the calibration group are turned off before
                ' sending. This method does not turn either back on.
                frmMain.tmrOnLineComm.Enabled = False
                frmPrgBar.Show()
                Call sub_EnableImg(True)
                frmPrgBar.imgRXOff.BringToFront()
                Call sub_SettingPartProg(1, 1)
                frmMain.sbStatusBar_Panel3.Minimum = 0
                frmMain.sbStatusBar_Panel3.Maximum = 1
                frmMain.sbStatusBar_Panel3.Visible = True

                Dim clnCommand As Long = 0

                Call sub_RxTxImg(False)

                clnCommand = clnCommand + 1
                Call sub_UpdatePrgBar(CInt(clnCommand))
                frmMain.sbStatusBar_Panel3.Value = CInt(clnCommand)

                Loc_Buffer = Nothing
                Loc_Buffer = gAsyncCmmdSend(Loc_int_index).Buffer
                Dim shtTime As Short = 0
                Dim shtIndex As Integer = 0
                shtTime = 9
                Loc_Str_EnvComm = ""

                ' The loop makes gbytNumRetrans + 1 attempts and passes the attempt number as the
                ' first argument. For example, gbytNumRetrans = 2 gives attempts 1, 2 and 3.
                For Loc_Int_Num_Retrans = 1 To gbytNumRetrans + 1
                    ' A failed send or receive is fatal at once and is not retried; it shows
                    ' message 105 under caption 106.
                    If (MCO_FunboolEnvRecDado(CByte(Loc_Int_Num_Retrans), Loc_Buffer, Loc_Str_EnvComm, shtTime)) = False Then
                        MsgBox(GetStrings(105 + gintLanguage), MsgBoxStyle.Critical, GetStrings(106 + gintLanguage))
                        frmPrgBar.Close()
                        Cursor.Current = Cursors.Default
                        frmMain.sbStatusBar_Panel3.Visible = False
                        FunBln_WMT305_SendSenhaCalibrar = Loc_Bln_Cmmnd_OK
                        Exit Function
                    End If
                    If gbytTipoConexao < enumComm_Type.TCPComm_Client Then
                        Call Application.DoEvents()
                    End If
                    Call MCO_Sub_GeraCRC_TCP_Com(Loc_Str_EnvComm)
                    If (Len(Loc_Str_EnvComm) > 2) Then
                        If (MCO_funbool_ComparaCRC(Loc_Str_EnvComm)) Then
                            If Asc(Mid$(Loc_Str_EnvComm, 2, 1)) <> 192 Then
                                Exit For
                            ElseIf (Asc(Mid$(Loc_Str_EnvComm, 2, 1)) = 192) Then
                                ' For a rejection, the third reply character is appended to
                                ' message 107 as a number.
                                MsgBox(GetStrings(107 + gintLanguage) & " " & Asc(Mid$(Loc_Str_EnvComm, 3, 1)), MsgBoxStyle.Information)
                                Cursor.Current = Cursors.Default
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                FunBln_WMT305_SendSenhaCalibrar = Loc_Bln_Cmmnd_OK
                                Exit Function
                            End If
                        Else
                            ' A CRC mismatch shows message 108 here, while the
                            ' FunBln_WMT305_Calibrar* functions use 105.
                            MsgBox(GetStrings(108 + gintLanguage), MsgBoxStyle.Information)
                            Cursor.Current = Cursors.Default
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            FunBln_WMT305_SendSenhaCalibrar = Loc_Bln_Cmmnd_OK
                            Exit Function
                        End If
                    End If

                    ' Only a reply of two characters or fewer is retried. With gbytNumRetrans = 2,
                    ' short replies on attempts 1 and 2 loop again, and a short reply on attempt 3
                    ' ends with message 101.
                    If (Loc_Int_Num_Retrans > gbytNumRetrans) Then
                        MsgBox(GetStrings(101 + gintLanguage), MsgBoxStyle.Information)
                        Cursor.Current = Cursors.Default
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        FunBln_WMT305_SendSenhaCalibrar = Loc_Bln_Cmmnd_OK
                        Exit Function
                    End If
                Next
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Loc_Bln_Cmmnd_OK = True
                FunBln_WMT305_SendSenhaCalibrar = Loc_Bln_Cmmnd_OK
                ' The Or keeps the other status bits and only adds IsWriting.
                gintOnLineStatus = gintOnLineStatus Or enumCommStatus.IsWriting
                liberarCalibração()
                Dim intID As Integer = 0
                Dim strNomeEqui As String = ""
                Sub_GetIDandNomeEqui(intID, strNomeEqui)
                ' This repeats the tab removal from Load for IDs 36 and 37 after calibration is
                ' unlocked.
                If intID = 36 Or intID = 37 Then
                    tabCalibracao.TabPages.Remove(tabFrequencia)
                    tabCalibracao.TabPages.Remove(tabDataLogger)
                Else
                    tabCalibracao.TabPages.Remove(tabFrequencia)
                End If
                Cursor.Current = Cursors.Default
            End If
        Next
        Exit Function

Err_Trap:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Cursor.Current = Cursors.Default
        Exit Function
    End Function

    ''' <summary>
    ''' Sends pstrBuffer once and succeeds when the reply has a valid CRC and no 192 marker. No
    ''' payload is read. The failure paths match FunBln_WMT305_CalibrarFloat.
    ''' </summary>
    Public Overridable Function FunBln_WMT305_Calibrar(ByVal pstrBuffer As String, Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim Loc_Bln_Aborted, Loc_Bln_Cmmnd_OK As Boolean
        Dim i, Loc_Int_Num_Retrans As Integer
        Dim Loc_bytValue(3) As Byte
        Dim Loc_Str_EnvComm, str_RecComm, Loc_Str_Temp, Loc_Str_Temp2, FECHA As String
        Loc_Bln_Aborted = False
        Cursor.Current = Cursors.WaitCursor
        Dim clnCommand As Long
        Dim shtTime As Short
        Dim shtIndex As Integer
        On Error GoTo Err_Trap

        frmPrgBar.Show()
        Call sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        Call sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        clnCommand = 0
        Call sub_RxTxImg(False)
        clnCommand = clnCommand + 1

        Call sub_UpdatePrgBar(CInt(clnCommand))
        frmMain.sbStatusBar_Panel3.Value = CInt(clnCommand)

        shtTime = 0
        shtIndex = 0

        ' This overload passes 8, while the float and two-integer variants pass 9.
        shtTime = 8
        Loc_Str_EnvComm = ""
        i = 1
        Do
            If (MCO_FunboolEnvRecDado(CByte(i), pstrBuffer, Loc_Str_EnvComm, shtTime, False, pintTimeOut) = False) Then
                frmPrgBar.Close()
                Cursor.Current = Cursors.Default
                frmMain.sbStatusBar_Panel3.Visible = False
                Loc_Bln_Cmmnd_OK = False
                FunBln_WMT305_Calibrar = Loc_Bln_Cmmnd_OK
                Exit Function
            End If

            If gbytTipoConexao < enumComm_Type.TCPComm_Client Then
                Call Application.DoEvents()
            End If
            Call MCO_Sub_GeraCRC_TCP_Com(Loc_Str_EnvComm)

            If (Len(Loc_Str_EnvComm) > 2) Then
                If (MCO_funbool_ComparaCRC(Loc_Str_EnvComm)) Then
                    ' Any accepted reply counts as success; bytes after the second are ignored.
                    If Asc(Mid$(Loc_Str_EnvComm, 2, 1)) <> 192 Then
                        Exit Do
                    ElseIf (Asc(Mid$(Loc_Str_EnvComm, 2, 1)) = 192) Then
                        Cursor.Current = Cursors.Default
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Loc_Bln_Cmmnd_OK = False
                        FunBln_WMT305_Calibrar = Loc_Bln_Cmmnd_OK
                        Exit Function
                    End If
                Else
                    MsgBox(GetStrings(105 + gintLanguage), MsgBoxStyle.Information)
                    Cursor.Current = Cursors.Default
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Loc_Bln_Cmmnd_OK = False
                    FunBln_WMT305_Calibrar = Loc_Bln_Cmmnd_OK
                    Exit Function
                End If
            End If


            If (i > 0) Then
                MsgBox(GetStrings(107 + gintLanguage), MsgBoxStyle.Information)
                Cursor.Current = Cursors.Default
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Loc_Bln_Cmmnd_OK = False
                FunBln_WMT305_Calibrar = Loc_Bln_Cmmnd_OK
                Exit Function
            End If

            i = i + 1
        Loop While (i <= 1)

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Loc_Bln_Cmmnd_OK = True
        FunBln_WMT305_Calibrar = Loc_Bln_Cmmnd_OK
        If strADLogDBPath <> "" Then
            passDataADLogger()
        End If
        Cursor.Current = Cursors.Default
        Exit Function

Err_Trap:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Cursor.Current = Cursors.Default
        Exit Function
    End Function

    ''' <summary>
    ''' Sends pstrBuffer once and returns two unsigned 16-bit readings from reply characters 6 and 7
    ''' and 8 and 9. On failure both ByRef values keep their incoming contents.
    ''' </summary>
    Public Overridable Function FunBln_WMT305_Calibrar(ByVal pstrBuffer As String, ByRef pintBufferIn As Integer, ByRef pintBufferInAD As Integer, Optional ByVal pintTimeOut As Integer = 2000) As Boolean
        Dim Loc_Bln_Aborted, Loc_Bln_Cmmnd_OK As Boolean
        Dim i, Loc_Int_Num_Retrans As Integer
        Dim Loc_int_value As Integer
        Dim Loc_Str_EnvComm, str_RecComm, Loc_Str_Temp, Loc_Str_Temp2 As String
        Loc_Bln_Aborted = False
        Cursor.Current = Cursors.WaitCursor
        Dim clnCommand As Long
        Dim shtTime As Short
        Dim shtIndex As Integer
        On Error GoTo Err_Trap

        frmPrgBar.Show()
        Call sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        Call sub_SettingPartProg(1, 1)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = 1
        frmMain.sbStatusBar_Panel3.Visible = True
        clnCommand = 0
        Call sub_RxTxImg(False)
        clnCommand = clnCommand + 1

        Call sub_UpdatePrgBar(CInt(clnCommand))
        frmMain.sbStatusBar_Panel3.Value = CInt(clnCommand)

        shtTime = 0
        shtIndex = 0

        shtTime = 9
        Loc_Str_EnvComm = ""
        i = 1
        Do
            If (MCO_FunboolEnvRecDado(CByte(i), pstrBuffer, Loc_Str_EnvComm, shtTime, False, pintTimeOut) = False) Then
                frmPrgBar.Close()
                Cursor.Current = Cursors.Default
                frmMain.sbStatusBar_Panel3.Visible = False
                Loc_Bln_Cmmnd_OK = False
                FunBln_WMT305_Calibrar = Loc_Bln_Cmmnd_OK
                Exit Function
            End If

            ' Unlike the other senders, this one does not pump UI messages between the exchange
            ' and the CRC check.
            Call MCO_Sub_GeraCRC_TCP_Com(Loc_Str_EnvComm)

            If (Len(Loc_Str_EnvComm) > 2) Then
                If (MCO_funbool_ComparaCRC(Loc_Str_EnvComm)) Then
                    If Asc(Mid$(Loc_Str_EnvComm, 2, 1)) <> 192 Then
                        ' Each pair is big-endian. Characters 1 and 44 give 1*256+44 = 300, and 15
                        ' and 160 at positions 8 and 9 give 4000. Each result lies in 0..65535.
                        pintBufferIn = Asc(Mid$(Loc_Str_EnvComm, 6, 1)) * 256 + Asc(Mid$(Loc_Str_EnvComm, 7, 1))
                        pintBufferInAD = Asc(Mid$(Loc_Str_EnvComm, 8, 1)) * 256 + Asc(Mid$(Loc_Str_EnvComm, 9, 1))
                        Exit Do
                    ElseIf (Asc(Mid$(Loc_Str_EnvComm, 2, 1)) = 192) Then
                        Cursor.Current = Cursors.Default
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Loc_Bln_Cmmnd_OK = False
                        FunBln_WMT305_Calibrar = Loc_Bln_Cmmnd_OK
                        Exit Function
                    End If
                Else
                    MsgBox(GetStrings(105 + gintLanguage), MsgBoxStyle.Information)
                    Cursor.Current = Cursors.Default
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Loc_Bln_Cmmnd_OK = False
                    FunBln_WMT305_Calibrar = Loc_Bln_Cmmnd_OK
                    Exit Function
                End If
            End If


            If (i > 0) Then
                MsgBox(GetStrings(107 + gintLanguage), MsgBoxStyle.Information)
                Cursor.Current = Cursors.Default
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Loc_Bln_Cmmnd_OK = False
                FunBln_WMT305_Calibrar = Loc_Bln_Cmmnd_OK
                Exit Function
            End If

            i = i + 1
        Loop While (i <= 1)

        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Loc_Bln_Cmmnd_OK = True
        FunBln_WMT305_Calibrar = Loc_Bln_Cmmnd_OK
        If strADLogDBPath <> "" Then
            passDataADLogger()
        End If
        Cursor.Current = Cursors.Default
        Exit Function

Err_Trap:
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Cursor.Current = Cursors.Default
        Exit Function
    End Function

    ''' <summary>
    ''' Queues the save-calibration command for the asynchronous sender instead of sending it
    ''' directly. When offline, the click does nothing.
    ''' </summary>
    Private Sub cmdSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalvar.Click
        Dim clnUbound As Long = 0
        Dim strBuffer As String = ""

        If (gintOnLineStatus And enumCommStatus.IsOnline) Then
            ' The append takes UBound first, so gAsyncCmmdSend must already be allocated. ReDim
            ' Preserve keeps the earlier entries.
            clnUbound = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(CInt(clnUbound))
            ' The frame holds the device ID character, "@", the password's high and low bytes,
            ' command 4 and four null characters: 9 characters in all. A password of 1234 gives
            ' 1234\256 = 4 and 1234 Mod 256 = 210.
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & ChrW(4) & vbNullChar & vbNullChar & vbNullChar & vbNullChar
            gAsyncCmmdSend(CInt(clnUbound)).Buffer = strBuffer
            ' Queued commands get a 1000 ms timeout, half the 2000 ms default of the direct
            ' Calibrar functions.
            gAsyncCmmdSend(CInt(clnUbound)).TimeOut = 1000
            gAsyncCmmdSend(CInt(clnUbound)).CommandIndex = enumAsyncCommand.CmndSaveCalibWMT305
        End If

    End Sub


    ''' <summary>
    ''' Bound to cmdZeroPT100_C1. It queues command 1 with three trailing null characters, so the
    ''' frame is 8 characters, one shorter than the save frame.
    ''' </summary>
    Private Sub cmdZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZeroPT100_C1.Click
        Dim clnUbound As Long = 0
        Dim strBuffer As String = ""

        If (gintOnLineStatus And enumCommStatus.IsOnline) Then
            clnUbound = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(CInt(clnUbound))
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & ChrW(1) & vbNullChar & vbNullChar & vbNullChar
            gAsyncCmmdSend(CInt(clnUbound)).Buffer = strBuffer
            gAsyncCmmdSend(CInt(clnUbound)).TimeOut = 1000
            ' The command index here is the constant gcstAsyncOLSendCalibWMT305ZeroPT100, not an
            ' enumAsyncCommand member.
            gAsyncCmmdSend(CInt(clnUbound)).CommandIndex = gcstAsyncOLSendCalibWMT305ZeroPT100
        End If
    End Sub

    Public Sub SubAtualizaValorCalib(ByVal pintIndex As Integer, ByVal psngValor As Single, ByVal psngValorAD As Integer)

        Dim dblHzTemp As Single = 0.0
        Dim intID As Integer = 0
        Dim strNomeEqui As String = ""
        Sub_GetIDandNomeEqui(intID, strNomeEqui)
        Dim vMainVersion As Integer = 0
        Dim vMinorVersion As Integer = 0
        Dim vRevision As Integer = 0
        Dim bllVersion = FunGetFirmwareVersion(vMainVersion, vMinorVersion, vRevision)
        Dim i As Integer = 0
        Dim j As Integer = 0
        Select Case pintIndex

            Case 12
            Case 13
        End Select
    End Sub

    ''' <summary>
    ''' Bound to cmdCalZeroSaidaAnalog1. It queues command 7 for the first analog output's zero
    ''' point and does nothing while offline.
    ''' </summary>
    Private Sub cmdZeroCorrente_20mA_C1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalZeroSaidaAnalog1.Click
        Dim clnUbound As Long = 0
        Dim strBuffer As String = ""

        If (gintOnLineStatus And enumCommStatus.IsOnline) Then
            Dim datafloat As Single = 0.0
            Dim strData As String = ""
            Dim intID As Integer = 0
            clnUbound = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(CInt(clnUbound))
            ' The two zero characters are the command's data bytes, giving a 7-character frame:
            ' ID, "@", two password bytes, code 7 and two zeros.
            strData = Chr(0) & Chr(0)
            strBuffer = Chr(gbytID) & "@" & Chr(gintSenhaCalibWMT305 \ 256) & Chr(gintSenhaCalibWMT305 Mod 256) & ChrW(7) & strData
            gAsyncCmmdSend(CInt(clnUbound)).Buffer = strBuffer
            gAsyncCmmdSend(CInt(clnUbound)).TimeOut = 1000
            gAsyncCmmdSend(CInt(clnUbound)).CommandIndex = gcstAsyncOLSendCalibWMT305ZeroSaidaAnalog1
        End If
    End Sub
End Class
