Option Compare Text
Option Strict Off
Option Explicit On

Partial Module Mod_Comm

#Region "On Line Assincrono"

    ''' <summary>
    ''' Runs one command that a screen queued in gAsyncCmmdSend while online. tmrOnLineComm_Tick
    ''' hands the entries over in order, with no polling worker busy, and empties the queue
    ''' afterwards. Download, upload and the reading of the port parameters go through the
    ''' family's routine; the calibration commands through the routine of the calibration screen
    ''' that queued them, which shows the values read back; any other entry carries the whole
    ''' frame in pstrBuffer and is sent as it is, the reply checked as FunBlnSendGenericCmd06 and
    ''' FunBlnSendGenericCmd10 do. The routines show their own progress and error forms.
    ''' </summary>
    Public Sub MDOSub_OnlineCmdAssincrono(ByVal pintCommandIndex As Integer, ByVal pstrBuffer As String, ByVal plngTimeOut As Long)
        Dim intIdEqui As Integer = 0
        Dim strNomeEqui As String = ""
        Dim intValor As Integer = 0
        Dim intValorAD As Integer = 0
        Dim strDataHora As String = ""
        Dim strResposta As String = ""
        Dim objCalib As Object

        ' The download, upload and send routines set and clear gblnIsCommPolling themselves (the
        ' WUI211 download and the upload refuse to start while it is set).
        Call Sub_GetIDandNomeEqui(intIdEqui, strNomeEqui)

        Select Case pintCommandIndex

            ' File > Save ("1") and Save As ("2"), and the online button that takes the link
            ' offline, queued while online.
            Case gcstAsyncOLExeCmdSave
                If pstrBuffer = "2" Then
                    Call frmMain.CmdFileSaveAs()
                Else
                    Call frmMain.cmdFileSave()
                End If
            Case gcstAsyncOLExeCmdOnOffLine
                Call frmMain.Sub_GoOnOffLine()

            Case gcstAsyncOLSendCmdTestComm
                Call frmTestComm.Sub_SendCmd()

            ' The Read button of the monitoring screen: its table, read page by page.
            Case gcstAsyncOLSendMonitoring
                Call frmmonitoracao.FunBln_MonitoringRead()

            ' Download of the open configuration, as frmOnline does when it goes online. The
            ' download screens queue it with a read frame; a register write (function 6) queued
            ' under the same code goes out as it is.
            Case gcstAsyncOLDownloadOnline, gcstAsyncOLDownloadOnlineWUC711, gcstAsyncOLDownloadOnlineWUC712, _
                 gcstAsyncOLSendDownladWMP511, gcstAsyncOLDownloadOnlineWMB101, gcstAsyncOLDownloadOnlineWUC401, _
                 gcstAsyncOLDownloadOnlineWBT306, gcstAsyncOLDownloadOnlineWUI101, gcstAsyncOLDownloadOnlineWUC211, _
                 gcstAsyncOLDownloadOnlineWCC201, gcstAsyncOLDownloadOnlineWTC211, gcstAsyncOLDownloadOnlineWMT305
                If Len(pstrBuffer) > 1 AndAlso Asc(Mid(pstrBuffer, 2, 1)) = 6 Then
                    Call FunBlnSendGenericCmd06(pstrBuffer)
                Else
                    Call MDOFunBln_Download(intIdEqui)
                End If

            ' Upload of the device's configuration into Trab.mdb (MCO_FunBoolUpload is False when
            ' it went well). The WUI211 configuration screen's Upload runs the screen's own upload,
            ' which shows the channels read; the open WMB101 configuration screen shows the values read.
            Case gcstAsyncOLSendUploadWUI211, gcstAsyncOLSendUploadWUC711, gcstAsyncOLSendUploadWUC712, _
                 gcstAsyncOLSendUploadWMB101, gcstAsyncOLSendUploadWUC401, gcstAsyncOLSendUploadWBT306, _
                 gcstAsyncOLSendUploadWUI101, gcstAsyncOLSendUploadWUC211, gcstAsyncOLSendUploadWCC201, _
                 gcstAsyncOLSendUploadWTC211, gcstAsyncOLSendUploadWMT305
                If pintCommandIndex = gcstAsyncOLSendUploadWUI211 AndAlso MGE_CheckIsFormOpened("frmConfigWUI211") Then
                    If frmConfigWUI211.FunBlnUploadConfigWUI211() Then Call frmMain.Sub_IndicarMudanca(True)
                ElseIf Not MCO_FunBoolUpload() Then
                    Call frmMain.Sub_IndicarMudanca(True)
                    If MGE_CheckIsFormOpened("frmWMB101_ConfigR") Then Call frmWMB101_ConfigR.FunBlnUpdateControlsWMB101()
                End If

            ' Port parameters of the device, shown by its Dwl_Up screen.
            Case gcstAsyncOLSendWUC711LeituraPrmComm
                Call frmWUC711_Dwl_Up.Fun_BlnReadCommPrmWUC711(strNomeEqui)
            Case gcstAsyncOLSendWUC712LeituraPrmComm
                Call frmWUC712_Dwl_Up.Fun_BlnReadCommPrmWUC712(strNomeEqui)
            Case gcstAsyncOLSendWBT306LeituraPrmComm
                Call frmWBT306_Dwl_Up.Fun_BlnReadCommPrmWBT306(strNomeEqui)

            ' WMP511 screen.
            Case gcstAsyncOLSendSenhaCalibWMP511
                Call frmWMP511.FunBln_SendSenha_WMP511()
            Case gcstAsyncOLSendAlterarSpWMP511
                Call frmWMP511.FunBln_TrocarSP_WMP511()
            Case gcstAsyncOLSendChangeAutManual
                Call frmWMP511.FunBln_ChangeAutManual()
            Case gcstAsyncOLSendWMP_Reles
                Call frmWMP511.FunBln_WMP_Reles()
            Case gcstAsyncOLSendSPLocal_WMP511
                Call frmWMP511.FunBln_SendSPLocal_WMP511()
            ' The serial number read (register 22222): the reply (id, 3, byte count, high, low) goes to
            ' the read-only box beside Ler.
            Case EnumAsyncCmmd.ReadSerial
                If MCO_FunboolEnvRecDado(1, pstrBuffer, strResposta, 7) AndAlso Len(strResposta) >= 5 Then
                    frmWMP511.txtSerial.Text = CStr(Asc(Mid(strResposta, 4, 1)) * 256 + Asc(Mid(strResposta, 5, 1)))
                End If
            ' AD zero and span of both inputs: registers 29 to 32, where frmWMP511 shows them.
            Case gcstAsyncOLSendCmdCalibrarZeroAD To gcstAsyncOLSendCmdCalibrarSpanAD1
                Call frmWMP511.FunBln_WMP_Calibrar(29 + pintCommandIndex - gcstAsyncOLSendCmdCalibrarZeroAD)

            ' WUI211 and WUC711/WUC712 calibration: frmGeneralCalibration or frmWUC711Calibration,
            ' whichever is open. The password and zero routines take their frame from the queue.
            ' The frames of the .dmc file that the calibration screen loaded.
            Case gcstAsyncOLSendDMFile
                objCalib = MDOFunObj_TelaCalibWUI211()
                Call objCalib.FunBln_DwlDefaultFile()
            Case gcstAsyncOLSendSenhaCalibWUI211
                objCalib = MDOFunObj_TelaCalibWUI211()
                Call objCalib.FunBln_WUI211_SendSenhaCalibrar()
            Case gcstAsyncOLSendCalibWUI211Zero
                objCalib = MDOFunObj_TelaCalibWUI211()
                Call objCalib.FunBln_WUI211_CalibrarZero()
            Case gcstAsyncOLSendCalibWUI211Span10V, gcstAsyncOLSendCalibWUI211Span176mV, gcstAsyncOLSendCalibWUI211Span88mV, _
                 gcstAsyncOLSendCalibWUI211Span44mV, gcstAsyncOLSendCalibWUI211Span5V, gcstAsyncOLSendCalibWUI211ZeroPT100_350mV, _
                 gcstAsyncOLSendCalibWUI211SpanPT100_350mV, gcstAsyncOLSendCalibWUI211SpanCorrente_20mA, _
                 gcstAsyncOLSendCalibWUI211ZeroSaidaAnalogica, gcstAsyncOLSendCalibWUI211SpanSAnaCorrente, _
                 gcstAsyncOLSendCalibWUI211SpanSAnaTensao, gcstAsyncOLSendWUI211TensaoRefAD, _
                 gcstAsyncOLSendCalibWUI211SpanCorrente_20mA_C1 To gcstAsyncOLSendCalibWUI211SpanCorrente_20mA_C16, _
                 gcstAsyncOLSendCalibWUI211ZeroPT100_620mV To gcstAsyncOLSendCalibWUI211SpanPT100_75mV_Linha, _
                 gcstAsyncOLSendCalibWUI211ZeroCu10 To gcstAsyncOLSendCalibWUI211SpanCu10
                objCalib = MDOFunObj_TelaCalibWUI211()
                If objCalib.FunBln_WUI211_WUC711_Calibrar(pstrBuffer, intValor, intValorAD) Then
                    Call objCalib.SubAtualizaValorCalib(MDOFunInt_IndiceCalibWUI211(pintCommandIndex), intValor, intValorAD)
                End If

            ' WUC211 and WUI101 calibration screens.
            Case gcstAsyncOLSendSenhaCalibWUC211
                Call frmWUC211_Calibracao.FunBln_WUC211_SendSenhaCalibrar()
            Case gcstAsyncOLSendCalibWUC211Zero
                Call frmWUC211_Calibracao.FunBln_WUC211_CalibrarZero()
            Case gcstAsyncOLSendCalibWUC211Zero4mA
                Call frmWUC211_Calibracao.FunBln_WUC211_CalibrarZero4mA()
            Case gcstAsyncOLSendCalibWUC211Span10V To gcstAsyncOLSendCalibWUC211ZeroPT100, _
                 gcstAsyncOLSendCalibWUC211SpanCorrente_20mA, gcstAsyncOLSendCalibWUC211ZeroSpanSAnaCurr2
                If frmWUC211_Calibracao.FunBln_WUC211_Calibrar(pstrBuffer, intValor, intValorAD) Then
                    Call frmWUC211_Calibracao.SubAtualizaValorCalib(MDOFunInt_IndiceCalibQuadro(pstrBuffer), intValor, intValorAD)
                End If
            Case gcstAsyncOLSendSenhaCalibWUI101
                Call frmWUI101_Calibracao.FunBln_WUI101_SendSenhaCalibrar()
            Case gcstAsyncOLSendCalibWUI101Zero
                Call frmWUI101_Calibracao.FunBln_WUI101_CalibrarZero()
            Case gcstAsyncOLSendCalibWUI101Zero4mA
                Call frmWUI101_Calibracao.FunBln_WUI101_CalibrarZero4mA()
            Case gcstAsyncOLSendCalibWUI101Span10V, gcstAsyncOLSendCalibWUI101Span5V To gcstAsyncOLSendCalibWUI101SpanCorrente_20mA, _
                 gcstAsyncOLSendCalibWUI101ZeroSpanSAnaCurr
                If frmWUI101_Calibracao.FunBln_WUI101_Calibrar(pstrBuffer, intValor, intValorAD) Then
                    Call frmWUI101_Calibracao.SubAtualizaValorCalib(MDOFunInt_IndiceCalibQuadro(pstrBuffer), intValor, intValorAD)
                End If

            ' WMB101, WTC211 and WUC401 calibration screens: the same exchange, each with its own
            ' fields.
            Case gcstAsyncOLSendCalibWMB101EntZeroV To gcstAsyncOLSendCalibWMB101SaidaA, gcstAsyncOLSendCalibWMB101PrmDefault
                ' The screen's AD-log check reads the eight result boxes: it runs once this step's
                ' box is filled, not at the end of the exchange.
                Dim strADLog As String = strADLogDBPath
                strADLogDBPath = ""
                Dim blnCalibrado As Boolean = frmWMB101_Calibracao.FunBln_WMB101_Calibrar(pstrBuffer, intValor, intValorAD)
                strADLogDBPath = strADLog
                If blnCalibrado Then
                    Call frmWMB101_Calibracao.SubAtualizaValorCalib(MDOFunInt_IndiceCalibWMB101(pintCommandIndex), intValor, intValorAD)
                    If strADLogDBPath <> "" Then Call frmWMB101_Calibracao.passDataADLogger()
                End If
            Case gcstAsyncOLSendCalibWTC211Zero_C0 To gcstAsyncOLSendCalibWTC211SpanMV_C4
                If frmWTC211_Calibracao.FunBln_WTC211_Calibrar(pstrBuffer, intValor, intValorAD) Then
                    Call frmWTC211_Calibracao.SubAtualizaValorCalib(1 + pintCommandIndex - gcstAsyncOLSendCalibWTC211Zero_C0, intValor, intValorAD)
                End If
            Case gcstAsyncOLSendCalibWUC401Span10V To gcstAsyncOLSendCalibWUC401Span35mV, gcstAsyncOLSendCalibWUC401ZeroPT100_C1, _
                 gcstAsyncOLSendCalibWUC401SpanPT100_75mV, gcstAsyncOLSendCalibWUC401SpanPT100_35mV_Linha, gcstAsyncOLSendWUC401CorrPT100mAC1, _
                 gcstAsyncOLSendCalibWUC401ZeroPT100_35mV_Linha, _
                 gcstAsyncOLSendCalibWUC401Span250Vcc, gcstAsyncOLSendCalibWUC401Span250Vca, gcstAsyncOLSendWUC401CorrPT100_800C, _
                 gcstAsyncOLSendCalibWUC401Span5IAc To gcstAsyncOLSendCalibWUC401SpanS2AnaCorrente
                If frmWUC401_Calibracao.FunBln_WUC401_Calibrar(pstrBuffer, intValor, intValorAD) Then
                    Call frmWUC401_Calibracao.SubAtualizaValorCalib(MDOFunInt_IndiceCalibWUC401(pintCommandIndex), intValor, intValorAD)
                End If

            ' The other families' password and zero routines, which take their frame from the
            ' queue or build it.
            Case gcstAsyncOLSendSenhaCalibWMB101
                Call frmWMB101_Calibracao.FunBln_WMB101_SendSenhaCalibrar()
            Case gcstAsyncOLSendSenhaCalibWUC401
                Call frmWUC401_Calibracao.FunBln_WUC401_SendSenhaCalibrar()
            Case gcstAsyncOLSendCalibWUC401Zero
                Call frmWUC401_Calibracao.FunBln_WUC401_CalibrarZero()
            Case gcstAsyncOLSendCalibWUC401ZeroVcc
                Call frmWUC401_Calibracao.FunBln_WUC401_CalibrarZeroVcc()
            Case gcstAsyncOLSendCalibWUC401ZeroVca
                Call frmWUC401_Calibracao.FunBln_WUC401_CalibrarZeroVca()
            Case gcstAsyncOLSendCalibWUC401ZeroCurr20mA
                Call frmWUC401_Calibracao.FunBln_WUC401_CalibrarZeroCurr20mA()
            Case gcstAsyncOLSendCalibWUC401ZeroCurr5Ac
                Call frmWUC401_Calibracao.FunBln_WUC401_CalibrarZeroCurr5Ac()
            Case gcstAsyncOLSendCalibWBT306SenhaLibReg
                Call frmWBT306_Calibracao.FunBln_SD300_HabilitaRegs()
            ' WBT306 "@" frames: the 5th byte is the step (enumWBT300_ComandoExec), the reply a float.
            ' The AD-log check runs once this step's box is filled, as the WMB101's.
            Case gcstAsyncOLSendSenhaCalibWBT306 To gcstAsyncOLSendCalibWBT306SaidaCurr2, gcstAsyncOLSendCalibWBT306Default
                Dim sngValor As Single
                Dim strADLog As String = strADLogDBPath
                strADLogDBPath = ""
                Dim blnCalibrado As Boolean = frmWBT306_Calibracao.FunBln_WBT306_CalibrarFloat(pstrBuffer, sngValor)
                strADLogDBPath = strADLog
                If blnCalibrado Then
                    Call frmWBT306_Calibracao.SubAtualizaValorCalib(Asc(Mid(pstrBuffer, 5, 1)), sngValor, 0)
                    If strADLogDBPath <> "" Then Call frmWBT306_Calibracao.passDataADLogger()
                End If
            Case gcstAsyncOLSendSenhaCalibWCC201
                Call frmWCC201_Calibracao.FunBln_WCC201_SendSenhaCalibrar()
            Case gcstAsyncOLSendCalibWCC201Zero
                Call frmWCC201_Calibracao.FunBln_WCC201_CalibrarZero()
            Case gcstAsyncOLSendSenhaCalibWTC211
                Call frmWTC211_Calibracao.FunBln_WTC211_SendSenhaCalibrar()

            ' WMT305 calibration and data log screens: the password frame is taken from the queue
            ' by the screen's routine; the PT100 zero shows the AD value of the reply; a read shows
            ' the value sent back; a write, the clock and the save wait for the device's acceptance.
            Case gcstAsyncOLSendSenhaCalibWMT305
                Call frmWMT305_Calibracao.FunBln_WMT305_SendSenhaCalibrar()
            Case gcstAsyncOLSendCalibWMT305ZeroPT100, gcstAsyncOLSendCalibWMT305SpanPT100
                If frmWMT305_Calibracao.FunBln_WMT305_Calibrar(pstrBuffer, intValor, intValorAD) Then
                    Call frmWMT305_Calibracao.SubAtualizaValorCalib(30 + pintCommandIndex - gcstAsyncOLSendCalibWMT305ZeroPT100, CSng(intValor), CSng(intValorAD))
                End If
            Case gcstAsyncOLSendReadFreqDef_RF1, gcstAsyncOLSendReadFreqDef_RF2, gcstAsyncOLSendReadFreqAten_RF1, _
                 gcstAsyncOLSendReadFreqAten_RF2, gcstAsyncOLSendReadTempCompen, gcstAsyncOLSendReadCoefCompTemp_1, _
                 gcstAsyncOLSendReadTempCompenDATALOGGER, gcstAsyncOLSendReadCoefCompTempDATALOGGER, _
                 gcstAsyncOLSendReadCoefCompTemp_F1_A To gcstAsyncOLSendReadCoefCompTemp_F2_Media, _
                 gcstAsyncOLSendLerZeroSaidaAnalogica1, gcstAsyncOLSendLerSpanSaidaAnalogica1, gcstAsyncOLSendLerZeroSaidaAnalogica2, _
                 gcstAsyncOLSendLerSpanSaidaAnalogica2, gcstAsyncOLSendCalibWMT305LerSetPointAr, gcstAsyncOLSendCalibWMT305LerFreqAr, _
                 gcstAsyncOLSendCalibWMT305Default, gcstAsyncOLSendCalibWMT305DefaultModbus
                Call frmWMT305_Calibracao.Sub_MostraLeituraWMT305(pintCommandIndex, pstrBuffer)
            ' The report slave id (11h) that the calibration screens' Ler serial queues (MDC_SubSendCmd11)
            ' and a register read (the clock) of the WMT305 calibration screen: the open WMT305 or WBT306
            ' calibration screen shows the reply (the serial, reply bytes 10 and 11, in the box beside Ler);
            ' elsewhere they go out as any other frame.
            Case gcstAsyncOLSendcmd11, gcstAsyncOLSendCmdModbus03
                If MGE_CheckIsFormOpened("frmWMT305_Calibracao") Then
                    Call frmWMT305_Calibracao.Sub_MostraLeituraWMT305(pintCommandIndex, pstrBuffer)
                ElseIf pintCommandIndex = gcstAsyncOLSendcmd11 AndAlso MGE_CheckIsFormOpened("frmWBT306_Calibracao") Then
                    If MCO_FunboolEnvRecDado(1, pstrBuffer, strResposta, 15) AndAlso Len(strResposta) >= 11 Then
                        frmWBT306_Calibracao.txtSerial.Text = CStr(Asc(Mid(strResposta, 10, 1)) * 256 + Asc(Mid(strResposta, 11, 1)))
                    End If
                Else
                    Call FunBlnSendGenericCmd06(pstrBuffer)
                End If
            Case gcstAsyncOLSendCalibWMT305Salvar, gcstAsyncOLSendCalibWMT305ZeroSaidaAnalog1, _
                 gcstAsyncOLSendCalibWMT305SpamSaidaAnalog1, gcstAsyncOLSendCalibWMT305ZeroSaidaAnalog2, gcstAsyncOLSendCalibWMT305SpamSaidaAnalog2, _
                 gcstAsyncOLSendCalibWMT305SetPointAr, gcstAsyncOLSendCalibWMT305FreqAr, gcstAsyncOLSendWriteTempCompen, _
                 gcstAsyncOLSendWriteCoefCompTemp_1, gcstAsyncOLSendWMT305TrocaSerial, _
                 gcstAsyncOLSend_WMT305_MINUTE To gcstAsyncOLSend_WMT305_YEAR, _
                 gcstAsyncOLSendWriteFreqDef_RF1, gcstAsyncOLSendWriteFreqDef_RF2, gcstAsyncOLSendWriteFreqAten_RF1, _
                 gcstAsyncOLSendWriteFreqAten_RF2, gcstAsyncOLSendWriteCoefCompTemp_F1_A To gcstAsyncOLSendWriteCoefCompTemp_F1_Media, _
                 gcstAsyncOLSendWriteCoefCompTemp_F2_A To gcstAsyncOLSendWriteCoefCompTemp_F2_Media
                Call frmWMT305_Calibracao.FunBln_WMT305_Calibrar(pstrBuffer)
            ' WMT305 configuration screen: a register read shows the value read back; the data logger
            ' and FIFO switches keep the status written; the memory download runs in the screen's worker.
            Case gcstAsyncOLSendCmdLerID_PA, gcstAsyncOLSendCmdLerTempRef, gcstAsyncOLSendCmdLerNumPtsFiltro, gcstAsyncOLSendCmdWM305_LerDataHora
                Call frmWMT305_Config.Sub_MostraLeituraWMT305(pintCommandIndex, pstrBuffer)
            Case gcstAsyncOLSendCmdWM305_LIGAR_FIFO To gcstAsyncOLSendCmdWM305_DESLIGAR_FIFO
                Call frmWMT305_Config.Sub_MostraEscritaWMT305(pstrBuffer)
            Case gcstAsyncOLSendUploadWMT305DataLogger
                Call frmWMT305_Config.FunBln_BaixarDataLogger(pstrBuffer)

            ' WED701 data logger screen (frmWED701_Comm): the rule number is in pstrBuffer, the
            ' file command in pstrBuffer for one file, the file list in gstructBaixarTodosArquivos.
            Case gcstAsyncOLSendCmdIniciarRegra1 To gcstAsyncOLSendCmdIniciarRegra4
                Call FunBlnSendCmdIniciarRegra(CInt(Val(pstrBuffer)))
            Case gcstAsyncOLSendCmdPararRegra1 To gcstAsyncOLSendCmdPararRegra4
                Call FunBlnSendCmdPararRegra(CInt(Val(pstrBuffer)))
            Case gcstAsyncOLSendCmdLerBat
                frmWED701_Comm.lblVoltsBat.Text = CStr(FunsngSendCmdLerVoltsBateria()) & " V"
            Case gcstAsyncOLSendCmdLerRelogio
                If FunblnSendCmdLerRelogio(strDataHora) Then frmWED701_Comm.lblDataHora.Text = strDataHora
            Case gcstAsyncOLSendCmdSyncRelogio
                frmWED701_Comm.lblDataHora.Text = FunStrSendCmdSyncRelogio(pstrBuffer)
            Case gcstAsyncOLSendCmdDwlRegras
                Call frmWED701_Comm.FunBlnDwlConfigRegras()
            Case gcstAsyncOLSendCmdUplRegras
                Call frmWED701_Comm.FunBlnUplConfigRegras()
            Case gcstAsyncOLSendCmdLerMemoria
                Call frmWED701_Comm.FunBlnSendCmdExplorarMem()
            Case gcstAsyncOLSendCmdFormatarMem
                Call frmWED701_Comm.FunBlnSendCmdFormatarMem()
            Case gcstAsyncOLSendCmdBaixarArquivo
                Call frmWED701_Comm.FunBlnSendCmdBaixarArquivo(pstrBuffer)
            Case gcstAsyncOLSendCmdApagarArquivo
                Call frmWED701_Comm.FunBlnSendCmdApagarArquivo(pstrBuffer)
            Case gcstAsyncOLSendCmdBaixarTodosArquivos
                Call frmWED701_Comm.FunBlnBaixarTodosArquivos()

            Case Else
                ' A frame queued as it goes on the line: function 16 (write registers) or any
                ' other, function 6 (write one register) and the "@" calibration frames.
                If Len(pstrBuffer) > 1 Then
                    If Asc(Mid(pstrBuffer, 2, 1)) = 16 Then
                        Call FunBlnSendGenericCmd10(pstrBuffer)
                    Else
                        Call FunBlnSendGenericCmd06(pstrBuffer)
                    End If
                End If
        End Select

        gblnIsCommPolling.IsCommPoll = False
    End Sub

    ''' <summary>
    ''' Download of the open configuration by device id, with the same routines as the download
    ''' that frmOnline makes when it goes online. True when the device took it.
    ''' </summary>
    Private Function MDOFunBln_Download(ByVal pintIdEqui As Integer) As Boolean
        MDOFunBln_Download = False
        Select Case pintIdEqui
            Case 1, 5, 6
                MDOFunBln_Download = MCM_FunBool_Download()
            Case 2
                Call Mod_AtualizaDBCanalWUC711()
                MDOFunBln_Download = MCM_FunBool_Download_WUC711()
            Case 26
                Call Mod_AtualizaDBCanalWUC712()
                MDOFunBln_Download = MCM_FunBool_Download_WUC711()
            Case 4
                MDOFunBln_Download = FunBln_DownConfigWMP511()
            Case 11
                MDOFunBln_Download = FunBln_DownConfigWMB101()
            Case 12, 13, 14, 15
                Call Mod_AtualizaDBCanalWUC401()
                MDOFunBln_Download = FunBln_DownConfigWUC401()
            Case 19, 34
                Call frmWBT306_Config.disableSRETDwl()
                Call Mod_AtualizaDBCanalWBT306()
                MDOFunBln_Download = MCM_FunBool_Download_WBT306()
            Case 22, 40
                Call Mod_AtualizaDBCanalWUI101()
                MDOFunBln_Download = FunBln_DownConfigWUI101()
            Case 24, 25
                Call Mod_AtualizaDBCanalWUC211()
                MDOFunBln_Download = FunBln_DownConfigWUC211()
            Case 30
                Call Mod_AtualizaDBCanalWCC201()
                MDOFunBln_Download = FunBln_DownConfigWCC201()
            Case 31
                Call Mod_AtualizaDBCanalWTC211()
                MDOFunBln_Download = FunBln_DownConfigWTC211()
            Case 36, 37, 38, 39, 41, 42
                Call Mod_AtualizaDBCanalWMT305()
                MDOFunBln_Download = MCM_FunBool_Download_WMT305()
        End Select
    End Function

    ''' <summary>
    ''' The WUI211 calibration screen that is open: frmWUC711Calibration serves the WUC711 and
    ''' WUC712, frmGeneralCalibration the others; both hold the same routines.
    ''' </summary>
    Private Function MDOFunObj_TelaCalibWUI211() As Object
        If MGE_CheckIsFormOpened("frmWUC711Calibration") Then
            MDOFunObj_TelaCalibWUI211 = frmWUC711Calibration
        Else
            MDOFunObj_TelaCalibWUI211 = frmGeneralCalibration
        End If
    End Function

    ''' <summary>
    ''' The field of the WUI211 calibration screen (the index of SubAtualizaValorCalib) that shows
    ''' the value read back by each calibration command.
    ''' </summary>
    Private Function MDOFunInt_IndiceCalibWUI211(ByVal pintCommandIndex As Integer) As Integer
        Select Case pintCommandIndex
            Case gcstAsyncOLSendCalibWUI211Span10V : Return 1
            Case gcstAsyncOLSendCalibWUI211Span176mV : Return 2
            Case gcstAsyncOLSendCalibWUI211Span88mV : Return 3
            Case gcstAsyncOLSendCalibWUI211Span44mV : Return 4
            Case gcstAsyncOLSendCalibWUI211Span5V : Return 5
            Case gcstAsyncOLSendCalibWUI211SpanPT100_350mV : Return 6
            Case gcstAsyncOLSendCalibWUI211SpanCorrente_20mA : Return 7
            Case gcstAsyncOLSendCalibWUI211ZeroSaidaAnalogica : Return 8
            Case gcstAsyncOLSendCalibWUI211SpanSAnaCorrente : Return 9
            Case gcstAsyncOLSendCalibWUI211SpanSAnaTensao : Return 10
            Case gcstAsyncOLSendWUI211TensaoRefAD : Return 12
            Case gcstAsyncOLSendCalibWUI211ZeroPT100_350mV : Return 13
            Case gcstAsyncOLSendCalibWUI211SpanCorrente_20mA_C1 To gcstAsyncOLSendCalibWUI211SpanCorrente_20mA_C16
                Return 14 + pintCommandIndex - gcstAsyncOLSendCalibWUI211SpanCorrente_20mA_C1
            Case gcstAsyncOLSendCalibWUI211ZeroPT100_620mV To gcstAsyncOLSendCalibWUI211SpanPT100_75mV_Linha
                Return 30 + pintCommandIndex - gcstAsyncOLSendCalibWUI211ZeroPT100_620mV
            Case gcstAsyncOLSendCalibWUI211ZeroCu10 To gcstAsyncOLSendCalibWUI211SpanCu10
                Return 34 + pintCommandIndex - gcstAsyncOLSendCalibWUI211ZeroCu10
        End Select
        Return 0
    End Function

    ''' <summary>
    ''' The field of the WMB101 calibration screen for each calibration command.
    ''' </summary>
    Private Function MDOFunInt_IndiceCalibWMB101(ByVal pintCommandIndex As Integer) As Integer
        Select Case pintCommandIndex
            Case gcstAsyncOLSendCalibWMB101EntZeroV : Return 8
            Case gcstAsyncOLSendCalibWMB101PrmDefault : Return 9
        End Select
        ' Span 5 V, 10 V, 4 mA, 20 mA, 1 mA input, voltage and current output: fields 1 to 7.
        Return pintCommandIndex - gcstAsyncOLSendCalibWMB101EntZeroV
    End Function

    ''' <summary>
    ''' The field of the WUC401 calibration screen for each calibration command.
    ''' </summary>
    Private Function MDOFunInt_IndiceCalibWUC401(ByVal pintCommandIndex As Integer) As Integer
        Select Case pintCommandIndex
            Case gcstAsyncOLSendCalibWUC401Span10V : Return 1
            Case gcstAsyncOLSendCalibWUC401Span250Vcc : Return 2
            Case gcstAsyncOLSendCalibWUC401Span75mV : Return 3
            Case gcstAsyncOLSendCalibWUC401Span35mV : Return 4
            Case gcstAsyncOLSendCalibWUC401Span5V : Return 5
            Case gcstAsyncOLSendCalibWUC401Span250Vca : Return 6
            Case gcstAsyncOLSendWUC401CorrPT100mAC1 : Return 7
            Case gcstAsyncOLSendCalibWUC401Span150mV : Return 8
            Case gcstAsyncOLSendWUC401CorrPT100_800C : Return 9
            Case gcstAsyncOLSendCalibWUC401Span5IAc : Return 10
            Case gcstAsyncOLSendCalibWUC401SpanS1AnaTensao To gcstAsyncOLSendCalibWUC401SpanS2AnaCorrente
                Return 11 + pintCommandIndex - gcstAsyncOLSendCalibWUC401SpanS1AnaTensao
            Case gcstAsyncOLSendCalibWUC401ZeroPT100_C1 : Return 50
            Case gcstAsyncOLSendCalibWUC401ZeroPT100_35mV_Linha : Return 51
            Case gcstAsyncOLSendCalibWUC401SpanPT100_75mV : Return 31
            Case gcstAsyncOLSendCalibWUC401SpanPT100_35mV_Linha : Return 33
        End Select
        Return 0
    End Function

    ''' <summary>
    ''' The field of the WUC211 and WUI101 calibration screens (the index of SubAtualizaValorCalib)
    ''' for the calibration code that the "@" frame carries after the password.
    ''' </summary>
    Private Function MDOFunInt_IndiceCalibQuadro(ByVal pstrBuffer As String) As Integer
        Select Case Asc(Mid(pstrBuffer, 5, 1))
            Case 7 : Return 1   ' Span 10 V
            Case 12 : Return 3  ' zero/span saída analógica 1
            Case 9 : Return 4   ' span 44 mV
            Case 8 : Return 5   ' span 5 V
            Case 18 : Return 7  ' zero/span saída analógica 2
            Case 10 : Return 14 ' span 20 mA
            Case 6 : Return 30  ' zero PT100
            Case 11 : Return 31 ' span PT100
        End Select
        Return 0
    End Function

#End Region

End Module
