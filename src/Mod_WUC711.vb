Option Compare Text

''' <summary>
''' WUC711 and WUC712 (device ids 2 and 26): download of the open configuration.
''' </summary>
Module Mod_WUC711

    '---------------------------------------------------------------------------------------------------------------------
    'Função..........: MCM_FunBool_Download_WUC711
    'Descrição.......: Download da configuração (frmOnline e o comando online, ids 2 e 26). Os dados de _Config e _Alarm
    '                  vão ao equipamento em blocos Modbus função 16, cada um no Offset do seu primeiro mnemônico da
    '                  tabela _Modbus, como o upload (Mod_Funbool_UpdateUploadWUC711) os lê. True se todos foram aceitos.
    '---------------------------------------------------------------------------------------------------------------------
    Public Function MCM_FunBool_Download_WUC711() As Boolean
        Dim intIdEqui As Integer = 0
        Dim strNomeEqui As String = ""
        Dim rstConfig As DAO.Recordset
        Dim rstModbus As DAO.Recordset
        Dim strTs As String = "", strOf As String = "", strPd As String = "", strIl As String = "", strIh As String = ""
        Dim intMascara(3) As Integer
        Dim intPDecimal(16) As Integer
        Dim sngFreq(16) As Single
        Dim sngBurnOut As Single = 0
        Dim intCanal As Integer = 0
        Dim intCont As Integer = 0
        Dim lstBlocos As New List(Of String)
        Dim strBloco As String = ""
        Dim strBufferOut As String = ""
        Dim strBufferIn As String = ""
        Dim intVerHigh As Integer = 0, intVerLow As Integer = 0, intBuild As Integer = 0
        Dim blnArquivo As Boolean = False
        Dim qdfAlarm As DAO.QueryDef

        MCM_FunBool_Download_WUC711 = False
        Try
            Call Sub_GetIDandNomeEqui(intIdEqui, strNomeEqui)

            '* Canais: tipo, offset, ponto decimal, indicação mínima e máxima, bits dos alarmes
            rstConfig = gdbTrab.OpenRecordset("SELECT * FROM [" & strNomeEqui & "_Config] ORDER BY IndexCanal ASC ;", DAO.RecordsetTypeEnum.dbOpenSnapshot)
            While Not rstConfig.EOF
                intCanal = rstConfig.Fields("IndexCanal").Value
                intPDecimal(intCanal) = rstConfig.Fields("PDecimal").Value
                strTs = strTs & MCM_FunStr_RegWUC711(rstConfig.Fields("TipoSensor").Value, 0)
                strOf = strOf & MCM_FunStr_RegWUC711(rstConfig.Fields("Offset").Value, intPDecimal(intCanal))
                strPd = strPd & MCM_FunStr_RegWUC711(intPDecimal(intCanal), 0)
                strIl = strIl & MCM_FunStr_RegWUC711(rstConfig.Fields("Ind_Min").Value, intPDecimal(intCanal))
                strIh = strIh & MCM_FunStr_RegWUC711(rstConfig.Fields("Ind_Max").Value, intPDecimal(intCanal))
                ' MA11/MA12: Alarme_1 = 1/2, MA21/MA22: Alarme_2 = 1/2, um bit por canal (bit 0 = canal 1)
                If rstConfig.Fields("Alarme_1").Value = 1 Then intMascara(0) = intMascara(0) Or (2 ^ (intCanal - 1))
                If rstConfig.Fields("Alarme_1").Value = 2 Then intMascara(1) = intMascara(1) Or (2 ^ (intCanal - 1))
                If rstConfig.Fields("Alarme_2").Value = 1 Then intMascara(2) = intMascara(2) Or (2 ^ (intCanal - 1))
                If rstConfig.Fields("Alarme_2").Value = 2 Then intMascara(3) = intMascara(3) Or (2 ^ (intCanal - 1))
                If Not IsDBNull(rstConfig.Fields("FreqMaxUnEng").Value) Then sngFreq(intCanal) = rstConfig.Fields("FreqMaxUnEng").Value
                If intCanal = 1 And intIdEqui = 2 Then
                    If Not IsDBNull(rstConfig.Fields("BurnOut").Value) Then sngBurnOut = rstConfig.Fields("BurnOut").Value
                End If
                rstConfig.MoveNext()
            End While
            rstConfig.Close()

            lstBlocos.Add(MCM_FunStr_BlocoWUC711(strNomeEqui, "TS01", strTs))
            lstBlocos.Add(MCM_FunStr_BlocoWUC711(strNomeEqui, "OF01", strOf))
            lstBlocos.Add(MCM_FunStr_BlocoWUC711(strNomeEqui, "PD01", strPd))
            lstBlocos.Add(MCM_FunStr_BlocoWUC711(strNomeEqui, "IL01", strIl))
            lstBlocos.Add(MCM_FunStr_BlocoWUC711(strNomeEqui, "IH01", strIh))

            '* Bits dos alarmes (MA11, MA12, MA21, MA22) e frequência máxima dos canais 1 a 4 (FREQ1 a FREQ4), na ordem do Offset
            strBloco = ""
            rstModbus = gdbTrab.OpenRecordset("SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Mnemonico IN ('MA11', 'MA12', 'MA21', 'MA22') ORDER BY Offset ASC ;", DAO.RecordsetTypeEnum.dbOpenSnapshot)
            While Not rstModbus.EOF
                intCont = Array.IndexOf(New String() {"MA11", "MA12", "MA21", "MA22"}, UCase(rstModbus.Fields("Mnemonico").Value))
                strBloco = strBloco & MCM_FunStr_RegWUC711(intMascara(intCont), 0)
                rstModbus.MoveNext()
            End While
            rstModbus.Close()
            lstBlocos.Add(MCM_FunStr_BlocoWUC711(strNomeEqui, "MA11", strBloco))

            strBloco = ""
            rstModbus = gdbTrab.OpenRecordset("SELECT * FROM [" & strNomeEqui & "_Modbus] WHERE Mnemonico IN ('FREQ1', 'FREQ2', 'FREQ3', 'FREQ4') ORDER BY Offset ASC ;", DAO.RecordsetTypeEnum.dbOpenSnapshot)
            intCanal = 0
            While Not rstModbus.EOF
                intCanal = intCanal + 1
                strBloco = strBloco & MCM_FunStr_RegWUC711(sngFreq(intCanal), intPDecimal(intCanal))
                rstModbus.MoveNext()
            End While
            rstModbus.Close()
            If strBloco <> "" Then lstBlocos.Add(MCM_FunStr_BlocoWUC711(strNomeEqui, "FREQ1", strBloco))

            '* Alarmes 1 e 2 de cada canal: histerese, condição, espera e setpoint (H1nn, C1nn, T1nn, S1nn, H2nn ...)
            qdfAlarm = gdbTrab.CreateQueryDef("", "PARAMETERS pAlarme Short; SELECT * FROM [" & strNomeEqui & "_Alarm] WHERE Alarme = pAlarme ORDER BY IndexCanal ASC ;")
            For intCont = 1 To 2
                Dim strH As String = "", strC As String = "", strT As String = "", strS As String = ""
                qdfAlarm.Parameters("pAlarme").Value = intCont
                rstConfig = qdfAlarm.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
                While Not rstConfig.EOF
                    intCanal = rstConfig.Fields("IndexCanal").Value
                    strH = strH & MCM_FunStr_RegWUC711(rstConfig.Fields("Histerese").Value, intPDecimal(intCanal))
                    strC = strC & MCM_FunStr_RegWUC711(rstConfig.Fields("Cond_Alarme").Value, 0)
                    strT = strT & MCM_FunStr_RegWUC711(rstConfig.Fields("Espera").Value, 0)
                    strS = strS & MCM_FunStr_RegWUC711(rstConfig.Fields("SetPoint").Value, intPDecimal(intCanal))
                    rstConfig.MoveNext()
                End While
                rstConfig.Close()
                lstBlocos.Add(MCM_FunStr_BlocoWUC711(strNomeEqui, "H" & intCont & "01", strH))
                lstBlocos.Add(MCM_FunStr_BlocoWUC711(strNomeEqui, "C" & intCont & "01", strC))
                lstBlocos.Add(MCM_FunStr_BlocoWUC711(strNomeEqui, "T" & intCont & "01", strT))
                lstBlocos.Add(MCM_FunStr_BlocoWUC711(strNomeEqui, "S" & intCont & "01", strS))
            Next intCont

            '* Burn-out único (WUC711 com firmware 2.6.3 ou posterior, como no upload)
            FunGetFirmwareVersion(intVerHigh, intVerLow, intBuild)
            If intIdEqui = 2 And (intVerHigh > 2 Or (intVerHigh = 2 And intVerLow > 6) Or (intVerHigh = 2 And intVerLow = 6 And intBuild >= 3)) Then
                strBloco = MCM_FunStr_BlocoWUC711(strNomeEqui, "BURNOUT", MCM_FunStr_RegWUC711(sngBurnOut, 1))
                If strBloco <> "" Then lstBlocos.Add(strBloco)
            End If

            If lstBlocos.Contains("") Then
                ' Falta na tabela _Modbus o mnemônico de um bloco
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                Exit Function
            End If

            Application.UseWaitCursor = True
            frmPrgBar.Show()
            Call sub_EnableImg(True)
            frmPrgBar.imgRXOff.BringToFront()
            Call sub_SettingPartProg(1, lstBlocos.Count)
            frmMain.sbStatusBar_Panel3.Minimum = 0
            frmMain.sbStatusBar_Panel3.Maximum = lstBlocos.Count
            frmMain.sbStatusBar_Panel3.Visible = True

            'Gera arquivo de configuracao UP/Download (o arquivo padrão que a tela de calibração abre e envia)
            If gblnGeraArqCaliDM = True Then
                FileOpen(1, MCM_FunStr_ArquivoDmcWUC711(), OpenMode.Output)
                blnArquivo = True
            End If

            For intCont = 0 To lstBlocos.Count - 1
                strBufferOut = Chr(gbytID) & Chr(16) & lstBlocos(intCont)
                If blnArquivo Then PrintLine(1, ConverteBinarioTexto(strBufferOut))
                Call sub_RxTxImg(False)
                sub_UpdatePrgBar(intCont + 1, False)
                frmMain.sbStatusBar_Panel3.Value = intCont + 1
                If Not MCM_FunBool_EnviaBlocoWUC711(strBufferOut, strBufferIn) Then
                    Call Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferOut))
                    Call Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))
                    Exit For
                End If
                If intCont = lstBlocos.Count - 1 Then MCM_FunBool_Download_WUC711 = True
            Next intCont

        Catch ex As Exception
            MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
            Call Mod_SubRegistraLogError("MCM_FunBool_Download_WUC711: " & ex.Message)
        End Try

        If blnArquivo Then FileClose(1)
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False

    End Function

    ''' <summary>
    ''' Sends one function 16 frame with gbytNumRetrans + 1 attempts. True when the device echoes function 16.
    ''' </summary>
    Private Function MCM_FunBool_EnviaBlocoWUC711(ByVal pstrBufferOut As String, ByRef pstrBufferIn As String) As Boolean
        Dim intIndex As Integer = 0

        MCM_FunBool_EnviaBlocoWUC711 = False
        For intIndex = 1 To gbytNumRetrans + 1
            If Not MCO_FunboolEnvRecDado(intIndex, pstrBufferOut, pstrBufferIn, 8, False, 500) Then
                MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                Exit Function
            End If
            If gbytTipoConexao < CommConnectType.Enet Then Application.DoEvents()
            MCO_Sub_GeraCRC_TCP_Com(pstrBufferIn)
            If Len(pstrBufferIn) > 2 Then
                If Not MCO_funbool_ComparaCRC(pstrBufferIn) Then
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                    Exit Function
                End If
                If Asc(Mid(pstrBufferIn, 2, 1)) = 16 Then
                    Return True
                ElseIf Asc(Mid(pstrBufferIn, 2, 1)) = 144 Then
                    ' 144 (16 + 128): o equipamento recusou o bloco; o terceiro byte é o código do erro
                    MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(pstrBufferIn, 3, 1)) & vbLf & vbCr & GetStrings(105 + gintLanguage), MsgBoxStyle.Critical)
                    Exit Function
                End If
            End If
        Next intIndex
        MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
    End Function

    ''' <summary>
    ''' One register, high byte first: psngValor times 10 ^ pintPDecimal. A value of 32768 or more is a negative number
    ''' kept as 65536 less its size (as frmWUC711AlarmeConfig saves it), and goes out as 65536 less the scaled size.
    ''' </summary>
    Private Function MCM_FunStr_RegWUC711(ByVal psngValor As Single, ByVal pintPDecimal As Integer) As String
        Dim lngReg As Long = 0

        If psngValor < 32768 Then
            lngReg = CLng(psngValor * (10 ^ pintPDecimal))
        Else
            lngReg = 65536 - CLng((65536 - psngValor) * (10 ^ pintPDecimal))
        End If
        lngReg = lngReg And &HFFFF&
        Return Chr(CInt(lngReg \ 256)) & Chr(CInt(lngReg Mod 256))
    End Function

    ''' <summary>
    ''' The body of a function 16 frame: the Offset of pstrMnemonico in the _Modbus table, the register count, the byte
    ''' count and the registers. Empty when the mnemonic is not in the table.
    ''' </summary>
    Private Function MCM_FunStr_BlocoWUC711(ByVal pstrNomeEqui As String, ByVal pstrMnemonico As String, ByVal pstrDados As String) As String
        Dim qdfQuery As DAO.QueryDef
        Dim rstModbus As DAO.Recordset
        Dim intOffset As Integer = -1
        Dim intNumRegs As Integer = Len(pstrDados) \ 2

        qdfQuery = gdbTrab.CreateQueryDef("", "PARAMETERS pMne Text ( 255 ); SELECT Offset FROM [" & pstrNomeEqui & "_Modbus] WHERE Mnemonico = pMne ;")
        qdfQuery.Parameters("pMne").Value = pstrMnemonico
        rstModbus = qdfQuery.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)
        If Not rstModbus.EOF Then intOffset = rstModbus.Fields("Offset").Value
        rstModbus.Close()
        If intOffset < 0 Or intNumRegs = 0 Then Return ""

        Return Chr(intOffset \ 256) & Chr(intOffset Mod 256) & Chr(intNumRegs \ 256) & Chr(intNumRegs Mod 256) & Chr(Len(pstrDados)) & pstrDados
    End Function

    ''' <summary>
    ''' The .dmc file beside the open configuration (its name up to the first dot), or gcstDNUntitled in the program's
    ''' folder, as MCM_FunBool_Download names it.
    ''' </summary>
    Private Function MCM_FunStr_ArquivoDmcWUC711() As String
        Dim strFilepath As String = gobjFileStatus.FilePath
        Dim strPartes() As String

        If strFilepath <> Nothing Then
            strPartes = strFilepath.Split("\"c)
            strPartes(strPartes.GetUpperBound(0)) = strPartes(strPartes.GetUpperBound(0)).Split("."c)(0)
            Return String.Join("\", strPartes) & ".dmc"
        End If
        Return gstrAppPath & gcstDNUntitled & ".dmc"
    End Function

End Module
