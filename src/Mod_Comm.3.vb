Option Strict Off
Option Explicit On

Partial Module Mod_Comm


    'On-Line
    'On-Line



    '
    '   Sub MDC_SubSendCmd11()
    '
    '#########################################################################################################################
    'DESCRIPTION:   Requests device info's (DEVICE TYPE, HARDWARE/SOFTWARE REVISION AND MODEL VARIANT).
    'LEVEL:         Medium
    '#########################################################################################################################
    '
    Public Sub MDC_SubSendCmd11()
        Dim lngtotalfilessize As Long 'Changed from Integer to Long, 04-12-2010
        Dim strBuffer, strMsg As String

        lngtotalfilessize = 0
        strMsg = ""
        'Check if Comm. is polling??
        If gblnIsCommPolling.IsCommPoll = True Then
            ' The request is refused while polling. String table entries are indexed by this
            ' constant plus gintLanguage.
            MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C14 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        'Status Off-Line
        If (CBool(gintOnLineStatus And 1)) = False Then
            Exit Sub
        End If
        strBuffer = ""

        'Usado para montar o buffer das mensagens enviada e recebidas
        'Buffer da mensagem
        lngtotalfilessize = UBound(gAsyncCmmdSend) + 1
        ' This appends one entry to the async send queue. gAsyncCmmdSend must already be
        ' allocated, since UBound raises an error on an unallocated array.
        ReDim Preserve gAsyncCmmdSend(CInt(lngtotalfilessize))
        strBuffer = Chr(gbytID) & Chr(&H11S)
        'usado no async On-Line
        gAsyncCmmdSend(CInt(lngtotalfilessize)).Buffer = strBuffer
        gAsyncCmmdSend(CInt(lngtotalfilessize)).TimeOut = 1000
        gAsyncCmmdSend(CInt(lngtotalfilessize)).CommandIndex = gcstAsyncOLSendcmd11

    End Sub


    Public Function FunBlnUploadConfigWUC711() As Boolean
        'Get and put the equipment configuration (points DEFs) ont he database working on the database, "dbs_Trab".
        '
        'INPUT:     NONE
        'OUTPUT:    Boolean

        'VARIAVEIS LOCAIS
        Dim j As Integer 'NUMERO DE VEZES PARA REPETIR O PROCEDIMENTO QUANDO NAO FOR RECEBIDO A MSG ESPERADA
        Dim i As Integer 'CONTADOR NUMERICO
        Dim lngNumFim As Integer
        Dim intNumInicio As Integer
        Dim intNumPortaCOM As Short 'VARIAVEL COM NUMERO DA PORTA SOLICITADO PELO USUARIO
        Dim strMsgUser As String 'MENSAGEM DE INFORMACAO PARA O USUARIO
        Dim blnErro, blnRet As Boolean 'BOOLEANO PARA CONTROLAR FUNCAO (RETORNO DA FUNCAO)
        Dim intTotalPacotes, intNumResto As Integer 'AJUDA A CONTROLAR A PROGRESSBAR
        Dim intEnvio As Integer
        Dim bytTemp, bytNumByte As Byte()
        Dim intOffset As Integer
        Dim intInicio, intFim As Integer
        Dim intNumByteEnviar As Integer
        Dim bytEnviar As Byte()
        Dim strBufferIn As String 'BUFFER DE ENTRADA PARA TRABALHAR NA MEMORIA
        Dim strBufferOut As String
        Dim intComando As Short
        Dim intNumeroDefsRec As Integer 'VARIAVEL QUE GUARDA O NUMERO RECEBIDO DE DEFS
        Dim rstRec As DAO.Recordset
        Dim intOffsetRec As Integer
        Dim strMsg As String
        Dim lngOffset As Integer
        Dim intNumByte As Integer
        Dim intConta As Integer
        Dim lngValor As Integer
        Dim intNumRegPorClick As Integer  'Numero de registros achados na Prg_LoadDefsEquipagens
        Dim strSQL As String
        intNumRegPorClick = 0
        strSQL = String.Empty
        strMsg = String.Empty
        lngValor = -1
        Dim strEqptDefName As String

        Dim intEquipCount As Integer 'QUANTIDADE DE EQUIPAMENTOS

        ' Every early exit below leaves the result False.
        FunBlnUploadConfigWUC711 = False

        gblnUpload = True

        'PEGA CONFIGURACOES DO FORM
        If StrComp(gstrParidade, gcstPar, CompareMethod.Text) = 0 Then
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, gcstImpar, CompareMethod.Text) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If


        'CHECK SE PORTA COM FOI ABERTA CORRETAMENTE. SE NECESSARIO, MDC_SubChecaPortaCom() ABRIRA O FRMSELECOMM
        blnErro = False
        strMsgUser = Nothing
        MCO_SubChecaPortaCom(blnErro, strMsgUser)

        'CASO ALGUM ERRO TENHA OCORRIDO NA FUNCAO ANTERIOR, NOTIFICA USUARIO 
        If blnErro Then
            MsgBox(CType(strMsgUser, Object), MsgBoxStyle.Critical, gcstPrgExcp)
            System.Windows.Forms.Application.UseWaitCursor = False
            gblnIsCommPolling.IsCommPoll = False
            Exit Function
        End If

        'GET COM PORT NUMBER FROM FORM "FRMSELECTCOMM"
        If gbytTipoConexao < CommConnectType.Enet Then
            intNumPortaCOM = CType(Val(gstrNumPortaCom), Short)
            'MAKE SURE THAT THE PORTS ARE SETUP AND OPEN THE SELECT PORT
            MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, intNumPortaCOM)
            If gblnErrorPortNumber = True Then
                gblnIsCommPolling.IsCommPoll = False
                Exit Function
            End If
        ElseIf gbytTipoConexao = CommConnectType.Enet Then
            sub_ConnectEneth()
        End If
        System.Windows.Forms.Application.UseWaitCursor = True 'redundancy in case app.startupcursor is not properly set in the project properties
        frmPrgBar.Show()

        'EXIBE PROGRESSO DE ENVIO/RECEPCAO
        If MGE_CheckIsFormOpened("frmWUC711AlarmeConfig") Then
            frmWUC711AlarmeConfig.Close()
        End If

        sub_EnableImg(True)

        frmPrgBar.Show()
        frmPrgBar.imgRXOff.BringToFront()
        frmMain.sbStatusBar_Panel3.Visible = True
        '##################################################################################################################################################"""
        'GET INFO AND EQUIPMENT CONFIGURATION FILE FROM THE DATABASE

        'COUNT AND GET THE TOTAL NUMBER, NAME, AND ID OF POINTS DEF BY EQUIPMENT
        Dim rstWork As DAO.Recordset
        Dim lngIDEquipamentoWork, intControlIsGPACC As Integer
        Dim strEquiRTDB_Work, lngNumCols As String

        'GET ID AND EQUIPMENT NAME
        Call Sub_GetIDandNomeEqui(lngIDEquipamentoWork, strEquiRTDB_Work)

        'OPEN MYSUBEQUIPDI RECORDSET FROM THE WORKING DATABASE TO GET ALL DEFS
        strSQL = "SELECT * FROM [" & strEquiRTDB_Work & "_Modbus] ; "
        rstRec = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If Not rstRec.EOF Then
            rstRec.MoveFirst()
            ' A DAO dynaset reports its full RecordCount only after moving to the last record.
            rstRec.MoveLast(0)
            intNumeroDefsRec = rstRec.RecordCount
        End If
        rstRec.Close()

        'CONTROLA OFFSET 
        intOffsetRec = 0
        strMsg = Nothing

        ' Registers are read 100 per packet. With 250 defs this gives 3 packets, and the last one
        ' carries the remainder of 50.
        intTotalPacotes = intNumeroDefsRec \ gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13 + 1 'DIVIDE O NUMERO DE DEFS POR PACOTES MAIORES PARA EDITAR. O MAXIMO PARA MENSAGENS MAIORES E 256 BYTES
        intNumResto = intNumeroDefsRec Mod (gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) 'PEGA RESTO DE DIVISAO ANTES DE FAZER DIVISAO POR 256
        'AJUSTES PARA SETTEMPPROG
        'AUMENTA O NUMERO DE PROGRESS BAR POR 3, POIS 1 := Enviar e Receber msg 2 := Editar no MPview e depois Salvar
        Call sub_SettingPartProg(2, intTotalPacotes)
        '

        'CONFIGURES NOVA PROGRESS BAR
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = intTotalPacotes

        'CHANGE THE LANGUAGE
        frmPrgBar.lblStatus.Text = GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C5 + gintLanguage) ''"Leitura"

        'UPLOAD: LOAD THE DEFS INTO THE DATABASE STRUCTURE
        If intNumResto = 0 And intTotalPacotes <> 1 Then
            intTotalPacotes -= 1
            intNumResto = gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13
        End If

        For i = 1 To intTotalPacotes 'Loop para processar todas as definicoes a buscar da memmoria do Supervisor (Back and Fwd Movements)

            If i <= (intTotalPacotes - 1) Then

                lngOffset = (CInt(i - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13)
                ' The start offset is sent as a high and a low byte, so offset 300 gives 1 and 44.
                intInicio = lngOffset \ (gcstOLWUC401_Meter)
                intFim = lngOffset Mod (gcstOLWUC401_Meter)
                intConta = 0
                intNumByteEnviar = gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13
                ' The frame layout is device ID, function 3 (read holding registers), start high,
                ' start low, count high, count low.
                strBufferOut = Chr(CInt(gbytID)) & Chr(3) & Chr(CInt(intInicio)) & Chr(CInt(intFim)) & Chr(intConta) & Chr(intNumByteEnviar)

            Else
                If intTotalPacotes = 1 And intNumResto <> 0 Then
                    intInicio = (CInt(i - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) \ gcstOLWUC401_Meter
                    intFim = (CInt(i - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) Mod gcstOLWUC401_Meter
                Else
                    intInicio = (CInt(i - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) \ gcstOLWUC401_Meter
                    intFim = (CInt(i - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) Mod gcstOLWUC401_Meter
                End If
                intConta = 0
                intNumByteEnviar = intNumResto

                strBufferOut = Chr(CInt(gbytID)) & Chr(3) & Chr(CInt(intInicio)) & Chr(CInt(intFim)) & Chr(intConta) & Chr(intNumByteEnviar)

            End If

            ' The expected reply length is the ID, function and byte-count bytes, then two bytes
            ' per register, then two CRC bytes. A full packet of 100 registers gives 100 * 2 + 5 =
            ' 205 bytes. intConta is always 0 here, so it adds nothing.
            intNumByte = (CShort(intConta * gcstOLWUC401_Meter + intNumByteEnviar) * 2) + 5

            'MAKE SURE THAT LED LIGHTS CHANGE
            intEnvio = intEnvio + 1
            ' Progress advances once per packet, not once per retry.
            Call sub_UpdatePrgBar(intEnvio, False)
            frmMain.sbStatusBar_Panel3.Value = intEnvio

            ' The loop makes one attempt plus gbytNumRetrans retries. The attempt number goes
            ' through CByte, so gbytNumRetrans must stay below 255 or CByte overflows.
            For j = 1 To (gbytNumRetrans + 1)
                strBufferIn = Nothing
                Call sub_RxTxImg(False)
                ' A failed send or receive aborts the upload on the first attempt; retries cover
                ' only short replies.
                If MCO_FunboolEnvRecDado(CByte(j), CStr(strBufferOut), strBufferIn, CShort(intNumByte), False, gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) = False Then
                    MsgBox(GetStrings((gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C15 + gintLanguage)), MsgBoxStyle.Critical, GetStrings((gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C16 + gintLanguage)))
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    System.Windows.Forms.Application.UseWaitCursor = False
                    Exit Function
                End If
                MCO_Sub_GeraCRC_TCP_Com(strBufferIn)

                ' Replies of two bytes or fewer are neither checked nor stored. They fall through
                ' to the retry check below, which is the only path that sends again.
                If Len(strBufferIn) > 2 Then
                    If MCO_funbool_ComparaCRC(strBufferIn) Then

                        ' A reply whose function byte is 131 (function 3 with the high bit set) is
                        ' a Modbus exception reply. Its third byte is the exception code shown to
                        ' the user, and the upload stops without retrying.
                        If Asc(Mid(strBufferIn, 2, 1)) = gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C12 Then
                            MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C1 + gintLanguage) & " " & CStr(Asc(Mid(strBufferIn, 3, 1))) & vbLf & vbCr & "Upload de configuração cancelado!", MsgBoxStyle.Critical)
                            frmPrgBar.Close()
                            System.Windows.Forms.Application.UseWaitCursor = False
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Call Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferOut))
                            Call Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))
                            Exit Function
                        Else
                            intOffset = (CInt(i - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13)
                            ' From here intNumByte holds the byte count from the reply, not the
                            ' expected length. With offset 100 and 200 bytes, registers 100 to 199
                            ' are updated.
                            intNumByte = Asc(Mid(strBufferIn, 3, 1))
                            strBufferIn = Mid(strBufferIn, 4, intNumByte)
                            lngNumFim = CInt(intOffset + (CType(intNumByte, Double) / 2) - 1)
                            intControlIsGPACC = 0
                            ' Rows are consumed in Offset order, two bytes each, without checking
                            ' each row's own Offset. The Offset values in this range must
                            ' therefore be contiguous for every value to land on its row.
                            strSQL = "SELECT * FROM [" & strEquiRTDB_Work & "_Modbus] WHERE Offset >= " & intOffset & " AND Offset <= " & lngNumFim & " ORDER BY Offset ASC ;"
                            rstRec = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                            If Not rstRec.EOF Then
                                intConta = 1
                                Do Until rstRec.EOF = True

                                    rstRec.Edit()
                                    ' Each register arrives high byte first, so bytes 1 and 44
                                    ' give 1 * 256 + 44 = 300. Values range from 0 to 65535.
                                    lngValor = (CInt(Asc(Mid(strBufferIn, intConta, 1))) * (gcstOLWUC401_Meter)) + (CInt(Asc(Mid(strBufferIn, intConta + 1, 1))))
                                    rstRec.Fields("Valor").Value = lngValor
                                    intConta = intConta + 2
                                    rstRec.Update(1, False)
                                    rstRec.MoveNext()

                                Loop
                            End If
                            rstRec.Close()

                        End If
                        ' A packet that passed the CRC check ends its retry loop.
                        Exit For
                    Else
                        ' A CRC mismatch aborts the whole upload at once instead of retrying.
                        MsgBox(CStr(GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C3 + gintLanguage) & vbLf & vbCr & GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C6 + gintLanguage)), MsgBoxStyle.Critical)
                        frmPrgBar.Close()
                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Call Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferOut))
                        Call Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))
                        Exit Function
                    End If
                End If

                If j > gbytNumRetrans Then
                    MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C12 + gintLanguage) & vbLf & vbCr & GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C6 + gintLanguage), MsgBoxStyle.Critical)
                    frmPrgBar.Close()
                    System.Windows.Forms.Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Call Mod_SubRegistraLogError("BufferOut: " & DebugBin(strBufferOut))
                    Call Mod_SubRegistraLogError("BufferIn: " & DebugBin(strBufferIn))
                    Exit Function
                End If
            Next j
        Next i


        'PASS ALL DEFS FROM MEMORY INTO THE DATABASE - "dbs_Trab"
        If Mod_Funbool_UpdateUploadWUC711() = False Then
            MsgBox(CStr(GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C7 + gintLanguage)), MsgBoxStyle.Critical)
            frmMain.sbStatusBar_Panel3.Visible = False
            frmPrgBar.Close()
            System.Windows.Forms.Application.UseWaitCursor = False
            Exit Function
        End If

        gintFlagControl = 1 'permite ao usuario mudar o modo de display

        frmMain.stBarLblOnOff.Text = "Offline" ''' antes estava On-Line

        frmPrgBar.Close()
        System.Windows.Forms.Application.UseWaitCursor = False
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBlnUploadConfigWUC711 = True

    End Function

End Module
