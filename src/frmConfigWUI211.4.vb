' Reads a device's configuration over Modbus into a local DAO database and keeps the form's tables
' in step with in-memory channel and alarm arrays. FunBlnUploadConfigWUI211 opens a serial or
' Ethernet link and reads the register count from the equipment's "_Modbus" table. It then fetches
' the registers in blocks of up to 100 with function 3 requests and writes each returned word into
' a row's Valor field. Afterwards it sets gintFlagControl to 1, and the Activated handler copies
' gStrParamCanal and gStrParamAlarm into the config and alarm tables only while that flag is 0.
' Activation also enables the relay-mode group by firmware version, and closing the form calls
' Mod_Sub_AtualizaDataBaseConfig.
Option Strict Off
Option Explicit On

Partial Friend Class frmConfigWUI211
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only after the last block has been processed. Every earlier exit leaves the
    ''' False set at the top. Each exit after the progress form appears closes it, clears the wait
    ''' cursor and IsCommPoll, and shows this form again.
    ''' </summary>
    Function FunBlnUploadConfigWUI211() As Boolean

        Dim Valor As Object
        Dim i_flag As Boolean
        Dim i_Flag1 As Boolean
        Dim I_NrRetrans As Integer
        Dim i_NumRegs As Integer
        Dim I_Reg As Integer
        Dim I_Max As Integer
        Dim I_Reg1 As Integer
        Dim I_RestoReg As Integer
        Dim I_myIndexF3 As Integer
        Dim I_Div As Integer
        Dim I_NumBytes As Integer
        Dim I_Reg_Comp As Integer
        Dim I_NumBytesRec As Integer
        Dim I_PosByte As Integer
        Dim I_MaxOffset As Integer
        Dim I_Valor As Integer
        Dim I_PrgCount As Integer
        Dim I_LenFrame As Short
        Dim I_ID_ET As Integer
        Dim strmensagemrec As String
        Dim strmensagem As String
        Dim StrSQL As String
        Dim strCaption As String
        Dim strNomeEquip As String
        Dim tb_Modbus As DAO.Recordset

        FunBlnUploadConfigWUI211 = False
        'SUB ATUALIZA INDEX_CANAL NO ARRAY CONFIG
        Sub_AtualizaArrayDM()
        gblnUpload = True
        ' Parity is turned into a "parity,data bits,stop bits" string, always with 8 data bits and
        ' 1 stop bit. The match ignores case, and any value other than EVEN or ODD gives no
        ' parity.
        If StrComp(gstrParidade, "EVEN", vbTextCompare) = 0 Then
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, "ODD", vbTextCompare) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If
        'SUBROTINA PARA VERIFICAR SE A PORTA COM ESTA ABERTA
        '----------------------------------------------------
        i_Flag1 = False
        strCaption = vbNullString
        ' When MCO_SubChecaPortaCom sets i_Flag1, strCaption is shown and the function stops
        ' before any link setup or database access.
        MCO_SubChecaPortaCom(i_Flag1, strCaption)
        If i_Flag1 = True Then
            MsgBox(strCaption, MsgBoxStyle.Critical, Valor)
            System.Windows.Forms.Application.UseWaitCursor = False
            gblnIsCommPolling.IsCommPoll = False
            Exit Function
        End If
        ' Connection types below 2 use the serial settings built above, and type 2 uses the
        ' Ethernet connect routine. Any other value skips link setup entirely.
        If gbytTipoConexao < 2 Then
            Call MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, Val(gstrNumPortaCom))
            If gblnErrorPortNumber = True Then
                gblnIsCommPolling.IsCommPoll = False
                Exit Function
            End If
        ElseIf gbytTipoConexao = 2 Then
            sub_ConnectEneth()
        End If
        System.Windows.Forms.Application.UseWaitCursor = True
        frmPrgBar.Show()
        Me.Hide()
        Call sub_EnableImg(True)
        frmPrgBar.Show()
        frmPrgBar.imgRXOff.BringToFront()
        frmMain.sbStatusBar_Panel3.Visible = True
        I_ID_ET = 0
        strNomeEquip = ""
        Call Sub_GetIDandNomeEqui(I_ID_ET, strNomeEquip)
        ' The register map is a per-equipment table named from strNomeEquip plus "_Modbus"; its
        ' row count is the number of registers to read.
        StrSQL = "SELECT * FROM [" & strNomeEquip & "_Modbus] ; "
        tb_Modbus = gdbTrab.OpenRecordset(StrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' DAO dynasets report a full RecordCount only after MoveLast, so the cursor is moved to
        ' the end first. An empty table leaves i_NumRegs at 0.
        If tb_Modbus.EOF = False Then
            tb_Modbus.MoveFirst()
            tb_Modbus.MoveLast()
            i_NumRegs = tb_Modbus.RecordCount
        End If
        If tb_Modbus.BOF = False Then tb_Modbus.MoveFirst()
        tb_Modbus.Close()
        strmensagem = Nothing
        ' Registers are fetched in blocks of 100. I_Max is the block count and I_Reg the size of
        ' the last partial block. For 250 registers, I_Max is 3 and I_Reg is 50, giving blocks of
        ' 100, 100 and 50.
        I_Max = (i_NumRegs \ 100) + 1
        I_Reg = i_NumRegs Mod 100
        Call sub_SettingPartProg(2, I_Max)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = I_Max
        frmPrgBar.lblStatus.Text = GetStrings(108 + gintLanguage)
        ' When the count is an exact multiple of 100 there is no partial block, so one block is
        ' dropped: 200 registers give I_Max 3, then 2. The status bar maximum was already set from
        ' the unadjusted value.
        If I_Reg = 0 And I_Max <> 1 Then I_Max = I_Max - 1
        For I_Reg1 = 1 To I_Max
            If I_Reg1 <= I_Max - 1 Then
                I_NumBytes = 100
                ' The block's start register, (block-1)*100, is split into high and low bytes;
                ' block 4 starts at 300, giving 1 and 44. The request is slave ID, function 3,
                ' start high, start low, count high (always 0 here) and count low.
                I_RestoReg = ((I_Reg1 - 1) * 100) \ 256
                I_myIndexF3 = ((I_Reg1 - 1) * 100) Mod 256
                I_Div = 0
                strmensagem = Chr(gbytID) & Chr(3) & Chr(I_RestoReg) & Chr(I_myIndexF3) & Chr(I_Div) & Chr(I_NumBytes)
            Else
                If I_Max = 1 And I_Reg <> 0 Then
                    I_RestoReg = ((I_Reg1 - 1) * 100) \ 256
                    I_myIndexF3 = ((I_Reg1 - 1) * 100) Mod 256
                Else
                    I_RestoReg = ((I_Reg1 - 1) * 100) \ 256
                    I_myIndexF3 = ((I_Reg1 - 1) * 100) Mod 256
                End If
                I_Div = 0
                ' The final block asks for the leftover registers. With an exact multiple of 100,
                ' I_Reg is 0 and the size is reset to 100, so 200 registers end with a block at
                ' start 100 for 100 registers.
                I_NumBytes = I_Reg
                If I_Reg = 0 And i_NumRegs > 0 Then I_NumBytes = 100
                strmensagem = Chr(gbytID) & Chr(3) & Chr(I_RestoReg) & Chr(I_myIndexF3) & Chr(I_Div) & Chr(I_NumBytes)
            End If
            ' The expected reply length is ID, function and byte count (3 bytes), plus two data
            ' bytes per register, plus a 2-byte CRC. So 100 registers give 205 bytes and 50 give
            ' 105.
            I_LenFrame = ((I_Div * 256) + I_NumBytes) * 2 + 5
            ' Progress advances one step per block. When I_Max was reduced for an exact multiple
            ' of 100, the bar's maximum stays one step higher than the final count.
            I_PrgCount = I_PrgCount + 1
            Call sub_UpdatePrgBar(I_PrgCount)
            frmMain.sbStatusBar_Panel3.Value = I_PrgCount
            ' Each block gets gbytNumRetrans+1 attempts, but only a reply of two bytes or less
            ' leads to another attempt. A send/receive failure, a CRC mismatch or an exception
            ' reply ends the whole upload at once.
            For I_NrRetrans = 1 To gbytNumRetrans + 1
                strmensagemrec = Nothing
                Call sub_RxTxImg(0)
                i_flag = MCO_FunboolEnvRecDado(I_NrRetrans, strmensagem, strmensagemrec, I_LenFrame, 0, 100)
                If i_flag = False Then
                    MsgBox(GetStrings(102 + gintLanguage), vbCritical, GetStrings(103 + gintLanguage))
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    gblnIsCommPolling.IsCommPoll = False
                    System.Windows.Forms.Application.UseWaitCursor = False
                    Me.Visible = False
                    Me.Show()
                    frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, , False)
                    Exit Function
                Else
                    Call MCO_Sub_GeraCRC_TCP_Com(strmensagemrec)
                    If Len(strmensagemrec) > 2 Then
                        i_Flag1 = MCO_funbool_ComparaCRC(strmensagemrec)
                        If i_Flag1 = True Then
                            ' A function byte of 131 is the Modbus exception reply to function 3
                            ' (3 plus 128). Its third byte, the exception code, is shown, and both
                            ' buffers are logged.
                            If Asc(Mid(strmensagemrec, 2, 1)) = 131 Then
                                MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strmensagemrec, 3, 1)) & vbLf & vbCr & "Upload de configuração cancelado!", MsgBoxStyle.Critical)
                                frmPrgBar.Close()
                                System.Windows.Forms.Application.UseWaitCursor = False
                                Me.Show()
                                frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, , False)
                                frmMain.sbStatusBar_Panel3.Visible = False
                                gblnIsCommPolling.IsCommPoll = False
                                Mod_SubRegistraLogError("BufferOut: " & DebugBin(strmensagem))
                                Mod_SubRegistraLogError("BufferIn: " & DebugBin(strmensagemrec))
                                Exit Function
                            Else
                                ' On a normal reply the third byte is the data byte count, and the
                                ' data starts at byte 4. I_MaxOffset is the last register covered:
                                ' start 100 with 200 data bytes gives 100 + 100 - 1 = 199.
                                I_Reg_Comp = (I_Reg1 - 1) * 100
                                I_NumBytesRec = Asc(Mid(strmensagemrec, 3, 1))
                                strmensagemrec = Mid(strmensagemrec, 4, I_NumBytesRec)
                                I_MaxOffset = (I_Reg_Comp + (I_NumBytesRec / 2) - 1)
                                ' Rows in the offset range are read in ascending Offset order, and
                                ' the Nth row receives the Nth big-endian word, assigned by
                                ' position rather than by each row's Offset value. Bytes 1 and 44
                                ' store Valor 1*256+44 = 300.
                                StrSQL = "SELECT * FROM [" & strNomeEquip & "_Modbus] WHERE Offset >= " & I_Reg_Comp & " AND Offset <= " & I_MaxOffset & " ORDER BY Offset ASC ;"
                                tb_Modbus = gdbTrab.OpenRecordset(StrSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                                If tb_Modbus.EOF = False Then
                                    I_PosByte = 1
                                    Do While Not tb_Modbus.EOF
                                        tb_Modbus.Edit()
                                        I_Valor = Asc(Mid(strmensagemrec, I_PosByte, 1)) * 256 + Asc(Mid(strmensagemrec, I_PosByte + 1, 1))
                                        tb_Modbus.Fields("Valor").Value = I_Valor
                                        I_PosByte = I_PosByte + 2
                                        tb_Modbus.Update(DAO.UpdateCriteriaEnum.dbUpdateRegular, False)
                                        tb_Modbus.MoveNext()
                                    Loop
                                End If
                                tb_Modbus.Close()
                                ' Exit For leaves the attempt loop, so the retry-limit check below
                                ' is skipped for a block that was stored.
                                Exit For
                            End If
                        Else
                            ' A CRC mismatch is not retried; the upload stops and both buffers are
                            ' logged.
                            MsgBox(GetStrings(106 + gintLanguage) & vbLf & vbCr & GetStrings(109 + gintLanguage), MsgBoxStyle.Critical)
                            frmPrgBar.Close()
                            System.Windows.Forms.Application.UseWaitCursor = False
                            Me.Show()
                            frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, , False)
                            frmMain.sbStatusBar_Panel3.Visible = False
                            gblnIsCommPolling.IsCommPoll = False
                            Mod_SubRegistraLogError("BufferOut: " & DebugBin(strmensagem))
                            Mod_SubRegistraLogError("BufferIn: " & DebugBin(strmensagemrec))
                            Exit Function
                        End If
                    End If
                End If
                ' Reached only after an attempt whose reply was two bytes or less. Once the
                ' attempt number passes gbytNumRetrans, which happens on the last attempt, the
                ' upload stops and both buffers are logged.
                If I_NrRetrans > gbytNumRetrans Then
                    MsgBox(GetStrings(99 + gintLanguage) & vbLf & vbCr & GetStrings(109 + gintLanguage), MsgBoxStyle.Critical)
                    frmPrgBar.Close()
                    System.Windows.Forms.Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    gblnIsCommPolling.IsCommPoll = False
                    Me.Show()
                    frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, , False)
                    Mod_SubRegistraLogError("BufferOut: " & DebugBin(strmensagem))
                    Mod_SubRegistraLogError("BufferIn: " & DebugBin(strmensagemrec))
                    Exit Function
                End If
            Next
        Next I_Reg1
        ' A failure from Mod_Funbool_UpdateUpload only shows a message and hides the status panel;
        ' the function still finishes and returns True.
        i_flag = Mod_Funbool_UpdateUpload()
        If i_flag = False Then
            MsgBox(GetStrings(110 + gintLanguage), vbCritical)
            frmMain.sbStatusBar_Panel3.Visible = False
        End If
        ' With the flag at 1, the Activated handler no longer copies the in-memory channel and
        ' alarm arrays into the config and alarm tables when the form is shown again.
        gintFlagControl = 1
        Mod_Sub_AtualizarArrayConfigAlarm()
        ' Under Mono the screen shown again raises no Activated: the channel on screen is loaded here.
        Call AtualizaControlesCanaisDM()
        frmMain.stBarLblOnOff.Text = "Offline"

        frmPrgBar.Close()
        System.Windows.Forms.Application.UseWaitCursor = False
        frmMain.sbStatusBar_Panel3.Visible = False
        gblnIsCommPolling.IsCommPoll = False
        Me.Show()
        FunBlnUploadConfigWUI211 = True
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, , False)
    End Function

    ''' <summary>
    ''' Each activation selects the first tab of both tab controls. While gintFlagControl is 0,
    ''' every row of the equipment's config and alarm tables is refreshed from gStrParamCanal and
    ''' gStrParamAlarm. The flag is then set to 1, so later activations skip the copy. When online,
    ''' the relay-mode group is enabled or disabled by firmware version.
    ''' </summary>
    Private Sub frmConfigWUI211_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        Dim Tb_config As DAO.Recordset
        Dim Tb_Alarme As DAO.Recordset
        Dim I_ID_ET As Integer
        Dim strNomeEquip As String

        Dim Firmware_Ver_K1 As Integer
        Dim Firmware_Ver_K2 As Integer
        Dim Firmware_Ver_K3 As Integer

        ' fblnVemDoActivate is True only while the tabs are selected here, so code reading it
        ' during those selections can tell they came from activation.
        fblnVemDoActivate = True
        tabConfig.Tabs.Item(1).Selected = True
        tabAlarm.Tabs.Item(1).Selected = True
        fblnVemDoActivate = False

        I_ID_ET = 0
        strNomeEquip = ""
        Call Sub_GetIDandNomeEqui(I_ID_ET, strNomeEquip)
        If gintFlagControl = 0 Then

            Tb_config = gdbTrab.OpenRecordset(strNomeEquip & "_Config", DAO.RecordsetTypeEnum.dbOpenDynaset)
            If Tb_config.EOF = False Then
                Do While Not Tb_config.EOF
                    Tb_config.Edit()
                    ' Each config row looks up its channel in gStrParamCanal by its own
                    ' IndexCanal. Every IndexCanal in the table must therefore be a valid index of
                    ' that array.
                    Tb_config.Fields("TipoSensor").Value = gStrParamCanal(Tb_config.Fields("IndexCanal").Value).TipoSensor
                    Tb_config.Fields("Offset").Value = gStrParamCanal(Tb_config.Fields("IndexCanal").Value).Offset
                    Tb_config.Fields("PDecimal").Value = gStrParamCanal(Tb_config.Fields("IndexCanal").Value).PDecimal
                    Tb_config.Fields("Ind_Min").Value = gStrParamCanal(Tb_config.Fields("IndexCanal").Value).IndicMin
                    Tb_config.Fields("Ind_Max").Value = gStrParamCanal(Tb_config.Fields("IndexCanal").Value).IndicMax
                    Tb_config.Fields("Alarme_1").Value = gStrParamCanal(Tb_config.Fields("IndexCanal").Value).Alarme_1
                    Tb_config.Fields("Alarme_2").Value = gStrParamCanal(Tb_config.Fields("IndexCanal").Value).Alarme_2
                    Tb_config.Fields("Tipo_Retrans_PV").Value = gStrParamCanal(Tb_config.Fields("IndexCanal").Value).Tipo_Retrans_PV
                    Tb_config.Fields("Tipo_Retrans_LHigh").Value = gStrParamCanal(Tb_config.Fields("IndexCanal").Value).Tipo_Retrans_LHigh
                    Tb_config.Fields("Tipo_Retrans_LLow").Value = gStrParamCanal(Tb_config.Fields("IndexCanal").Value).Tipo_Retrans_LLow
                    Tb_config.Fields("Retrans_AutoOuLocal").Value = gStrParamCanal(Tb_config.Fields("IndexCanal").Value).Retrans_AutoOuLocal
                    Tb_config.Fields("Config_Modo_Reles").Value = gStrParamCanal(Tb_config.Fields("IndexCanal").Value).Modo_Rele
                    Tb_config.Fields("Tempo_Varredura").Value = gStrParamCanal(Tb_config.Fields("IndexCanal").Value).Tempo_Varredura
                    Tb_config.Fields("Canal_Inicial").Value = gStrParamCanal(Tb_config.Fields("IndexCanal").Value).Canal_Inicial
                    Tb_config.Update(DAO.UpdateCriteriaEnum.dbUpdateRegular, False)
                    Tb_config.MoveNext()
                Loop
            End If
            Tb_config.Close()
            Tb_Alarme = gdbTrab.OpenRecordset(strNomeEquip & "_Alarm", DAO.RecordsetTypeEnum.dbOpenDynaset)
            If Tb_Alarme.EOF = False Then
                Do While Not Tb_Alarme.EOF
                    Tb_Alarme.Edit()
                    ' Alarm rows index gStrParamAlarm by both IndexCanal and the Alarme number.
                    Tb_Alarme.Fields("Histerese").Value = gStrParamAlarm(Tb_Alarme.Fields("IndexCanal").Value, Tb_Alarme.Fields("Alarme").Value).Histerese
                    Tb_Alarme.Fields("Cond_Alarme").Value = gStrParamAlarm(Tb_Alarme.Fields("IndexCanal").Value, Tb_Alarme.Fields("Alarme").Value).CondAlarme
                    Tb_Alarme.Fields("Espera").Value = gStrParamAlarm(Tb_Alarme.Fields("IndexCanal").Value, Tb_Alarme.Fields("Alarme").Value).Espera
                    Tb_Alarme.Fields("SetPoint").Value = gStrParamAlarm(Tb_Alarme.Fields("IndexCanal").Value, Tb_Alarme.Fields("Alarme").Value).SetPoint
                    Tb_Alarme.Update(DAO.UpdateCriteriaEnum.dbUpdateRegular, False)
                    Tb_Alarme.MoveNext()
                Loop
            End If
            Tb_Alarme.Close()
        End If
        gintFlagControl = 1

        'pegar versao do firmware
        Firmware_Ver_K1 = 0
        Firmware_Ver_K2 = 0
        Firmware_Ver_K3 = 0

        ' The firmware check runs only when online; offline, gbModoRele keeps its current Enabled
        ' state. The version K1.K2.K3 must be at least 2.8.8: 2.8.8, 2.9.0 and 3.0.0 enable the
        ' group, while 2.8.7 disables it. Parts left at their initial 0 disable it.
        If gintOnLineStatus <> 0 Then
            Dim blnFirmwareOk As Boolean
            blnFirmwareOk = FunGetFirmwareVersion(Firmware_Ver_K1, Firmware_Ver_K2, Firmware_Ver_K3)
            If Firmware_Ver_K1 > 2 Or (Firmware_Ver_K1 = 2 And Firmware_Ver_K2 > 8) _
            Or (Firmware_Ver_K1 = 2 And Firmware_Ver_K2 = 8 And Firmware_Ver_K3 >= 8) Then
                gbModoRele.Enabled = True
            Else
                gbModoRele.Enabled = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Closing the form saves the configuration through Mod_Sub_AtualizaDataBaseConfig, then resets
    ''' the configuration menu and toolbar entries through sub_AjustaMenuToolBar.
    ''' </summary>
    Private Sub frmConfigWUI211_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Call Mod_Sub_AtualizaDataBaseConfig()
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, , True, False, frmMain._tbToolBar_Configuracao, , True, False)

    End Sub
End Class
