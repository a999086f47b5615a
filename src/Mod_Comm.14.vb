' Reads a device's register map over the serial or Ethernet link and stores each register's value
' in the working database, one table row per register. MCO_FunBoolUpload claims the shared
' gblnIsCommPolling flag and opens the link. It then picks the prefix_Modbus rows for the device
' type and requests them in fixed-size blocks with read command 3. Each reply's CRC is checked and
' its two-byte values are written into the Valor column in Offset order. Afterwards it passes a
' few captured values to a per-type update routine, logs the application version in the
' Information table and clears the flag. It returns False only when it reaches the end, while
' every early exit and the error handler leave it True, so callers must treat True as failure.
Option Strict Off
Option Explicit On

Imports DAO

Partial Module Mod_Comm
    ''' <summary>
    ''' Nothing is passed in: the device address gbytID, connection type, port settings, retry count
    ''' and language offset all come from module-level globals, and the function must not start
    ''' while gblnIsCommPolling.IsCommPoll is set.
    ''' </summary>
    Public Function MCO_FunBoolUpload() As Boolean
        Dim ErrorHandler As Object
        Dim intCount As Integer
        Dim intNumByte As Integer
        Dim intCurrentTry As Integer
        Dim rsUpload As Recordset
        Dim intPartProgNumber As Integer
        Dim intPartProg As Integer

        Dim intAdd_MSB As Integer
        Dim intAdd_LSB As Integer
        Dim intNumBytesPack_MSB As Integer
        Dim intNumBytesPack_LSB As Integer
        Dim intNumGetReadDone As Integer
        Dim intNumRetrans As Integer
        Dim strCommand As String
        Dim strResposta As String
        Dim strselect As String
        Dim strUploadData As String
        Dim Type_Equip As Integer
        Dim bytNumByteLinByte1 As Integer
        Dim bytNumByteLinByte2 As Integer
        Dim bytNumByteLin As Integer
        Dim bytNumTotByteLin As Integer
        Dim bytPDCI As Integer
        Dim bytPDCO As Integer
        Dim bytPD01 As Integer
        Dim bytPDCA As Integer
        Dim MajorVersion As Integer
        Dim MinorVersion As Integer
        Dim PatchVersion As Integer


        ' Any run-time error jumps to ModSub_Upload_Error, which resets the UI and the flag but
        ' leaves the result True; this includes Asc on an empty string when a reply carries fewer
        ' data bytes than the table has rows.
        On Error GoTo ModSub_Upload_Error

        ' Starting from True means every Exit Function below reports failure; only the last lines
        ' of the success path set False.
        MCO_FunBoolUpload = True
        'Deposi inicial para leitura e testes de validação, antes de processar efetivamente
        If gblnIsCommPolling.IsCommPoll Then
            ' Another exchange already owns the link, so the upload refuses to start and leaves
            ' the flag as it is.
            MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C4 + gintLanguage), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Function
        End If
        '02-Seta indicador de comunicação
        gblnIsCommPolling.IsCommPoll = True
        frmMain.stBarLblOnOff.Text = GetStrings(159 + gintLanguage)
        'Verifica a paridade que o usuário especificou na janela de configuração
        If StrComp(gstrParidade, gcstPar, CompareMethod.Text) = 0 Then
            ' The parity name chosen in configuration becomes the port string passed to
            ' MCO_AjustaPorta: even or odd when it matches gcstPar or gcstImpar by
            ' case-insensitive text compare, otherwise no parity; data bits and stop bits are
            ' always 8 and 1.
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, gcstImpar, CompareMethod.Text) = 0 Then
            gstrConfigPorta = "O,8,1"

        Else
            gstrConfigPorta = "N,8,1"
        End If
        'Referencia 28/07/08
        ' INCLUIDO 19/02/08
        Dim msgErro_ChecarPta_Open As Boolean = False
        Dim msgErro_ChecarPta_msg As String = Nothing
        ' MCO_SubChecaPortaCom reports a problem through its two ByRef arguments; when the flag
        ' comes back True the message is shown and the polling flag is released before leaving.
        MCO_SubChecaPortaCom(msgErro_ChecarPta_Open, msgErro_ChecarPta_msg)
        If msgErro_ChecarPta_Open = True Then
            MsgBox(msgErro_ChecarPta_msg, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, ErrorHandler)
            Application.UseWaitCursor = False 'Volta o Cursor para o modo seta
            gblnIsCommPolling.IsCommPoll = False
            Exit Function
        End If

        ' Connection types below 2 use the serial port and can abort on a bad port number; type 2
        ' connects over Ethernet with no failure check here; any other value opens nothing at this
        ' point.
        If gbytTipoConexao < 2 Then
            Call MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, Val(gstrNumPortaCom))
            If gblnErrorPortNumber Then
                gblnIsCommPolling.IsCommPoll = False
                Exit Function
            End If
        ElseIf gbytTipoConexao = 2 Then
            sub_ConnectEneth()
        End If

        'INCLUIDO 20/02/08
        'Mostra a barra inferior de progresso
        Application.UseWaitCursor = True 'Deixa o Cursor em no modo de espera
        ' DoEvents lets the wait cursor take effect before the progress form opens.
        Application.DoEvents()
        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        frmMain.sbStatusBar_Panel3.Visible = True

        intCount = 0
        strselect = ""
        ' Sub_GetIDandNomeEqui fills the device type and the table-name prefix by reference; every
        ' query and table copy below is built from this prefix.
        Sub_GetIDandNomeEqui(Type_Equip, strselect)
        bytNumByteLinByte1 = 0
        bytNumByteLinByte2 = 0
        MajorVersion = 0
        MinorVersion = 0
        PatchVersion = 0
        ' The device type decides which rows of the register table take part. For types 1, 5, 6
        ' and 2 the firmware version is compared as major, minor, patch, so 2.8.7 fails the 2.8.8
        ' test (major 2, minor 8, patch 7 below 8) and the MODR rows are deleted from the working
        ' table itself, not just skipped for this read. Type 26 always loses its BURNOUT rows.
        ' Mostrar and Pertence are compared with -1, the value a true Yes/No field holds in an
        ' Access database.
        Select Case Type_Equip
            Case 1, 5, 6
                FunGetFirmwareVersion(MajorVersion, MinorVersion, PatchVersion)
                If MajorVersion > 2 Or (MajorVersion = 2 And MinorVersion > 8) Or (MajorVersion = 2 And MinorVersion = 8 And PatchVersion >= 8) Then
                Else
                    gdbTrab.Execute("DELETE * FROM [" & strselect & "_Modbus] WHERE Mnemonico = 'MODR'; ")
                End If
                strUploadData = "SELECT * FROM [" & strselect & "_Modbus] ; "
            Case 2
                FunGetFirmwareVersion(MajorVersion, MinorVersion, PatchVersion)
                If MajorVersion > 2 Or (MajorVersion = 2 And MinorVersion > 6) Or (MajorVersion = 2 And MinorVersion = 6 And PatchVersion >= 3) Then
                Else
                    gdbTrab.Execute("DELETE * FROM [" & strselect & "_Modbus] WHERE Mnemonico = 'BURNOUT'; ")
                End If
                strUploadData = "SELECT * FROM [" & strselect & "_Modbus] ; "
            Case 26
                gdbTrab.Execute("DELETE * FROM [" & strselect & "_Modbus] WHERE Mnemonico = 'BURNOUT'; ")
                strUploadData = "SELECT * FROM [" & strselect & "_Modbus] ; "
            Case 4
                strUploadData = "SELECT * FROM [" & strselect & "_Modbus] WHERE Mostrar = -1 ; "
            Case 10
                strUploadData = "SELECT * FROM [" & strselect & "_Modbus] ; "
            Case 11
                strUploadData = "SELECT * FROM [" & strselect & "_Modbus] ; "
            Case 12, 13, 14, 15
                strUploadData = "SELECT * FROM [" & strselect & "_Modbus] ; "
            Case 19, 34
                strUploadData = "SELECT * FROM [" & strselect & "_Modbus] WHERE Pertence = -1; "
            Case 22, 40
                strUploadData = "SELECT * FROM [" & strselect & "_Modbus] WHERE Pertence = -1; "
            Case 24, 25
                strUploadData = "SELECT * FROM [" & strselect & "_Modbus] WHERE Pertence = -1; "
            Case 27
                strUploadData = "SELECT * FROM [" & strselect & "_Modbus] WHERE Pertence = -1; "
            Case 30
                strUploadData = "SELECT * FROM [" & strselect & "_Modbus] WHERE Pertence = -1; "
            Case 31
                strUploadData = "SELECT * FROM [" & strselect & "_Modbus] WHERE Pertence = -1; "
            Case 36 To 39, 41, 42
                strUploadData = "SELECT * FROM [" & strselect & "_Modbus] WHERE Pertence = -1; "
            ' Unsupported device types (3 among them) stop here, before any register is read.
            Case Else
                ' A device type has to appear in this Select, in the offset-range Select inside
                ' the reply handler and in the per-type update Select after the loop, or its
                ' registers are not read or not post-processed.
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                gblnIsCommPolling.IsCommPoll = False
                Application.UseWaitCursor = False 'Volta o Cursor para o modo seta
                Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                Exit Function
        End Select
        ' The number of selected rows sets how many registers are requested, one register per row.
        rsUpload = gdbTrab.OpenRecordset(strUploadData, RecordsetTypeEnum.dbOpenDynaset)
        If rsUpload.EOF = False Then


            rsUpload.MoveFirst()
            ' A DAO dynaset reports its full RecordCount only after moving to the last record,
            ' hence MoveLast before reading the count; with no rows the count stays at its default
            ' of 0.
            rsUpload.MoveLast(0)
            intNumByte = rsUpload.RecordCount

        End If
        If rsUpload.EOF = False Then rsUpload.MoveFirst()
        rsUpload.Close()

        strCommand = vbNullString
        ' The map is split into blocks of gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13
        ' registers; for example 120 rows with a block size of 50 give 120 \ 50 + 1 = 3 parts and
        ' a last block of 120 Mod 50 = 20 registers.
        intPartProgNumber = (intNumByte \ gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) + 1
        intPartProg = intNumByte Mod gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13
        'sub_SettingPartProg (Quantidade de partes do memmap, Numero de Comando -1), para poder ter a barra de progresso na primeira parte do mapa
        Call sub_SettingPartProg(2, intPartProgNumber)

        ' FIM INCLUIDO 19/02/08
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = intPartProgNumber
        frmPrgBar.lblStatus.Text = GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C5 + gintLanguage)
        'Faz a ultima msg n importa a quantidade de msg ja feita
        If intPartProg = 0 And intPartProgNumber <> 1 Then
            ' When the row count is an exact multiple, the +1 above created an empty part, so it
            ' is dropped and the last block becomes full: 100 rows with blocks of 50 give 3 parts
            ' and remainder 0, corrected here to 2 parts of 50. With zero rows the single part
            ' stays and asks for 0 registers.
            intPartProgNumber -= 1
            intPartProg = gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13
        End If

        ' Each pass reads one block; the loop only moves to the next block after the current one
        ' is stored, otherwise the function exits.
        For intCount = 1 To intPartProgNumber
            If intCount <= intPartProgNumber - 1 Then
                ' Blocks before the last ask for a full block starting at register (intCount - 1)
                ' times the block size, split into a high and low part by gcstOLWUC401_Meter. The
                ' command is device address, function code 3 (Modbus read holding registers),
                ' start address high and low, then the register count with its high part always 0.
                intAdd_MSB = ((intCount - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) \ gcstOLWUC401_Meter
                intAdd_LSB = ((intCount - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) Mod gcstOLWUC401_Meter
                intNumBytesPack_MSB = 0
                intNumBytesPack_LSB = gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13
                strCommand = Chr(gbytID) & Chr(3) & Chr(intAdd_MSB) & Chr(intAdd_LSB) & Chr(intNumBytesPack_MSB) & Chr(intNumBytesPack_LSB)
            Else
                If intPartProgNumber = 1 And intPartProg <> 0 Then
                    intAdd_MSB = ((intCount - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) \ gcstOLWUC401_Meter
                    intAdd_LSB = ((intCount - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) Mod gcstOLWUC401_Meter
                Else
                    intAdd_MSB = ((intCount - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) \ gcstOLWUC401_Meter
                    intAdd_LSB = ((intCount - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) Mod gcstOLWUC401_Meter
                End If

                intNumBytesPack_MSB = 0
                ' The last block asks for the remainder computed above, or for a full block after
                ' the exact-multiple correction.
                intNumBytesPack_LSB = intPartProg
                strCommand = Chr(gbytID) & Chr(3) & Chr(intAdd_MSB) & Chr(intAdd_LSB) & Chr(intNumBytesPack_MSB) & Chr(intNumBytesPack_LSB)

            End If
            intNumGetReadDone = intNumBytesPack_MSB * gcstOLWUC401_Meter + intNumBytesPack_LSB
            Dim intModbus_NumByte As System.Int16
            ' Expected reply length is address, function code and byte count (3 bytes), two data
            ' bytes per register, and a 2-byte CRC; 20 registers give 20 * 2 + 5 = 45 bytes.
            intModbus_NumByte = (intNumGetReadDone * 2) + 5


            ' intCurrentTry counts blocks sent, not retries, and drives both progress displays.
            intCurrentTry = intCurrentTry + 1
            Call sub_UpdatePrgBar(intCurrentTry, False)
            frmMain.sbStatusBar_Panel3.Value = intCurrentTry
            'Solucão experimental
            For intNumRetrans = 1 To gbytNumRetrans + 1
                strResposta = vbNullString
                Call sub_RxTxImg(False)
                ' When MCO_FunboolEnvRecDado returns False the upload stops right away without
                ' calling MCO_FunBool_AbrirConexao, unlike the reply-error exits further down.
                If MCO_FunboolEnvRecDado(intNumRetrans, strCommand, strResposta, intModbus_NumByte, False, (gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13)) = False Then

                    MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C15 + gintLanguage), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, GetStrings(gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C16 + gintLanguage))
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    gblnIsCommPolling.IsCommPoll = False
                    Application.UseWaitCursor = False 'Volta o Cursor para o modo seta
                    Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                    Exit Function

                End If
                'Para evitar que o sistema fique sem reposta da tela
                If gbytTipoConexao < 2 Then Call System.Windows.Forms.Application.DoEvents()
                'fim
                Call MCO_Sub_GeraCRC_TCP_Com(strResposta)

                ' Replies of two bytes or fewer skip all checks and fall through to the retry test
                ' at the end of this attempt.
                If Len(strResposta) > 2 Then
                    If (MCO_funbool_ComparaCRC(strResposta)) Then
                        ' Byte 2 is the function code; a value equal to
                        ' gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C12 marks an error reply whose
                        ' third byte is shown as the error code, and any other value is treated as
                        ' data.
                        If Asc(Mid(strResposta, 2, 1)) <> gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C12 Then
                            ' The block's first register offset; byte 3 of the reply is the data
                            ' byte count, and the data string then keeps only those bytes,
                            ' dropping the header and the CRC.
                            bytNumByteLinByte1 = ((intCount - 1) * gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13)
                            bytNumByteLinByte2 = Asc(Mid(strResposta, 3, 1))
                            strResposta = Mid(strResposta, 4, bytNumByteLinByte2)
                            ' Last register offset covered by this reply: for the second block of
                            ' 50 with 40 data bytes, 50 + 40 / 2 - 1 = 69, so rows with Offset 50
                            ' to 69 are updated. The division is floating point and the result is
                            ' stored as an integer, which only matters for an odd byte count.
                            bytNumTotByteLin = (bytNumByteLinByte1 + (bytNumByteLinByte2 / 2) - 1)
                            ' Only type 4 keeps a row filter in the range query; for the others
                            ' the offset range alone picks the rows, so rows must match the data
                            ' bytes one to one in Offset order.
                            Select Case Type_Equip
                                Case 1, 5, 6
                                    strUploadData = "SELECT * FROM [" & strselect & "_Modbus] WHERE Offset >= " & bytNumByteLinByte1 & " AND Offset <= " & bytNumTotByteLin & " ORDER BY Offset ASC ;"
                                Case 2, 26
                                    strUploadData = "SELECT * FROM [" & strselect & "_Modbus] WHERE Offset >= " & bytNumByteLinByte1 & " AND Offset <= " & bytNumTotByteLin & " ORDER BY Offset ASC ;"
                                Case 4
                                    strUploadData = "SELECT * FROM " & strselect & "_Modbus WHERE Offset >= " & bytNumByteLinByte1 & " AND Offset <= " & bytNumTotByteLin & " AND Mostrar = -1 ORDER BY Offset ASC ;"
                                Case 10
                                    strUploadData = "SELECT * FROM [" & strselect & "_Modbus] WHERE Offset >= " & bytNumByteLinByte1 & " AND Offset <= " & bytNumTotByteLin & " ORDER BY Offset ASC ;"
                                Case 11
                                    strUploadData = "SELECT * FROM [" & strselect & "_Modbus] WHERE Offset >= " & bytNumByteLinByte1 & " AND Offset <= " & bytNumTotByteLin & " ORDER BY Offset ASC ;"
                                Case 12, 13, 14, 15
                                    strUploadData = "SELECT * FROM [" & strselect & "_Modbus] WHERE Offset >= " & bytNumByteLinByte1 & " AND Offset <= " & bytNumTotByteLin & " ORDER BY Offset ASC ;"
                                Case 19, 34
                                    strUploadData = "SELECT * FROM [" & strselect & "_Modbus] WHERE Offset >= " & bytNumByteLinByte1 & " AND Offset <= " & bytNumTotByteLin & " ORDER BY Offset ASC ;"
                                Case 22, 40
                                    strUploadData = "SELECT * FROM [" & strselect & "_Modbus] WHERE Offset >= " & bytNumByteLinByte1 & " AND Offset <= " & bytNumTotByteLin & " ORDER BY Offset ASC ;"
                                Case 24, 25
                                    strUploadData = "SELECT * FROM [" & strselect & "_Modbus] WHERE Offset >= " & bytNumByteLinByte1 & " AND Offset <= " & bytNumTotByteLin & " ORDER BY Offset ASC ;"
                                Case 27
                                    strUploadData = "SELECT * FROM [" & strselect & "_Modbus] WHERE Offset >= " & bytNumByteLinByte1 & " AND Offset <= " & bytNumTotByteLin & " ORDER BY Offset ASC ;"
                                Case 30
                                    strUploadData = "SELECT * FROM [" & strselect & "_Modbus] WHERE Offset >= " & bytNumByteLinByte1 & " AND Offset <= " & bytNumTotByteLin & " ORDER BY Offset ASC ;"
                                Case 31
                                    strUploadData = "SELECT * FROM [" & strselect & "_Modbus] WHERE Offset >= " & bytNumByteLinByte1 & " AND Offset <= " & bytNumTotByteLin & " ORDER BY Offset ASC ;"

                                Case 36 To 39, 41, 42 'sonda a ser implementada
                                    strUploadData = "SELECT * FROM [" & strselect & "_Modbus] WHERE Offset >= " & bytNumByteLinByte1 & " AND Offset <= " & bytNumTotByteLin & " ORDER BY Offset ASC ;"
                            End Select
                            rsUpload = gdbTrab.OpenRecordset(strUploadData, RecordsetTypeEnum.dbOpenDynaset)
                            If rsUpload.EOF = False Then
                                ' bytNumByteLin is the 1-based position in the data string and
                                ' advances by two per row, so the ORDER BY Offset row order has to
                                ' match the register order in the reply.
                                bytNumByteLin = 1
                                Do While rsUpload.EOF = False
                                    rsUpload.Edit()
                                    ' Some types keep one named register aside for the update step
                                    ' after the loop: PDCI and PDCO for
                                    ' gcstAsyncOLSendUploadWUI211, PDMA (stored in bytPDCO) for
                                    ' 19, one span constant and 36 to 42 except 40, ENGDP or PD0
                                    ' for several others, PD01 otherwise. These variables keep
                                    ' their value across blocks until the update routines read
                                    ' them.
                                    If Type_Equip = gcstAsyncOLSendUploadWUI211 Then
                                        If StrComp(rsUpload.Fields("Mnemonico").Value, "PDCI", CompareMethod.Text) = 0 Then
                                            bytPDCI = (Asc(Mid(strResposta, bytNumByteLin, 1)) * gcstOLWUC401_Meter) + Asc(Mid(strResposta, bytNumByteLin + 1, 1))
                                        End If
                                        If StrComp(rsUpload.Fields("Mnemonico").Value, "PDCO", CompareMethod.Text) = 0 Then
                                            bytPDCO = (Asc(Mid(strResposta, bytNumByteLin, 1)) * gcstOLWUC401_Meter) + Asc(Mid(strResposta, bytNumByteLin + 1, 1))
                                        End If
                                    ElseIf Type_Equip = 19 Or Type_Equip = gcstAsyncOLSendCalibWUI211SpanSAnaTensao Or (Type_Equip >= 36 And Type_Equip <= 42 And Type_Equip <> 40) Then
                                        If StrComp(rsUpload.Fields("Mnemonico").Value, "PDMA", CompareMethod.Text) = 0 Then
                                            bytPDCO = (Asc(Mid(strResposta, bytNumByteLin, 1)) * gcstOLWUC401_Meter) + Asc(Mid(strResposta, bytNumByteLin + 1, 1))
                                        End If

                                    ElseIf Type_Equip = gcstAsyncOLSendCalibWUI211Span88mV Or Type_Equip = gcstAsyncOLSendCalibWUI211ZeroPT100_350mV Or Type_Equip = gcstAsyncOLSendCmdCalibrarZeroSAna Then
                                        If StrComp(rsUpload.Fields("Mnemonico").Value, "ENGDP", CompareMethod.Text) = 0 Then
                                            bytPD01 = (Asc(Mid(strResposta, bytNumByteLin, 1)) * gcstOLWUC401_Meter) + Asc(Mid(strResposta, bytNumByteLin + 1, 1))
                                        End If

                                    ElseIf Type_Equip = 30 Then
                                        If StrComp(rsUpload.Fields("Mnemonico").Value, "ENGDP", CompareMethod.Text) = 0 Then
                                            bytPD01 = (Asc(Mid(strResposta, bytNumByteLin, 1)) * gcstOLWUC401_Meter) + Asc(Mid(strResposta, bytNumByteLin + 1, 1))
                                        End If
                                    ElseIf Type_Equip = gcstAsyncOLSendCalibWUI211SpanCorrente_20mA Then
                                        If StrComp(rsUpload.Fields("Mnemonico").Value, "PD0", CompareMethod.Text) = 0 Then
                                            bytPD01 = (Asc(Mid(strResposta, bytNumByteLin, 1)) * gcstOLWUC401_Meter) + Asc(Mid(strResposta, bytNumByteLin + 1, 1))
                                        End If
                                    ElseIf Type_Equip = gcstAsyncOLSendCalibWUI211Span44mV Or Type_Equip = 25 Then
                                        If StrComp(rsUpload.Fields("Mnemonico").Value, "ENGDP", CompareMethod.Text) = 0 Then
                                            bytPD01 = (Asc(Mid(strResposta, bytNumByteLin, 1)) * gcstOLWUC401_Meter) + Asc(Mid(strResposta, bytNumByteLin + 1, 1))
                                        End If
                                    Else
                                        If StrComp(rsUpload.Fields("Mnemonico").Value, "PD01", CompareMethod.Text) = 0 Then
                                            bytPD01 = (Asc(Mid(strResposta, bytNumByteLin, 1)) * gcstOLWUC401_Meter) + Asc(Mid(strResposta, bytNumByteLin + 1, 1))
                                        End If
                                    End If
                                    ' Every row gets the big-endian value of its two bytes, high
                                    ' byte times gcstOLWUC401_Meter plus low byte; a row with no
                                    ' bytes left makes Asc fail and sends control to the error
                                    ' handler.
                                    bytPDCA = (Asc(Mid(strResposta, bytNumByteLin, 1)) * gcstOLWUC401_Meter) + Asc(Mid(strResposta, bytNumByteLin + 1, 1))
                                    rsUpload.Fields("Valor").Value = bytPDCA
                                    bytNumByteLin = bytNumByteLin + 2
                                    rsUpload.Update(, 0)
                                    rsUpload.MoveNext()
                                Loop
                            End If
                            rsUpload.Close()
                            ' Exit For leaves the retry loop once the block is stored, moving on
                            ' to the next block.
                            Exit For
                        Else
                            ' An error reply cancels the upload and closes the link through
                            ' MCO_FunBool_AbrirConexao(False, False).
                            If Asc(Mid(strResposta, 2, 1)) = gcstAsyncOLSendCalibWUI211ZeroPT100_Linha_C12 Then
                                MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C1 + gintLanguage) & " " _
                                & Asc(Mid(strResposta, 3, 1)) _
                                & vbLf & vbCr & "Upload de configuração cancelado!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)

                                'Cancela o upload por algum motivo, Ex.: no rtm foi setando ModR
                                frmPrgBar.Close()
                                Application.UseWaitCursor = False 'Volta o Cursor para o modo seta
                                Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                                frmMain.sbStatusBar_Panel3.Visible = False
                                gblnIsCommPolling.IsCommPoll = False
                                Call MCO_FunBool_AbrirConexao(False, False)
                                Exit Function
                            End If
                        End If
                    Else
                        ' A CRC mismatch is not retried: the upload is cancelled and the link
                        ' closed.
                        MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C3 + gintLanguage) & vbLf & vbCr _
                        & GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C6 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
                        frmPrgBar.Close()
                        Application.UseWaitCursor = False 'Volta o Cursor para o modo seta
                        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                        frmMain.sbStatusBar_Panel3.Visible = False
                        gblnIsCommPolling.IsCommPoll = False
                        Call MCO_FunBool_AbrirConexao(False, False)
                        Exit Function
                    End If
                End If
                ' Reaching this test on the final attempt means no usable reply arrived for this
                ' block, so the upload gives up and closes the link.
                If intNumRetrans > gbytNumRetrans Then
                    MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C12 + gintLanguage) & vbLf & vbCr _
                    & GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C6 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False 'Volta o Cursor para o modo seta
                    frmMain.sbStatusBar_Panel3.Visible = False
                    gblnIsCommPolling.IsCommPoll = False
                    Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                    Call MCO_FunBool_AbrirConexao(False, False)
                    Exit Function
                End If
            Next

        Next

        ' MCO_FunBoolUploadNomeConfigEData follows the same True-means-failure pattern as this
        ' function; on failure the link is left open and no table is copied.
        If MCO_FunBoolUploadNomeConfigEData() = True Then
            MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C7 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
            frmMain.sbStatusBar_Panel3.Visible = False
            gblnIsCommPolling.IsCommPoll = False
            frmPrgBar.Close()
            Application.UseWaitCursor = False 'Volta o Cursor para o modo seta
            Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
            Exit Function
        End If
        ' ModSub_CopiaTabela copies the prefix_Config table into prefix_Config_Atual inside the
        ' working database before the per-type routines run.
        Call ModSub_CopiaTabela(strselect & "_Config", gdbTrab, gdbTrab, gstrAppPathDB, "Trab.mdb", strselect & "_Config_Atual")
        ' Each device family gets its own post-processing, some with the register value captured
        ' in the loop. A failure only shows a message and hides the status panel; the function
        ' still records the upload and returns False. Type 10 has no routine here.
        Select Case Type_Equip
            Case 1, 5, 6
                If Not Mod_Funbool_UpdateUpload() Then
                    MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C7 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
                    frmMain.sbStatusBar_Panel3.Visible = False
                End If
            Case 2, 26
                If Not Mod_Funbool_UpdateUploadWUC711() Then
                    MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C7 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
                    frmMain.sbStatusBar_Panel3.Visible = False
                End If
            Case 4
                If Not Mod_Funbool_UpdateUploadWMP511() Then
                    MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C7 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
                    frmMain.sbStatusBar_Panel3.Visible = False
                End If
            Case 11
                If Not Mod_Funbool_UpdateUploadWMB101(bytPDCI, bytPDCO) Then
                    MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C7 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
                    frmMain.sbStatusBar_Panel3.Visible = False
                End If
            Case 12, 13, 14, 15
                If Not Mod_WUC401.Mod_Funbool_UpdateUploadWUC401(bytPD01, strselect) Then
                    MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C7 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
                    frmMain.sbStatusBar_Panel3.Visible = False
                End If
            Case 19, 34
                If Not Mod_WBT306.Mod_Funbool_UpdateUploadWBT306(bytPDCO, strselect) Then
                    MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C7 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
                    frmMain.sbStatusBar_Panel3.Visible = False
                End If
            Case 22, 40
                If Not Mod_WUI101.Mod_Funbool_UpdateUploadWUI101(bytPD01) Then
                    MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C7 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
                    frmMain.sbStatusBar_Panel3.Visible = False
                End If
            Case 24, 25
                If Not Mod_WUC211.Mod_Funbool_UpdateUploadWUC211(bytPD01) Then
                    MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C7 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
                    frmMain.sbStatusBar_Panel3.Visible = False
                End If
            Case 30
                If Not Mod_WCC201.Mod_Funbool_UpdateUploadWCC201(bytPD01) Then
                    MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C7 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
                    frmMain.sbStatusBar_Panel3.Visible = False
                End If
            Case 31
                If Not Mod_WTC211.Mod_Funbool_UpdateUploadWTC211(bytPD01) Then
                    MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C7 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
                    frmMain.sbStatusBar_Panel3.Visible = False
                End If
            Case 36 To 39, 41, 42

                If Not Mod_WMT305.Mod_Funbool_UpdateUploadWMT305(bytPDCO, strselect) Then
                    MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C7 + gintLanguage), MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
                    frmMain.sbStatusBar_Panel3.Visible = False
                End If

        End Select
        ' gintFlagControl is set to 1 after every upload that reaches this point, whether or not
        ' the per-type routine succeeded.
        gintFlagControl = 1
        Dim rs_Details As Recordset
        ' One row per completed upload is appended to the Information table with the application's
        ' version parts and the current time.
        rs_Details = gdbTrab.OpenRecordset("Information", RecordsetTypeEnum.dbOpenDynaset)
        With rs_Details
            .AddNew()
            .Fields("VersionMajor").Value = My.Application.Info.Version.Major
            .Fields("VersionMinor").Value = My.Application.Info.Version.Minor
            .Fields("VersionBuild").Value = My.Application.Info.Version.Build
            .Fields("Revision").Value = My.Application.Info.Version.Revision
            .Fields("Data").Value = Now
            .Update()
            .Close()
        End With


        ' Success path: status shows Online, the UI and the flag are reset, and the result becomes
        ' False.
        frmMain.stBarLblOnOff.Text = "Online"
        frmPrgBar.Close()
        Application.UseWaitCursor = False 'Volta o Cursor para o modo seta
        frmMain.sbStatusBar_Panel3.Visible = False
        gblnIsCommPolling.IsCommPoll = False
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
        MCO_FunBoolUpload = False
        Exit Function
' Shared error exit: shows the same message as exhausted retries, marks the status Offline and
' resets the UI and the flag; the result keeps its initial True.
ModSub_Upload_Error:
        MsgBox(GetStrings(gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C12 + gintLanguage), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        frmMain.stBarLblOnOff.Text = "Offline"
        frmPrgBar.Close()
        Application.UseWaitCursor = False 'Volta o Cursor para o modo seta
        frmMain.sbStatusBar_Panel3.Visible = False
        gblnIsCommPolling.IsCommPoll = False
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
    End Function

End Module
