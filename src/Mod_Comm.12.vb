' Builds the instrument's configuration from the working database and the in-memory alarm arrays,
' packs each parameter group into a Modbus function-16 (write multiple registers) frame, and sends
' the frames one by one with retries. MCM_FunBool_Download takes a global busy flag, opens the
' serial or Ethernet link, and reads the equipment's _Config rows and the start addresses kept in
' its _Modbus table. It encodes every value as a 16-bit word, high byte first, scaled by the
' channel's decimal places. Frames go out in a fixed block order and can also be written as text
' to a .dmc file. Every exit after the flag is taken clears it and restores the progress form,
' wait cursor and menu, and MCM_Sub_FechaDtsDownload closes whatever recordset the error handler
' finds. Option Compare Text makes every string comparison in the module case-insensitive.
Option Compare Text

Imports System.Threading
Imports VB = Microsoft.VisualBasic
Imports System.IO.Ports
Imports Microsoft.Win32
Imports System.Reflection

Partial Module Mod_Comm

#Region "Transferencia  - CAPITULO 6.2"

    '* Baseado no capitulo 6.2 - Transferencia de Parametros para a memoria RAM do Indicador
    '* Esta rotina e a DOWNLOAD e envia os dados da configuracao ao equipamento
    Public Function MCM_FunBool_Download() As Boolean

        ' Error flag filled by the port check further down. The function's own result is assigned
        ' only at the successful end, so every early exit returns False.
        Dim lngErro As Boolean = False

        ' Any runtime error from here on, such as a DAO failure opening a table or reading a
        ' field, jumps to the error label. That label resets the UI and busy flag, closes the .dmc
        ' file and the open recordset, and logs both buffers.
        On Error GoTo MCM_FunBool_Download_Erro

        ' Reentry guard. When another exchange already owns the flag, the message is shown and the
        ' function leaves without touching the flag, so the running operation keeps ownership.
        ' Message texts throughout come from GetStrings, with the language index added to the
        ' message constant.
        If gblnIsCommPolling.IsCommPoll = True Then
            MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C9 + gintLanguage), vbInformation)
            GoTo MCM_FunBool_Download_Exit
        End If
        ' From here on every exit path must clear this flag again, or the check above would refuse
        ' every later download.
        gblnIsCommPolling.IsCommPoll = True

        '* definicao de variaveis
        Dim intIndexCanal As Short = 0
        Dim intIndexAlmr As Short = 0
        Dim intBloco As Short = 0
        Dim strConfig As String = ""
        Dim strBufferOut As String = ""
        Dim dtsTrab As DAO.Recordset
        Dim strBufferIn As String = ""
        Dim i As Object = 0
        Dim strCommand As String = ""
        Dim intRetorno As Short = 0
        Dim strCommand2 As String = ""
        Dim strMatrizOut(5) As String
        Dim intIndex As Short = 0
        Dim strmnemonico As String = ""
        Dim dtsNavigator As DAO.Recordset
        Dim blnFlagTemp As Boolean = False
        Dim intNumAlarmes As Short = 0
        Dim dteFimPollingConf As Date
        Dim dteIniPollingConf As Date
        Dim strMsg As String = ""
        Dim strSql As String = ""
        Dim intTimeOut As Short = 0

        dteIniPollingConf = Now

        ' The progress form and status-bar panel stay visible for the whole transfer. Each abort
        ' path below closes the form and hides the panel itself.
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        frmMain.sbStatusBar_Panel3.Visible = True

        ' The alarm loop further down indexes gStrParamCanal and gStrParamAlarm by channel, so the
        ' refresh routine is called while the channel array has not been built yet.
        If gStrParamCanal Is Nothing Then
            Mod_Sub_AtualizarArrayConfigAlarm()
        End If

        '* Atualiza o array e a base de dados do formulario WUI211 se ele estiver aberto
        For Each Formulario As Form In My.Application.OpenForms
            ' Option Compare Text makes this name test case-insensitive. When that form is open,
            ' its Sub_AtualizaArrayEDataBaseWUI211 runs before any table or array is read below.
            If Formulario.Name = "frmConfigWUI211" Then
                Call frmConfigWUI211.Sub_AtualizaArrayEDataBaseWUI211()
            End If
        Next

        ' Serial framing string: parity letter (E, O or N), 8 data bits and 1 stop bit. Any parity
        ' setting other than the two constants falls back to N.
        If gstrParidade = gcstPar Then
            gstrConfigPorta = "E,8,1"
        ElseIf gstrParidade = gcstImpar Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If

        lngErro = False
        strMsg = Nothing
        ' The flag and message are cleared before the call and read back after it. On failure the
        ' UI and busy flag are restored right here, because the exit label only leaves the
        ' function and does no cleanup.
        MCO_SubChecaPortaCom(lngErro, strMsg)
        If lngErro = True Then
            MsgBox(strMsg, vbCritical + vbOKOnly, GetStrings(gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C12 + gintLanguage))
            frmPrgBar.Close()
            frmMain.sbStatusBar_Panel3.Visible = False
            gblnIsCommPolling.IsCommPoll = False
            System.Windows.Forms.Application.UseWaitCursor = False
            frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
            GoTo MCM_FunBool_Download_Exit
        End If

        ' Connection types below 2 open the serial port with the baud rate, the framing built
        ' above and the port number. Type 2 calls the Ethernet connect routine, and any other
        ' value skips both.
        If gbytTipoConexao < 2 Then
            Call MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, Val(gstrNumPortaCom))

            '* Deteccao de Erro na abertura da porta de com
            If gblnErrorPortNumber = True Then
                ' gblnErrorPortNumber is read right after MCO_AjustaPorta. When it is set, the
                ' download stops before any table is read and the busy flag is released.
                MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C12 + gintLanguage), vbCritical + vbOKOnly, GetStrings(gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13 + gintLanguage))
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                gblnIsCommPolling.IsCommPoll = False
                System.Windows.Forms.Application.UseWaitCursor = False
                frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                GoTo MCM_FunBool_Download_Exit
            End If
        ElseIf gbytTipoConexao = 2 Then
            ' No open-error check follows the Ethernet connect. A failure there only surfaces
            ' later, when the first send fails.
            Call sub_ConnectEneth()
        End If

        's* Aqui trocamos o cursos do mouse para ampulheta
        System.Windows.Forms.Application.UseWaitCursor = True

        Dim strTs01 As String = ""
        Dim strOf01 As String = ""
        Dim strPd01 As String = ""
        Dim strIl01 As String = ""
        Dim strIh01 As String = ""
        Dim strAlarme1 As String = ""
        Dim strR_Admin As String = ""
        Dim strDirection As String = ""
        Dim strRxtx01 As String = ""
        Dim strSm_Tr1 As String = ""
        Dim strRm01 As String = ""
        Dim strRl01 As String = ""
        Dim strBiOpc1 As String = ""
        Dim strR_Modo As String = ""
        Dim strR_Ca1 As String = ""
        Dim strTimeScan As String = ""
        Dim intPosIniBlock As Short = 0
        Dim intNumSensores As Short = 0
        ' Four 16-bit masks, one bit per channel, built from Alarme_1 and Alarme_2 over all
        ' _Config rows. Each is sent as a single word after the loop.
        Dim byteCountAlarm1 As Integer = 0
        Dim byteCountAlarm2 As Integer = 0
        Dim byteCountdirection As Integer = 0
        Dim byteCountdisconnected As Integer = 0
        Dim byteCountOutMa1 As Integer = 0
        Dim byteNumSensors As Integer = 0
        Dim strNameEq As String = ""
        'Get Nome e ID Equipamento
        Call Sub_GetIDandNomeEqui(byteNumSensors, strNameEq)
        'Get Numero maximo de canai
        Dim intNumMaxCanal As Integer = 0

        ' Alarm blocks carry one word per channel up to this maximum. Model codes 1 and 6 give 10,
        ' and 2, 26 and 5 give 16. Any other code leaves 0, so the alarm loop covers no channel
        ' and the H, C, T and S blocks go out with zero registers and no data.
        Select Case byteNumSensors
            Case 1, 6
                intNumMaxCanal = 10
            Case 2, 26
                intNumMaxCanal = 16
            Case 5
                intNumMaxCanal = 16
        End Select

        Dim intVerhigh As Integer = 0
        Dim intVerLow As Integer = 0
        Dim intBuild As Integer = 0

        '* obtem versao  do firmware 
        FunGetFirmwareVersion(intVerhigh, intVerLow, intBuild)

        ' Firmware gate used three times in this function. It passes for 2.8.8 and later (for
        ' example 2.8.8, 2.9.0 or 3.0.0) and fails for 2.8.7 or 2.7.9. When it fails, the MODR
        ' rows are deleted from the _Modbus table itself, so the change stays in the working
        ' database after this run.
        If intVerhigh > 2 Or (intVerhigh = 2 And intVerLow > 8) Or (intVerhigh = 2 And intVerLow = 8 And intBuild >= 8) Then
        Else
            'nao usa recurso de modificacao de modbus
            gdbTrab.Execute("DELETE * FROM [" & strNameEq & "_Modbus] WHERE Mnemonico = 'MODR'; ", Missing.Value)
        End If
        '* Carrega a Memoria do equipamento  com os dados dos sensores

        dtsTrab = gdbTrab.OpenRecordset(strNameEq & "_Config", DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' Rows are taken in recordset order, and each row appends one word to every per-channel
        ' block. The word order inside a block therefore follows the row order of the table, not
        ' IndexCanal.
        If dtsTrab.EOF = False Then

            'Inicio do do loop de sensores aonde sao lidos todos os parametros necessarios
            While dtsTrab.EOF = False

                'Inicio dos dados do canal 
                strTs01 = strTs01 & Chr(dtsTrab.Fields("TipoSensor").Value \ 256) & Chr(dtsTrab.Fields("TipoSensor").Value Mod 256)

                'Inicio dos Offset
                If dtsTrab.Fields("Offset").Value < 32768 Then

                    ' Stored values below 32768 are positive. They are multiplied by 10 to the
                    ' power PDecimal and split into a high byte, then a low byte. Example: Offset
                    ' 25 with PDecimal 2 gives 2500, sent as Chr(9) & Chr(196). TipoSensor above
                    ' uses the same byte split without scaling.
                    Select Case dtsTrab.Fields("PDecimal").Value
                        Case 0
                            byteCountOutMa1 = dtsTrab.Fields("Offset").Value * 1
                        Case 1
                            byteCountOutMa1 = dtsTrab.Fields("Offset").Value * 10
                        Case 2
                            byteCountOutMa1 = dtsTrab.Fields("Offset").Value * 100
                        Case 3
                            byteCountOutMa1 = dtsTrab.Fields("Offset").Value * 1000
                    End Select

                    ' Each channel adds exactly two bytes, so the block's byte count is twice the
                    ' number of rows. The data length is 8 for 4 rows.
                    strOf01 = strOf01 & Chr(byteCountOutMa1 \ 256) & Chr(byteCountOutMa1 Mod 256)

                Else
                    ' Stored values of 32768 and above are read as negative 16-bit numbers. The
                    ' Decimal variable holds the signed value, so scaling works on the real
                    ' number.
                    Dim byteCountOutMa2 As Decimal = 0
                    ' 65536 minus the stored value, negated, gives the signed value. For example,
                    ' 65526 becomes -10 and 32768 becomes -32768.
                    byteCountOutMa2 = (65536 - dtsTrab.Fields("Offset").Value) * -1
                    Select Case dtsTrab.Fields("PDecimal").Value
                        Case 0
                            byteCountOutMa1 = byteCountOutMa2 * 1
                        Case 1
                            byteCountOutMa1 = byteCountOutMa2 * 10
                        Case 2
                            byteCountOutMa1 = byteCountOutMa2 * 100
                        Case 3
                            byteCountOutMa1 = byteCountOutMa2 * 1000
                    End Select

                    ' The scaled negative value is turned back into an unsigned word by adding
                    ' 65536. Example: -10 with PDecimal 1 scales to -100, and 65536 - 100 = 65436,
                    ' sent as Chr(255) & Chr(156).
                    byteCountOutMa1 = 65536 - byteCountOutMa1 * -1

                    strOf01 = strOf01 & Chr(byteCountOutMa1 \ 256) & Chr(byteCountOutMa1 Mod 256)
                End If

                'Inicio os Points Decimais
                strPd01 = strPd01 & Chr(dtsTrab.Fields("PDecimal").Value \ 256) & Chr(dtsTrab.Fields("PDecimal").Value Mod 256)

                'Inicio dos indications minima
                If dtsTrab.Fields("Ind_Min").Value < 32768 Then

                    ' Ind_Min uses the same signed scaling as Offset, with the row's own PDecimal.
                    Select Case dtsTrab.Fields("PDecimal").Value
                        Case 0
                            byteCountOutMa1 = dtsTrab.Fields("Ind_Min").Value * 1
                        Case 1
                            byteCountOutMa1 = dtsTrab.Fields("Ind_Min").Value * 10
                        Case 2
                            byteCountOutMa1 = dtsTrab.Fields("Ind_Min").Value * 100
                        Case 3
                            byteCountOutMa1 = dtsTrab.Fields("Ind_Min").Value * 1000
                    End Select

                    strIl01 = strIl01 & Chr(byteCountOutMa1 \ 256) & Chr(byteCountOutMa1 Mod 256)

                Else

                    ' Negative branch for Ind_Min. It follows the same steps as the Offset branch
                    ' above, with the same worked numbers.
                    Dim byteCountOutMa2 As Decimal = 0
                    byteCountOutMa2 = (65536 - dtsTrab.Fields("Ind_Min").Value) * -1
                    Select Case dtsTrab.Fields("PDecimal").Value
                        Case 0
                            byteCountOutMa1 = byteCountOutMa2 * 1
                        Case 1
                            byteCountOutMa1 = byteCountOutMa2 * 10
                        Case 2
                            byteCountOutMa1 = byteCountOutMa2 * 100
                        Case 3
                            byteCountOutMa1 = byteCountOutMa2 * 1000
                    End Select

                    byteCountOutMa1 = 65536 - byteCountOutMa1 * -1

                    strIl01 = strIl01 & Chr(byteCountOutMa1 \ 256) & Chr(byteCountOutMa1 Mod 256)
                End If

                'Inicio dos indications maxima
                If dtsTrab.Fields("Ind_Max").Value < 32768 Then
                    ' Ind_Max, scaled and split the same way. Together with Ind_Min it gives the
                    ' IL01 and IH01 blocks one word per row each.
                    Select Case dtsTrab.Fields("PDecimal").Value
                        Case 0
                            byteCountOutMa1 = dtsTrab.Fields("Ind_Max").Value * 1
                        Case 1
                            byteCountOutMa1 = dtsTrab.Fields("Ind_Max").Value * 10
                        Case 2
                            byteCountOutMa1 = dtsTrab.Fields("Ind_Max").Value * 100
                        Case 3
                            byteCountOutMa1 = dtsTrab.Fields("Ind_Max").Value * 1000
                    End Select

                    strIh01 = strIh01 & Chr(byteCountOutMa1 \ 256) & Chr(byteCountOutMa1 Mod 256)

                Else
                    Dim byteCountOutMa2 As Decimal = 0
                    byteCountOutMa2 = (65536 - dtsTrab.Fields("Ind_Max").Value) * -1
                    Select Case dtsTrab.Fields("PDecimal").Value
                        Case 0
                            byteCountOutMa1 = byteCountOutMa2 * 1
                        Case 1
                            byteCountOutMa1 = byteCountOutMa2 * 10
                        Case 2
                            byteCountOutMa1 = byteCountOutMa2 * 100
                        Case 3
                            byteCountOutMa1 = byteCountOutMa2 * 1000
                    End Select

                    byteCountOutMa1 = 65536 - byteCountOutMa1 * -1

                    strIh01 = strIh01 & Chr(byteCountOutMa1 \ 256) & Chr(byteCountOutMa1 Mod 256)
                End If

                'Inicio dos alarmes

                'Alarme 1

                If dtsTrab.Fields("Alarme_1").Value = 1 Then
                    ' Alarme_1 sets this channel's bit in one of two masks: value 1 sets it in
                    ' byteCountAlarm1, value 2 in byteCountAlarm2, and anything else in neither.
                    ' IndexCanal 1 is bit 0 (value 1), and IndexCanal 3 is bit 2 (value 4). A
                    ' channel index of 0 would give 2 ^ -1.
                    byteCountAlarm1 = byteCountAlarm1 Or (2 ^ (dtsTrab.Fields("IndexCanal").Value - 1))
                ElseIf dtsTrab.Fields("Alarme_1").Value = 2 Then
                    byteCountAlarm2 = byteCountAlarm2 Or (2 ^ (dtsTrab.Fields("IndexCanal").Value - 1))
                End If

                'Alarme 2
                If dtsTrab.Fields("Alarme_2").Value = 1 Then
                    ' Alarme_2 feeds two more masks the same way: byteCountdirection for value 1
                    ' and byteCountdisconnected for value 2. Because of the Or, repeated rows for
                    ' the same channel leave the bit set only once.
                    byteCountdirection = byteCountdirection Or (2 ^ (dtsTrab.Fields("IndexCanal").Value - 1))

                ElseIf dtsTrab.Fields("Alarme_2").Value = 2 Then
                    byteCountdisconnected = byteCountdisconnected Or (2 ^ (dtsTrab.Fields("IndexCanal").Value - 1))
                End If

                'Inicio retransmissao

                strSm_Tr1 = strSm_Tr1 & Chr(dtsTrab.Fields("Tipo_Retrans_PV").Value \ 256) & Chr(dtsTrab.Fields("Tipo_Retrans_PV").Value Mod 256)

                'Faixa alta
                If dtsTrab.Fields("Tipo_Retrans_LHigh").Value < 32768 Then

                    ' Tipo_Retrans_LHigh is scaled with the row's PDecimal like the indication
                    ' limits, and it fills the RM01 block.
                    Select Case dtsTrab.Fields("PDecimal").Value
                        Case 0
                            byteCountOutMa1 = dtsTrab.Fields("Tipo_Retrans_LHigh").Value * 1
                        Case 1
                            byteCountOutMa1 = dtsTrab.Fields("Tipo_Retrans_LHigh").Value * 10
                        Case 2
                            byteCountOutMa1 = dtsTrab.Fields("Tipo_Retrans_LHigh").Value * 100
                        Case 3
                            byteCountOutMa1 = dtsTrab.Fields("Tipo_Retrans_LHigh").Value * 1000
                    End Select

                    strRm01 = strRm01 & Chr(byteCountOutMa1 \ 256) & Chr(byteCountOutMa1 Mod 256)

                Else
                    Dim byteCountOutMa2 As Decimal = 0
                    ' Negative high limit: signed value first, then scale, then back to an
                    ' unsigned word by adding 65536.
                    byteCountOutMa2 = (65536 - dtsTrab.Fields("Tipo_Retrans_LHigh").Value) * -1
                    Select Case dtsTrab.Fields("PDecimal").Value
                        Case 0
                            byteCountOutMa1 = byteCountOutMa2 * 1
                        Case 1
                            byteCountOutMa1 = byteCountOutMa2 * 10
                        Case 2
                            byteCountOutMa1 = byteCountOutMa2 * 100
                        Case 3
                            byteCountOutMa1 = byteCountOutMa2 * 1000
                    End Select

                    byteCountOutMa1 = 65536 - byteCountOutMa1 * -1

                    strRm01 = strRm01 & Chr(byteCountOutMa1 \ 256) & Chr(byteCountOutMa1 Mod 256)

                End If

                'Faixa baixa
                If dtsTrab.Fields("Tipo_Retrans_LLow").Value < 32768 Then
                    ' Tipo_Retrans_LLow fills the RL01 block with the same encoding.
                    Select Case dtsTrab.Fields("PDecimal").Value
                        Case 0
                            byteCountOutMa1 = dtsTrab.Fields("Tipo_Retrans_LLow").Value * 1
                        Case 1
                            byteCountOutMa1 = dtsTrab.Fields("Tipo_Retrans_LLow").Value * 10
                        Case 2
                            byteCountOutMa1 = dtsTrab.Fields("Tipo_Retrans_LLow").Value * 100
                        Case 3
                            byteCountOutMa1 = dtsTrab.Fields("Tipo_Retrans_LLow").Value * 1000
                    End Select

                    strRl01 = strRl01 & Chr(byteCountOutMa1 \ 256) & Chr(byteCountOutMa1 Mod 256)

                Else
                    Dim byteCountOutMa2 As Decimal = 0
                    ' Negative low limit, same three steps as the high limit above.
                    byteCountOutMa2 = (65536 - dtsTrab.Fields("Tipo_Retrans_LLow").Value) * -1
                    Select Case dtsTrab.Fields("PDecimal").Value
                        Case 0
                            byteCountOutMa1 = byteCountOutMa2 * 1
                        Case 1
                            byteCountOutMa1 = byteCountOutMa2 * 10
                        Case 2
                            byteCountOutMa1 = byteCountOutMa2 * 100
                        Case 3
                            byteCountOutMa1 = byteCountOutMa2 * 1000
                    End Select

                    byteCountOutMa1 = 65536 - byteCountOutMa1 * -1

                    strRl01 = strRl01 & Chr(byteCountOutMa1 \ 256) & Chr(byteCountOutMa1 Mod 256)

                End If

                'Inicio Retrans_AutoOuLocal - BiOpc1
                If dtsTrab.Fields("IndexCanal").Value = 1 Then
                    ' Retrans_AutoOuLocal, Config_Modo_Reles, Canal_Inicial and Tempo_Varredura
                    ' are device-wide. Only the row with IndexCanal 1 adds a word, so each of
                    ' these blocks holds one word, or none when no such row exists. Two rows with
                    ' IndexCanal 1 would give two words.
                    strBiOpc1 = strBiOpc1 & Chr(dtsTrab.Fields("Retrans_AutoOuLocal").Value \ 256) & Chr(dtsTrab.Fields("Retrans_AutoOuLocal").Value Mod 256)
                End If

                'Config_Modo_Reles - R_MODO
                If dtsTrab.Fields("IndexCanal").Value = 1 Then
                    strR_Modo = strR_Modo & Chr(dtsTrab.Fields("Config_Modo_Reles").Value \ 256) & Chr(dtsTrab.Fields("Config_Modo_Reles").Value Mod 256)
                End If

                'Canal_Inicial - R_CA1
                If dtsTrab.Fields("IndexCanal").Value = 1 Then
                    strR_Ca1 = strR_Ca1 & Chr(dtsTrab.Fields("Canal_Inicial").Value \ 256) & Chr(dtsTrab.Fields("Canal_Inicial").Value Mod 256)
                End If

                'Tempo_Varredura
                If dtsTrab.Fields("IndexCanal").Value = 1 Then
                    strTimeScan = strTimeScan & Chr(dtsTrab.Fields("Tempo_Varredura").Value \ 256) & Chr(dtsTrab.Fields("Tempo_Varredura").Value Mod 256)
                End If

                'Incrementa dados no index

                dtsTrab.MoveNext()
            End While
            dtsTrab.MoveLast()
            ' DAO gives an exact RecordCount on a dynaset only after MoveLast, so the move must
            ' come before the count. This count is the register count of the blocks built from _Config rows.
            ' An empty _Config table leaves it at 0, and those blocks then declare zero registers.
            intNumSensores = dtsTrab.RecordCount
        End If

        'fim do loop de sensores

        dtsTrab.Close()

        ' Each mask becomes one word, high byte first. Later they are joined into the MA block in
        ' this order: Alarme_1 = 1, Alarme_1 = 2, Alarme_2 = 1, Alarme_2 = 2.
        strAlarme1 = strAlarme1 & Chr(byteCountAlarm1 \ 256) & Chr(byteCountAlarm1 Mod 256)
        strR_Admin = strR_Admin & Chr(byteCountAlarm2 \ 256) & Chr(byteCountAlarm2 Mod 256)
        strDirection = strDirection & Chr(byteCountdirection \ 256) & Chr(byteCountdirection Mod 256)
        strRxtx01 = strRxtx01 & Chr(byteCountdisconnected \ 256) & Chr(byteCountdisconnected Mod 256)

        'Constroi mnemonico TS01
        strSql = "SELECT * FROM [" & strNameEq & "_Modbus] WHERE Mnemonico = 'TS01' ;"

        ' Each block takes its start address from the Offset of the _Modbus row with the matching
        ' mnemonic. For TS01 a missing row aborts through the error label before anything is sent.
        dtsTrab = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' Pegar posicao do bloco da tabela Modbus

        If dtsTrab.EOF = False Then intPosIniBlock = dtsTrab.Fields("Offset").Value Else GoTo MCM_FunBool_Download_Erro

        ' The three prepends below build the block back to front: start address (2 bytes),
        ' register count (2 bytes), byte count (1 byte), then the data. With 4 _Config rows and a
        ' TS01 Offset of 100, the block is 0, 100, 0, 4, 8, followed by 8 data bytes. The send
        ' loop later adds the device ID and function 16 in front.
        dtsTrab.Close()

        ' inserir a informacao do item 5 acima  depois do tamanho 
        strTs01 = Chr(Len(strTs01)) & strTs01

        ' inserir a informacao com o tamanho do bloco do tem 6
        strTs01 = Chr(intNumSensores \ 256) & Chr(intNumSensores Mod 256) & strTs01

        ' inserir posicao do bloco no array 
        strTs01 = Chr(intPosIniBlock \ 256) & Chr(intPosIniBlock Mod 256) & strTs01


        ' Constroi mnemonico em OF01 *****************************************************************

        strSql = "SELECT * FROM [" & strNameEq & "_Modbus] WHERE Mnemonico = 'OF01' ;"

        ' OF01 follows the TS01 pattern. Its register count is again the _Config row count, and a
        ' missing address row aborts.
        dtsTrab = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' Pegar posicao do bloco da tabela Modbus para o primeiro valor do OF01

        If dtsTrab.EOF = False Then intPosIniBlock = dtsTrab.Fields("Offset").Value Else GoTo MCM_FunBool_Download_Erro

        dtsTrab.Close()

        ' inserir a informacao do item 5 acima  depois do tamanho 
        strOf01 = Chr(Len(strOf01)) & strOf01

        ' inserir a informacao com o tamanho do bloco do tem 6
        strOf01 = Chr(intNumSensores \ 256) & Chr(intNumSensores Mod 256) & strOf01

        ' inserir posicao do bloco no array
        strOf01 = Chr(intPosIniBlock \ 256) & Chr(intPosIniBlock Mod 256) & strOf01

        ' Constroi mnemonico PD01 *****************************************************************

        strSql = "SELECT * FROM [" & strNameEq & "_Modbus] WHERE Mnemonico = 'PD01' ;"

        ' The PD01 block carries each row's raw PDecimal. It is framed with the row count like the
        ' blocks above.
        dtsTrab = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If dtsTrab.EOF = False Then intPosIniBlock = dtsTrab.Fields("Offset").Value Else GoTo MCM_FunBool_Download_Erro

        dtsTrab.Close()


        ' inserir a informacao do item 5 acima  depois do tamanho 
        strPd01 = Chr(Len(strPd01)) & strPd01

        ' inserir a informacao com o tamanho do bloco do tem 6
        strPd01 = Chr(intNumSensores \ 256) & Chr(intNumSensores Mod 256) & strPd01

        ' inserir posicao do bloco no array
        strPd01 = Chr(intPosIniBlock \ 256) & Chr(intPosIniBlock Mod 256) & strPd01


        ' Constroi mnemonico IL01 *****************************************************************

        strSql = "SELECT * FROM [" & strNameEq & "_Modbus] WHERE Mnemonico = 'IL01' ;"

        ' IL01 and IH01 carry the scaled minimum and maximum indications built in the loop.
        dtsTrab = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If dtsTrab.EOF = False Then intPosIniBlock = dtsTrab.Fields("Offset").Value Else GoTo MCM_FunBool_Download_Erro

        dtsTrab.Close()

        ' inserir a informacao do item 5 acima  depois do tamanho 
        strIl01 = Chr(Len(strIl01)) & strIl01

        ' inserir a informacao com o tamanho do bloco do tem 6
        strIl01 = Chr(intNumSensores \ 256) & Chr(intNumSensores Mod 256) & strIl01

        ' inserir posicao do bloco no array 
        strIl01 = Chr(intPosIniBlock \ 256) & Chr(intPosIniBlock Mod 256) & strIl01

        ' Constroi mnemonico IH01 *****************************************************************

        strSql = "SELECT * FROM [" & strNameEq & "_Modbus] WHERE Mnemonico = 'IH01' ;"

        dtsTrab = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If dtsTrab.EOF = False Then intPosIniBlock = dtsTrab.Fields("Offset").Value Else GoTo MCM_FunBool_Download_Erro

        dtsTrab.Close()

        ' inserir a informacao do item 5 acima  depois do tamanho 
        strIh01 = Chr(Len(strIh01)) & strIh01

        ' inserir a informacao com o tamanho do bloco do tem 6
        strIh01 = Chr(intNumSensores \ 256) & Chr(intNumSensores Mod 256) & strIh01

        ' inserir posicao do bloco no array 
        strIh01 = Chr(intPosIniBlock \ 256) & Chr(intPosIniBlock Mod 256) & strIh01

        '* Monta Mnemonico MAxx
        '* Ordenando tabela Modbus com os mnemonicos MAxx em ordem crescente
        Dim strbiOpc11 As String = ""
        Dim intNumMA As Integer = 0
        'Constroi mnemonico MA11 *************************************************************************************
        strSql = "SELECT * FROM [" & strNameEq & "_Modbus] WHERE Mnemonico = 'MA11' OR Mnemonico = 'MA12' OR Mnemonico = 'MA21' OR Mnemonico = 'MA22' ORDER BY Offset ASC  ;"

        ' The four MA mnemonics are read together in ascending Offset order. The first row gives
        ' the lowest address as the block start, and the row count becomes the register count.
        ' Example: rows at 300, 301, 302 and 303 give start 300 and 4 registers for the 8 bytes of
        ' masks.
        dtsTrab = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If dtsTrab.EOF = False Then
            intPosIniBlock = dtsTrab.Fields("Offset").Value
            dtsTrab.MoveLast()
            intNumMA = dtsTrab.RecordCount
        Else
            'no records
            dtsTrab.Close()
            ' Without any MA row the download stops here, with its own cleanup, before any frame
            ' is sent.
            MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13 + gintLanguage), vbCritical + vbOKOnly)
            frmPrgBar.Close()
            frmMain.sbStatusBar_Panel3.Visible = False
            gblnIsCommPolling.IsCommPoll = False
            System.Windows.Forms.Application.UseWaitCursor = False
            frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
            GoTo MCM_FunBool_Download_Exit
        End If
        'fecha e destroi o recordset
        dtsTrab.Close()

        ' Bits dos alarmes dos canais
        strbiOpc11 = strAlarme1 & strR_Admin & strDirection & strRxtx01
        ' inserir a informacao do item 5 acima  depois do tamanho
        strbiOpc11 = Chr(Len(strbiOpc11)) & strbiOpc11
        ' inserir a informacao com o tamanho do bloco do tem 6
        strbiOpc11 = Chr(intNumMA \ 256) & Chr(intNumMA Mod 256) & strbiOpc11
        ' inserir posicao do bloco no array 
        strbiOpc11 = Chr(intPosIniBlock \ 256) & Chr(intPosIniBlock Mod 256) & strbiOpc11

        ' Constroi mnemonico TR01 *****************************************************************

        strSql = "SELECT * FROM [" & strNameEq & "_Modbus] WHERE Mnemonico = 'TR01' ;"

        ' The TR01 block carries each row's Tipo_Retrans_PV without scaling.
        dtsTrab = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If dtsTrab.EOF = False Then intPosIniBlock = dtsTrab.Fields("Offset").Value Else GoTo MCM_FunBool_Download_Erro

        dtsTrab.Close()

        ' inserir a informacao do item 5 acima  depois do tamanho 
        strSm_Tr1 = Chr(Len(strSm_Tr1)) & strSm_Tr1

        ' inserir a informacao com o tamanho do bloco do tem 6
        strSm_Tr1 = Chr(intNumSensores \ 256) & Chr(intNumSensores Mod 256) & strSm_Tr1

        ' inserir posicao do bloco no array 
        strSm_Tr1 = Chr(intPosIniBlock \ 256) & Chr(intPosIniBlock Mod 256) & strSm_Tr1


        ' Constroi mnemonico RM01 *****************************************************************

        strSql = "SELECT * FROM [" & strNameEq & "_Modbus] WHERE Mnemonico = 'RM01' ;"

        dtsTrab = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' A missing RM01 row does not stop the download. intPosIniBlock then keeps the address of
        ' the block read before it, and the register count is still the row count.
        If dtsTrab.EOF = False Then intPosIniBlock = dtsTrab.Fields("Offset").Value

        dtsTrab.Close()

        '* Inserir a informacao do item 5 acima depois do tamanho 
        strRm01 = Chr(Len(strRm01)) & strRm01

        '* inserir a informacao com o tamanho do bloco do tem 6
        strRm01 = Chr(intNumSensores \ 256) & Chr(intNumSensores Mod 256) & strRm01

        '* Inserir posicao do bloco no array 
        strRm01 = Chr(intPosIniBlock \ 256) & Chr(intPosIniBlock Mod 256) & strRm01


        ' Constroi mnemonico RL01 *****************************************************************

        strSql = "SELECT * FROM [" & strNameEq & "_Modbus] WHERE Mnemonico = 'RL01' ;"

        dtsTrab = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' RL01 is handled like RM01, including keeping the previous start address when its row is
        ' missing.
        If dtsTrab.EOF = False Then intPosIniBlock = dtsTrab.Fields("Offset").Value

        dtsTrab.Close()

        '* Inserir a informacao do item 5 acima depois do tamanho 
        strRl01 = Chr(Len(strRl01)) & strRl01

        '* inserir a informacao com o tamanho do bloco do tem 6
        strRl01 = Chr(intNumSensores \ 256) & Chr(intNumSensores Mod 256) & strRl01

        '* Inserir posicao do bloco no array 
        strRl01 = Chr(intPosIniBlock \ 256) & Chr(intPosIniBlock Mod 256) & strRl01


        ' Constroi mnemonico RRLO *****************************************************************
        'Quantidade Relays per sensor
        strSql = "SELECT * FROM [" & strNameEq & "_Modbus] WHERE Mnemonico = 'RRLO' ;"
        Dim byteNumRe As Integer = 0
        ' RRLO, MODR, INI and TSCA take their register count from how many _Modbus rows share the
        ' mnemonic, not from the number of sensors. Their data is the single word taken from the
        ' IndexCanal 1 row. Without an RRLO row the count stays 0 and the previous address is
        ' reused.
        dtsTrab = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If dtsTrab.EOF = False Then
            intPosIniBlock = dtsTrab.Fields("Offset").Value
            dtsTrab.MoveLast()
            byteNumRe = dtsTrab.RecordCount
        End If

        dtsTrab.Close()


        '* Inserir a informacao do item 5 acima depois do tamanho 
        strBiOpc1 = Chr(Len(strBiOpc1)) & strBiOpc1

        '* inserir a informacao com o tamanho do bloco do tem 6
        strBiOpc1 = Chr(byteNumRe \ 256) & Chr(byteNumRe Mod 256) & strBiOpc1

        '* Inserir posicao do bloco no array 
        strBiOpc1 = Chr(intPosIniBlock \ 256) & Chr(intPosIniBlock Mod 256) & strBiOpc1


        '*** Obtem os dados do firmware *****************************************
        FunGetFirmwareVersion(intVerhigh, intVerLow, intBuild)

        ' Same firmware gate as at the start. MODR rows survive only when it passed, so the R_Modo
        ' block is framed only then.
        If intVerhigh > 2 Or (intVerhigh = 2 And intVerLow > 8) Or (intVerhigh = 2 And intVerLow = 8 And intBuild >= 8) Then

            ' Constroi mnemonico MODR *****************************************************************
            strSql = "SELECT * FROM [" & strNameEq & "_Modbus] WHERE Mnemonico = 'MODR' ;"
            Dim byteNumMod As Integer = 0
            dtsTrab = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If dtsTrab.EOF = False Then
                intPosIniBlock = dtsTrab.Fields("Offset").Value
                dtsTrab.MoveLast()
                byteNumMod = dtsTrab.RecordCount
            End If

            dtsTrab.Close()


            '* Inserir a informacao do item 5 acima depois do tamanho 
            strR_Modo = Chr(Len(strR_Modo)) & strR_Modo

            '* inserir a informacao com o tamanho do bloco do tem 6
            strR_Modo = Chr(byteNumMod \ 256) & Chr(byteNumMod Mod 256) & strR_Modo

            '* Inserir posicao do bloco no array 
            strR_Modo = Chr(intPosIniBlock \ 256) & Chr(intPosIniBlock Mod 256) & strR_Modo
        Else
            ' For older firmware strR_Modo holds the text "0" instead of a framed block. Block 22
            ' is its only user, and it is reached only when the block count, set under the same
            ' gate, exceeds 21.
            strR_Modo = 0
        End If

        ' Constroi mnemonico INI *****************************************************************
        strSql = "SELECT * FROM [" & strNameEq & "_Modbus] WHERE Mnemonico = 'INI' ;"
        Dim byteNumRs As Integer = 0
        ' The INI block carries Canal_Inicial. The same string is sent again by several later
        ' block numbers in the send loop.
        dtsTrab = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If dtsTrab.EOF = False Then
            intPosIniBlock = dtsTrab.Fields("Offset").Value
            dtsTrab.MoveLast()
            byteNumRs = dtsTrab.RecordCount
        End If

        dtsTrab.Close()


        '* Inserir a informacao do item 5 acima depois do tamanho 
        strR_Ca1 = Chr(Len(strR_Ca1)) & strR_Ca1

        '* inserir a informacao com o tamanho do bloco do tem 6
        strR_Ca1 = Chr(byteNumRs \ 256) & Chr(byteNumRs Mod 256) & strR_Ca1

        '* Inserir posicao do bloco no array
        strR_Ca1 = Chr(intPosIniBlock \ 256) & Chr(intPosIniBlock Mod 256) & strR_Ca1

        ' Constroi mnemonico TSCA *****************************************************************
        strSql = "SELECT * FROM [" & strNameEq & "_Modbus] WHERE Mnemonico = 'TSCA' ;"
        Dim byteNumTsTx As Integer = 0
        dtsTrab = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' TSCA is required. Without its row the error label runs, unlike RRLO, MODR and INI.
        If dtsTrab.EOF = False Then
            intPosIniBlock = dtsTrab.Fields("Offset").Value
            dtsTrab.MoveLast()
            byteNumTsTx = dtsTrab.RecordCount

        Else
            'no records
            GoTo MCM_FunBool_Download_Erro
        End If
        dtsTrab.Close()


        '* Inserir a informacao do item 5 acima depois do tamanho 
        strTimeScan = Chr(Len(strTimeScan)) & strTimeScan

        '* inserir a informacao com o tamanho do bloco do tem 6
        strTimeScan = Chr(byteNumTsTx \ 256) & Chr(byteNumTsTx Mod 256) & strTimeScan

        '* Inserir posicao do bloco no array 
        strTimeScan = Chr(intPosIniBlock \ 256) & Chr(intPosIniBlock Mod 256) & strTimeScan


        'Rotina de para geração de array para ajuste de alarmes
        Dim strH11 As String = ""
        Dim strC11 As String = ""
        Dim strT11 As String = ""
        Dim strS11 As String = ""
        Dim strH12 As String = ""
        Dim strC12 As String = ""
        Dim strT12 As String = ""
        Dim strS12 As String = ""
        ' & treats Nothing as an empty string and Len(Nothing) is 0. Resetting these to Nothing
        ' therefore still lets the loop below start from an empty block.
        strH11 = Nothing
        strC11 = Nothing
        strT11 = Nothing
        strS11 = Nothing
        strH12 = Nothing
        strC12 = Nothing
        strT12 = Nothing
        strS12 = Nothing

        'H11 - C11 - T11 - S11 e H12 - C12 - T12 - S12 *************************************************************************************

        For intIndexAlmr = 1 To 2
            For intIndexCanal = 1 To intNumMaxCanal
                If intIndexAlmr = 1 Then
                    '1 Aux Processo

                    If gStrParamAlarm(intIndexCanal, intIndexAlmr).Histerese < 32768 Then

                        ' Histerese and SetPoint are scaled by the channel's PDecimal taken from
                        ' gStrParamCanal, not from the _Config table. Negative stored values use
                        ' the same signed handling as the sensor loop.
                        Select Case gStrParamCanal(intIndexCanal).PDecimal
                            Case 0
                                byteCountOutMa1 = gStrParamAlarm(intIndexCanal, intIndexAlmr).Histerese * 1
                            Case 1
                                byteCountOutMa1 = gStrParamAlarm(intIndexCanal, intIndexAlmr).Histerese * 10
                            Case 2
                                byteCountOutMa1 = gStrParamAlarm(intIndexCanal, intIndexAlmr).Histerese * 100
                            Case 3
                                byteCountOutMa1 = gStrParamAlarm(intIndexCanal, intIndexAlmr).Histerese * 1000
                        End Select

                        strH11 = strH11 & Chr(byteCountOutMa1 \ 256) & Chr(byteCountOutMa1 Mod 256)
                    Else
                        Dim byteCountOutMa2 As Decimal = 0
                        byteCountOutMa2 = (65536 - gStrParamAlarm(intIndexCanal, intIndexAlmr).Histerese) * -1
                        Select Case gStrParamCanal(intIndexCanal).PDecimal
                            Case 0
                                byteCountOutMa1 = byteCountOutMa2 * 1
                            Case 1
                                byteCountOutMa1 = byteCountOutMa2 * 10
                            Case 2
                                byteCountOutMa1 = byteCountOutMa2 * 100
                            Case 3
                                byteCountOutMa1 = byteCountOutMa2 * 1000
                        End Select

                        ' Example: Histerese 65535 (signed -1) with PDecimal 2 scales to -100 and
                        ' is sent as 65436.
                        byteCountOutMa1 = 65536 - byteCountOutMa1 * -1

                        strH11 = strH11 & Chr(byteCountOutMa1 \ 256) & Chr(byteCountOutMa1 Mod 256)

                    End If

                    ' CondAlarme and Espera are sent as raw words, high byte first, without
                    ' decimal scaling.
                    strC11 = strC11 & Chr(gStrParamAlarm(intIndexCanal, intIndexAlmr).CondAlarme \ 256) & Chr(gStrParamAlarm(intIndexCanal, intIndexAlmr).CondAlarme Mod 256)

                    strT11 = strT11 & Chr(gStrParamAlarm(intIndexCanal, intIndexAlmr).Espera \ 256) & Chr(gStrParamAlarm(intIndexCanal, intIndexAlmr).Espera Mod 256)

                    If gStrParamAlarm(intIndexCanal, intIndexAlmr).SetPoint < 32768 Then

                        Select Case gStrParamCanal(intIndexCanal).PDecimal
                            Case 0
                                byteCountOutMa1 = gStrParamAlarm(intIndexCanal, intIndexAlmr).SetPoint * 1
                            Case 1
                                byteCountOutMa1 = gStrParamAlarm(intIndexCanal, intIndexAlmr).SetPoint * 10
                            Case 2
                                byteCountOutMa1 = gStrParamAlarm(intIndexCanal, intIndexAlmr).SetPoint * 100
                            Case 3
                                byteCountOutMa1 = gStrParamAlarm(intIndexCanal, intIndexAlmr).SetPoint * 1000
                        End Select

                        strS11 = strS11 & Chr(byteCountOutMa1 \ 256) & Chr(byteCountOutMa1 Mod 256)
                    Else
                        Dim byteCountOutMa2 As Decimal = 0
                        byteCountOutMa2 = (65536 - gStrParamAlarm(intIndexCanal, intIndexAlmr).SetPoint) * -1

                        Select Case gStrParamCanal(intIndexCanal).PDecimal
                            Case 0
                                byteCountOutMa1 = byteCountOutMa2 * 1
                            Case 1
                                byteCountOutMa1 = byteCountOutMa2 * 10
                            Case 2
                                byteCountOutMa1 = byteCountOutMa2 * 100
                            Case 3
                                byteCountOutMa1 = byteCountOutMa2 * 1000
                        End Select

                        byteCountOutMa1 = 65536 - byteCountOutMa1 * -1

                        strS11 = strS11 & Chr(byteCountOutMa1 \ 256) & Chr(byteCountOutMa1 Mod 256)
                    End If

                Else

                    ' Alarm index 2 repeats the same encoding into the H12, C12, T12 and S12
                    ' strings.
                    If gStrParamAlarm(intIndexCanal, intIndexAlmr).Histerese < 32768 Then

                        Select Case gStrParamCanal(intIndexCanal).PDecimal
                            Case 0
                                byteCountOutMa1 = gStrParamAlarm(intIndexCanal, intIndexAlmr).Histerese * 1
                            Case 1
                                byteCountOutMa1 = gStrParamAlarm(intIndexCanal, intIndexAlmr).Histerese * 10
                            Case 2
                                byteCountOutMa1 = gStrParamAlarm(intIndexCanal, intIndexAlmr).Histerese * 100
                            Case 3
                                byteCountOutMa1 = gStrParamAlarm(intIndexCanal, intIndexAlmr).Histerese * 1000
                        End Select

                        strH12 = strH12 & Chr(byteCountOutMa1 \ 256) & Chr(byteCountOutMa1 Mod 256)
                    Else

                        Dim byteCountOutMa2 As Decimal = 0
                        byteCountOutMa2 = (65536 - gStrParamAlarm(intIndexCanal, intIndexAlmr).Histerese) * -1
                        Select Case gStrParamCanal(intIndexCanal).PDecimal
                            Case 0
                                byteCountOutMa1 = byteCountOutMa2 * 1
                            Case 1
                                byteCountOutMa1 = byteCountOutMa2 * 10
                            Case 2
                                byteCountOutMa1 = byteCountOutMa2 * 100
                            Case 3
                                byteCountOutMa1 = byteCountOutMa2 * 1000
                        End Select

                        byteCountOutMa1 = 65536 - byteCountOutMa1 * -1

                        strH12 = strH12 & Chr(byteCountOutMa1 \ 256) & Chr(byteCountOutMa1 Mod 256)
                    End If


                    strC12 = strC12 & Chr(gStrParamAlarm(intIndexCanal, intIndexAlmr).CondAlarme \ 256) & Chr(gStrParamAlarm(intIndexCanal, intIndexAlmr).CondAlarme Mod 256)
                    strT12 = strT12 & Chr(gStrParamAlarm(intIndexCanal, intIndexAlmr).Espera \ 256) & Chr(gStrParamAlarm(intIndexCanal, intIndexAlmr).Espera Mod 256)

                    If gStrParamAlarm(intIndexCanal, intIndexAlmr).SetPoint < 32768 Then

                        Select Case gStrParamCanal(intIndexCanal).PDecimal
                            Case 0
                                byteCountOutMa1 = gStrParamAlarm(intIndexCanal, intIndexAlmr).SetPoint * 1
                            Case 1
                                byteCountOutMa1 = gStrParamAlarm(intIndexCanal, intIndexAlmr).SetPoint * 10
                            Case 2
                                byteCountOutMa1 = gStrParamAlarm(intIndexCanal, intIndexAlmr).SetPoint * 100
                            Case 3
                                byteCountOutMa1 = gStrParamAlarm(intIndexCanal, intIndexAlmr).SetPoint * 1000
                        End Select

                        strS12 = strS12 & Chr(byteCountOutMa1 \ 256) & Chr(byteCountOutMa1 Mod 256)
                    Else
                        Dim byteCountOutMa2 As Decimal = 0
                        byteCountOutMa2 = (65536 - gStrParamAlarm(intIndexCanal, intIndexAlmr).SetPoint) * -1
                        Select Case gStrParamCanal(intIndexCanal).PDecimal
                            Case 0
                                byteCountOutMa1 = byteCountOutMa2 * 1
                            Case 1
                                byteCountOutMa1 = byteCountOutMa2 * 10
                            Case 2
                                byteCountOutMa1 = byteCountOutMa2 * 100
                            Case 3
                                byteCountOutMa1 = byteCountOutMa2 * 1000
                        End Select

                        byteCountOutMa1 = 65536 - byteCountOutMa1 * -1

                        strS12 = strS12 & Chr(byteCountOutMa1 \ 256) & Chr(byteCountOutMa1 Mod 256)

                    End If
                End If

            Next
        Next

        ' Constroi mnemonico H101,H201,C101,C201,T101,T201,S101,S201 *************************************************************************************

        'Constroi mnemonico H101 *************************************************************************************
        strSql = "SELECT * FROM [" & strNameEq & "_Modbus] WHERE Mnemonico = 'H101' ;"

        ' Alarm blocks use the channel maximum as register count, since they are built from the
        ' arrays rather than the _Config rows. The 11 strings go to the H101, C101, T101 and S101
        ' addresses and the 12 strings to H201, C201, T201 and S201. Each missing address row
        ' aborts through the error label.
        dtsTrab = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If dtsTrab.EOF = False Then intPosIniBlock = dtsTrab.Fields("Offset").Value Else GoTo MCM_FunBool_Download_Erro

        dtsTrab.Close()

        ' inserir a informacao do item 5 acima  depois do tamanho 
        strH11 = Chr(Len(strH11)) & strH11

        ' inserir a informacao com o tamanho do bloco do tem 6
        strH11 = Chr(intNumMaxCanal \ 256) & Chr(intNumMaxCanal Mod 256) & strH11

        ' inserir posicao do bloco no array 
        strH11 = Chr(intPosIniBlock \ 256) & Chr(intPosIniBlock Mod 256) & strH11


        'Constroi mnemonico H201 *************************************************************************************
        strSql = "SELECT * FROM [" & strNameEq & "_Modbus] WHERE Mnemonico = 'H201' ;"

        dtsTrab = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If dtsTrab.EOF = False Then intPosIniBlock = dtsTrab.Fields("Offset").Value Else GoTo MCM_FunBool_Download_Erro
        dtsTrab.Close()

        ' inserir a informacao do item 5 acima  depois do tamanho 
        strH12 = Chr(Len(strH12)) & strH12

        ' inserir a informacao com o tamanho do bloco do tem 6
        strH12 = Chr(intNumMaxCanal \ 256) & Chr(intNumMaxCanal Mod 256) & strH12

        ' inserir posicao do bloco no array 
        strH12 = Chr(intPosIniBlock \ 256) & Chr(intPosIniBlock Mod 256) & strH12

        'Constroi mnemonico C101 *************************************************************************************
        strSql = "SELECT * FROM [" & strNameEq & "_Modbus] WHERE Mnemonico = 'C101' ;"

        dtsTrab = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If dtsTrab.EOF = False Then intPosIniBlock = dtsTrab.Fields("Offset").Value Else GoTo MCM_FunBool_Download_Erro
        dtsTrab.Close()

        ' inserir a informacao do item 5 acima  depois do tamanho 
        strC11 = Chr(Len(strC11)) & strC11
        ' inserir a informacao com o tamanho do bloco do tem 6
        strC11 = Chr(intNumMaxCanal \ 256) & Chr(intNumMaxCanal Mod 256) & strC11
        ' inserir posicao do bloco no array
        strC11 = Chr(intPosIniBlock \ 256) & Chr(intPosIniBlock Mod 256) & strC11


        'Constroi mnemonico C201 *************************************************************************************
        strSql = "SELECT * FROM [" & strNameEq & "_Modbus] WHERE Mnemonico = 'C201' ;"

        dtsTrab = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If dtsTrab.EOF = False Then intPosIniBlock = dtsTrab.Fields("Offset").Value Else GoTo MCM_FunBool_Download_Erro
        dtsTrab.Close()

        ' inserir a informacao do item 5 acima  depois do tamanho 
        strC12 = Chr(Len(strC12)) & strC12

        ' inserir a informacao com o tamanho do bloco do tem 6
        strC12 = Chr(intNumMaxCanal \ 256) & Chr(intNumMaxCanal Mod 256) & strC12

        ' inserir posicao do bloco no array 
        strC12 = Chr(intPosIniBlock \ 256) & Chr(intPosIniBlock Mod 256) & strC12

        ' Constroi mnemonico T101 *************************************************************************************
        strSql = "SELECT * FROM [" & strNameEq & "_Modbus] WHERE Mnemonico = 'T101' ;"

        dtsTrab = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If dtsTrab.EOF = False Then intPosIniBlock = dtsTrab.Fields("Offset").Value Else GoTo MCM_FunBool_Download_Erro
        dtsTrab.Close()

        ' inserir a informacao do item 5 acima  depois do tamanho 
        strT11 = Chr(Len(strT11)) & strT11

        ' inserir a informacao com o tamanho do bloco do tem 6
        strT11 = Chr(intNumMaxCanal \ 256) & Chr(intNumMaxCanal Mod 256) & strT11

        ' inserir posicao do bloco no array 
        strT11 = Chr(intPosIniBlock \ 256) & Chr(intPosIniBlock Mod 256) & strT11


        ' Constroi mnemonico T201 *************************************************************************************
        strSql = "SELECT * FROM [" & strNameEq & "_Modbus] WHERE Mnemonico = 'T201' ;"

        dtsTrab = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If dtsTrab.EOF = False Then intPosIniBlock = dtsTrab.Fields("Offset").Value Else GoTo MCM_FunBool_Download_Erro
        dtsTrab.Close()

        ' inserir a informacao do item 5 acima  depois do tamanho 
        strT12 = Chr(Len(strT12)) & strT12

        ' inserir a informacao com o tamanho do bloco do tem 6
        strT12 = Chr(intNumMaxCanal \ 256) & Chr(intNumMaxCanal Mod 256) & strT12

        ' inserir posicao do bloco no array 
        strT12 = Chr(intPosIniBlock \ 256) & Chr(intPosIniBlock Mod 256) & strT12


        ' Constroi mnemonico S101 *************************************************************************************
        strSql = "SELECT * FROM [" & strNameEq & "_Modbus] WHERE Mnemonico = 'S101' ;"

        dtsTrab = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If dtsTrab.EOF = False Then intPosIniBlock = dtsTrab.Fields("Offset").Value Else GoTo MCM_FunBool_Download_Erro

        dtsTrab.Close()

        ' inserir a informacao do item 5 acima  depois do tamanho 
        strS11 = Chr(Len(strS11)) & strS11

        ' inserir a informacao com o tamanho do bloco do tem 6
        strS11 = Chr(intNumMaxCanal \ 256) & Chr(intNumMaxCanal Mod 256) & strS11

        ' inserir posicao do bloco no array 
        strS11 = Chr(intPosIniBlock \ 256) & Chr(intPosIniBlock Mod 256) & strS11

        ' Constroi mnemonico S201 *************************************************************************************
        strSql = "SELECT * FROM [" & strNameEq & "_Modbus] WHERE Mnemonico = 'S201' ;"
        dtsTrab = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If dtsTrab.EOF = False Then intPosIniBlock = dtsTrab.Fields("Offset").Value Else GoTo MCM_FunBool_Download_Erro

        dtsTrab.Close()

        ' inserir a informacao do item 5 acima  depois do tamanho 
        strS12 = Chr(Len(strS12)) & strS12

        ' inserir a informacao com o tamanho do bloco do tem 6
        strS12 = Chr(intNumMaxCanal \ 256) & Chr(intNumMaxCanal Mod 256) & strS12

        ' inserir posicao do bloco no array 
        strS12 = Chr(intPosIniBlock \ 256) & Chr(intPosIniBlock Mod 256) & strS12


        Dim strNameConfig As String = ""
        Dim strDataConfig As String = ""
        Dim str As String = ""
        ' The configuration name and date are joined into one text, sent as block 21.
        Call Sub_GetConfigurationNameAndDataTime(strNameConfig, strDataConfig)


        str = strNameConfig & strDataConfig

        ' Size argument passed to MCO_funboolEnvRecDado with every frame. It starts at 8, block 21
        ' changes it to 6 or 7, and the blocks after 21 keep the changed value.
        Dim intSizeBufferOut As Integer = 8
        Call sub_SettingPartProg((1), gcstAsyncOLSendCalibWUI211Span88mV)

        frmMain.sbStatusBar_Panel3.Minimum = 0
        ' The progress bar runs from 0 to the same constant that sets the block count on newer
        ' firmware, and it rises by one per block sent.
        frmMain.sbStatusBar_Panel3.Maximum = gcstAsyncOLSendCalibWUI211Span88mV

        Dim strFilepath As String = ""

        strFilepath = gobjFileStatus.FilePath
        Dim path As String = ""
        Dim Filename As String = ""

        ' A String compared with Nothing also matches an empty string. Both a missing and an empty
        ' path therefore fall back to the untitled name in the application folder.
        If (strFilepath) <> Nothing Then
            Dim s() As String
            ' The path is split on backslashes. The last part is the file name, and the rest is
            ' rebuilt with trailing backslashes as the folder.
            s = strFilepath.Split("\")
            Dim pos As Integer = s.GetUpperBound(0)
            Filename = (s(pos))
            Dim x1 As Short = 0
            For x1 = 0 To pos - 1
                path = path & s(x1) & "\"
            Next
            Filename = Filename.Split(".")(0)
            Filename = (Filename)
        Else
            Filename = gcstDNUntitled
            path = gstrAppPath
        End If

        'Gera arquivo de configuracao UP/Download
        If gblnGeraArqCaliDM = True Then
            ' File number 1 holds the text copy of the frames. Every exit after this point closes
            ' it when the same flag is set, while the exits before this point have no file open.
            FileOpen(1, path & Filename & ".dmc", OpenMode.Output)
        End If

        Dim intPartProgVal As Integer = 16
        Dim intNumBlocos As Integer = 0
        FunGetFirmwareVersion(intVerhigh, intVerLow, intBuild)
        ' Newer firmware sends the constant number of blocks, which includes block 22 and the
        ' later repeats of the INI block. Older firmware stops after block 21, the name and date
        ' block.
        If intVerhigh > 2 Or (intVerhigh = 2 And intVerLow > 8) Or (intVerhigh = 2 And intVerLow = 8 And intBuild >= 8) Then
            intNumBlocos = gcstAsyncOLSendCalibWUI211Span88mV
        Else
            intNumBlocos = 21
        End If

        '* loop do protocolo dos blocos de parametros
        For intBloco = 1 To intNumBlocos
            ' Every frame starts with the device address gbytID and function 16, the Modbus
            ' write-multiple-registers code, followed by the block built above.
            Select Case intBloco
                Case 1
                    strBufferOut = Chr(gbytID) & Chr(16) & strTs01
                Case 2
                    strBufferOut = Chr(gbytID) & Chr(16) & strOf01
                Case 3
                    strBufferOut = Chr(gbytID) & Chr(16) & strPd01
                Case 4
                    strBufferOut = Chr(gbytID) & Chr(16) & strIl01
                Case 5
                    strBufferOut = Chr(gbytID) & Chr(16) & strIh01
                Case 6
                    strBufferOut = Chr(gbytID) & Chr(16) & strbiOpc11
                Case 7
                    strBufferOut = Chr(gbytID) & Chr(16) & strSm_Tr1
                Case 8
                    strBufferOut = Chr(gbytID) & Chr(16) & strRm01
                Case 9
                    strBufferOut = Chr(gbytID) & Chr(16) & strRl01
                Case 10
                    strBufferOut = Chr(gbytID) & Chr(16) & strBiOpc1
                Case 11
                    strBufferOut = Chr(gbytID) & Chr(16) & strH11
                Case 12
                    strBufferOut = Chr(gbytID) & Chr(16) & strC11
                Case 13
                    strBufferOut = Chr(gbytID) & Chr(16) & strT11
                Case 14
                    strBufferOut = Chr(gbytID) & Chr(16) & strS11
                Case 15
                    strBufferOut = Chr(gbytID) & Chr(16) & strH12
                Case 16
                    strBufferOut = Chr(gbytID) & Chr(16) & strC12
                Case 17
                    strBufferOut = Chr(gbytID) & Chr(16) & strT12
                Case 18
                    strBufferOut = Chr(gbytID) & Chr(16) & strS12
                ' Cases 34 and 36 to 42 send the INI block again. They are reached only when the
                ' block count exceeds 21.
                Case 19, 34
                    strBufferOut = Chr(gbytID) & Chr(16) & strR_Ca1
                Case 20
                    strBufferOut = Chr(gbytID) & Chr(16) & strTimeScan
                Case 21
                    ' Firmware 2.7 and later takes the name and date as an ordinary function-16
                    ' write at start-address bytes 170, 170, with register count Len/2 and byte
                    ' count Len. Example: a 40-character text gives 0, 20, 40. The quotient from /
                    ' is converted to Integer when passed to Chr.
                    If intVerhigh > 2 Or (intVerhigh = 2 And intVerLow >= 7) Then
                        intPartProgVal = 16
                        strBufferOut = Chr(gbytID) & Chr(intPartProgVal) & Chr(170) & Chr(170) & Chr(Len(str) / 2 / 256) & Chr(Len(str) / 2 Mod 256) & Chr(Len(str)) & str
                        intSizeBufferOut = 6
                    Else
                        ' Older firmware gets the text right after the ID, under a different
                        ' function code and with no address or counts. intPartProgVal switches the
                        ' reply checks below to the other branch.
                        intPartProgVal = gcstAsyncOLSendCalibWUI211SpanCorrente_20mA_C5
                        strBufferOut = Chr(gbytID) & Chr(intPartProgVal) & str
                        intSizeBufferOut = 7
                    End If

                Case 22
                    strBufferOut = Chr(gbytID) & Chr(16) & strR_Modo
                Case 36, 37, 38, 39, 41, 42
                    strBufferOut = Chr(gbytID) & Chr(16) & strR_Ca1
            End Select

            ' Each frame is written to the text copy before it is sent, so a frame that later
            ' fails still appears in the file.
            If gblnGeraArqCaliDM = True Then
                'grava no arquivo temporario
                Dim strBufferOutTxt As String
                strBufferOutTxt = ConverteBinarioTexto(strBufferOut)
                PrintLine(1, strBufferOutTxt)
            End If

            Call sub_RxTxImg(False)
            ' i counts the blocks handed to the send loop, one per block, and drives both progress
            ' displays.
            i = i + 1
            sub_UpdatePrgBar((i), False)
            frmMain.sbStatusBar_Panel3.Value = i
            ' Each block gets up to gbytNumRetrans + 1 attempts. A good reply leaves this loop
            ' with Exit For, and anything else falls through to the retry-limit check at the
            ' bottom.
            For intIndex = 1 To gbytNumRetrans + 1

                ' A False result from the send-and-receive call aborts the whole download at once,
                ' without further attempts and without logging the buffers.
                If MCO_funboolEnvRecDado(intIndex, strBufferOut, strBufferIn, intSizeBufferOut, False, 500) = False Then
                    MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C15 + gintLanguage), vbCritical + vbOKOnly, GetStrings(gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C16 + gintLanguage))
                    If gblnGeraArqCaliDM = True Then FileClose(1)
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    gblnIsCommPolling.IsCommPoll = False
                    System.Windows.Forms.Application.UseWaitCursor = False
                    frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                    GoTo MCM_FunBool_Download_Exit
                End If

                ' The reply passes through MCO_Sub_GeraCRC_TCP_Com before its CRC is compared.
                ' Replies of two bytes or fewer skip all checks and count as a failed attempt.
                MCO_Sub_GeraCRC_TCP_Com(strBufferIn)
                'verifica integridade da mensagem
                If Len(strBufferIn) > 2 Then

                    'Verifica se o CRC e valido
                    If MCO_funbool_ComparaCRC(strBufferIn) = True Then

                        ' For function-16 frames the second reply byte is the function echo. A
                        ' value of 16 means the write was accepted. The other constant means
                        ' rejection, and byte 3 is shown as the code. Any other value counts as a
                        ' failed attempt.
                        If intPartProgVal = 16 Then

                            ' A rejection aborts at once, even when retries remain, and logs both
                            ' buffers as hex-style text through DebugBin.
                            If Asc(Mid(strBufferIn, 2, 1)) = gcstAsyncOLSendCalibX210CorrPT100_800_C9 Then 'point not existent 
                                MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C1 + gintLanguage) & " " & Asc(Mid(strBufferIn, 3, 1)) & vbLf & vbCr & GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C2 + gintLanguage), vbCritical + vbOKOnly, CStr(64))
                                If gblnGeraArqCaliDM = True Then FileClose(1)
                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                gblnIsCommPolling.IsCommPoll = False
                                System.Windows.Forms.Application.UseWaitCursor = False
                                frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                                Call Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferOut))
                                Call Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))
                                GoTo MCM_FunBool_Download_Exit

                            ElseIf Asc(Mid(strBufferIn, 2, 1)) = 16 Then
                                Exit For
                            End If

                        ElseIf Asc(Mid(strBufferIn, 2, 1)) = 193 Then 'point not existent 
                            MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C1 + gintLanguage) & " " & Asc(Mid(strBufferIn, 3, 1)) & vbLf & vbCr & GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C2 + gintLanguage), vbCritical + vbOKOnly, CStr(64))
                            If gblnGeraArqCaliDM = True Then FileClose(1)
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            gblnIsCommPolling.IsCommPoll = False
                            System.Windows.Forms.Application.UseWaitCursor = False
                            frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                            Call Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferOut))
                            Call Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))
                            GoTo MCM_FunBool_Download_Exit

                        ElseIf Asc(Mid(strBufferIn, 2, 1)) = gcstAsyncOLSendCalibWUI211SpanCorrente_20mA_C5 Then
                            Dim gSngposTime As Single
                            ' The loop spins on DateAndTime.Timer, which counts seconds since
                            ' midnight, until more than one second has passed. Only then does the
                            ' next block go out.
                            gSngposTime = DateAndTime.Timer
                            Do
                            Loop Until DateAndTime.Timer - gSngposTime > 1
                            Exit For
                        End If

                    Else
                        ' A reply whose CRC does not match aborts the whole download without
                        ' further attempts, and both buffers are logged.
                        MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C3 + gintLanguage) & vbLf & vbCr & GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C2 + gintLanguage), vbCritical + vbOKOnly, CStr(64))
                        If gblnGeraArqCaliDM = True Then FileClose(1)
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        gblnIsCommPolling.IsCommPoll = False
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                        Call Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferOut))
                        Call Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))
                        GoTo MCM_FunBool_Download_Exit
                    End If

                End If

                ' Reached only after a failed attempt. With gbytNumRetrans = 2, attempts 1 and 2
                ' loop again, and a failure of attempt 3 aborts with both buffers logged.
                If intIndex > gbytNumRetrans Then
                    MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C12 + gintLanguage) & vbLf & vbCr & GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C2 + gintLanguage), vbCritical + vbOKOnly)
                    If gblnGeraArqCaliDM = True Then FileClose(1)
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    gblnIsCommPolling.IsCommPoll = False
                    System.Windows.Forms.Application.UseWaitCursor = False
                    Call Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferOut))
                    Call Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))
                    frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                    GoTo MCM_FunBool_Download_Exit
                End If

            Next

        Next

        ' Every block was acknowledged. The link label shows Offline, the busy flag and UI are
        ' restored, the text copy is closed and the function returns True.
        dteFimPollingConf = Now
        frmMain.stBarLblOnOff.Text = "Offline"
        gblnIsCommPolling.IsCommPoll = False
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        System.Windows.Forms.Application.UseWaitCursor = False
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
        If gblnGeraArqCaliDM = True Then
            FileClose(1)
        End If
        MCM_FunBool_Download = True

        GoTo MCM_FunBool_Download_Exit

' Reached by On Error or by the GoTo for a missing required _Modbus row. It repeats the UI and
' flag cleanup because the failure can happen at any stage. It then closes file 1 when the flag is
' set and logs the last frame sent and received, which are empty if nothing was sent yet.
MCM_FunBool_Download_Erro:
        MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C12 + gintLanguage), vbInformation)

        frmMain.stBarLblOnOff.Text = "Offline"
        gblnIsCommPolling.IsCommPoll = False
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
        System.Windows.Forms.Application.UseWaitCursor = False
        If gblnGeraArqCaliDM = True Then
            FileClose(1)
        End If

        ' dtsTrab may be Nothing, still open or already closed at this point, and the helper
        ' handles all three.
        Call MCM_Sub_FechaDtsDownload(dtsTrab)

        'grava no LOG
        Call Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferOut))
        Call Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))

MCM_FunBool_Download_Exit:
        Exit Function
    End Function

    '* Fecha o recordset se ainda estiver aberto
    Private Sub MCM_Sub_FechaDtsDownload(ByRef dts As DAO.Recordset)
        ' Nothing when the failure came before the first OpenRecordset.
        If dts Is Nothing Then Exit Sub
        Try
            ' Close fails on a recordset that the normal path already closed. The empty Catch
            ' ignores that, so the error handler cannot fail here.
            dts.Close()
        Catch
        End Try
        ' ByRef lets this clear the caller's variable too, so dtsTrab is Nothing after the
        ' handler.
        dts = Nothing
    End Sub

#End Region


End Module
