' Reads a device's tag name and stored date/time over a serial or Ethernet link into the working
' database, copies uploaded Modbus register values into device configuration tables, and resets or
' queries the working and constant databases. The upload function builds the port framing from the
' global parity setting and opens the link. It then sends one query with retries, checks the
' reply's CRC and device ID, and edits the first Equipamento record. Every routine works through
' the module-level DAO databases gdbTrab and gdbConst. MCO_SubCloseConfigUpl replaces gdbTrab with
' a freshly opened blank copy.
Option Compare Text
Option Explicit On



Imports MTGCComboBox
Imports System
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.ErrObject
Imports System.Environment
Imports System.IO.File
Imports DAO

Partial Module Mod_Comm

    '==========================================================================================================================================================
    'Parité
    'Parité
    '==========================================================================================================================================================
    'Sub lorsque porta de comunicação est acquise, tentative de libération, 
    'pendant une période de standby
    '==========================================================================================================================================================
    '==========================================================================================================================================================
    '==========================================================================================================================================================
    'Constante pour WMP511 SÉLECTIONNER QUAND ORDI RECOI lES DONNEES
    '==========================================================================================================================================================
    'ED UI/UO WRITE Eccrire calib span AD 
    '==========================================================================================================================================================
    '==========================================================================================================================================================
    '==========================================================================================================================================================
    'ED UI/UO WRITE Eccrire calib Span Sana
    '==========================================================================================================================================================
    'ED UI/UO WRITE lire serial 
    '==========================================================================================================================================================
    'ED UI/UO WRITE ecrire serial 
    '==========================================================================================================================================================
    '***************Constante Upload and Download wUI211******************************************
    '==========================================================================================================================================================


    Public Function MCO_FunBoolUploadNomeConfigEData() As Boolean
        ' Sends one query frame to the device and, on an accepted reply, writes the device tag and
        ' its date/time into the first Equipamento record of gdbTrab. The result is set True at
        ' the start and stays True on every early exit: port error, failed send, rejection byte,
        ' or retries used up. It becomes False only when the retry loop ends, whether by a
        ' processed reply, an ID mismatch, or running through every attempt with replies of two
        ' bytes or fewer.
        On Error GoTo Trata_Erro
        Dim bytID As Byte
        Dim bytNomeLeng As Byte
        Dim strMensagemRx As String
        Dim i As Integer
        Dim strMensagemTx As String
        Dim strBaudRate As String
        Dim lngIDBaudRate As Integer

        Dim lngIDDevice As Integer
        Dim strNomeDevice As String
        Dim lngPartProg As Integer
        Dim rsTrab As DAO.Recordset
        Dim rsConst As DAO.Recordset

        lngPartProg = 0
        MCO_FunBoolUploadNomeConfigEData = True

        frmMain.stBarLblOnOff.Text = "Online"

        '**************************************************************
        'Configuration du port de communication 
        '**************************************************************
        If StrComp(gstrParidade, gcstPar, CompareMethod.Text) = 0 Then
            ' Even parity gives E,8,1 and odd gives O,8,1; any other parity value falls to no
            ' parity with 8 data bits and 1 stop bit.
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, gcstImpar, CompareMethod.Text) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If


        Dim strMensagem As String
        Dim blnPortaComError As Boolean
        ' When the check reports an error the user sees its message, polling is stopped and the
        ' function returns True.
        Call MCO_SubChecaPortaCom(blnPortaComError, strMensagem)

        If blnPortaComError Then
            MsgBox(strMensagem, MsgBoxStyle.Critical)
            Application.UseWaitCursor = False
            gblnIsCommPolling.IsCommPoll = False
            Exit Function
        End If

        '**************************************************************************************


        ' ****************************** test si port est libre ****************
        If gbytTipoConexao < 2 Then

            ' Connection types below 2 open the serial port with the global baud rate, framing
            ' string and port number. Type 2 connects through sub_ConnectEneth instead, and any
            ' other type opens nothing here.
            MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, Val(gstrNumPortaCom))

            ' A bad port number stops polling and leaves the result True.
            If gblnErrorPortNumber Then
                gblnIsCommPolling.IsCommPoll = False
                Exit Function
            End If

        ElseIf gbytTipoConexao = 2 Then
            Call sub_ConnectEneth()
        End If

        ' ****************************** end test si port est libre ****************

        Application.UseWaitCursor = True
        Application.DoEvents()

        frmPrgBar.Show()
        sub_EnableImg(True)
        frmPrgBar.imgRXOff.BringToFront()
        frmMain.sbStatusBar_Panel3.Visible = True


        ' The ID read here is what the reply's ID bytes are compared with; if the read fails it
        ' stays at its default of 0.
        Call Sub_GetIDandNomeEqui(lngIDDevice, strNomeDevice)
        strMensagemTx = Nothing

        sub_SettingPartProg(2, 1)

        With frmMain.sbStatusBar_Panel3
            .Minimum = 0
            .Maximum = 1
        End With

        frmPrgBar.lblStatus.Text = GetStrings(gcstAsyncOLSendCalibWUI211ZeroPT100_C5 + gintLanguage)

        ' The query frame is the device address byte followed by the letter Q.
        strMensagemTx = Chr(gbytID) & "Q"

        sub_UpdatePrgBar(lngPartProg + 1, False)
        frmMain.sbStatusBar_Panel3.Value = lngPartProg

        ' Gives gbytNumRetrans + 1 attempts, e.g. 3 attempts when the retransmission count is 2. A
        ' reply of two bytes or fewer simply moves on to the next attempt.
        For i = 1 To gbytNumRetrans + 1
            strMensagemRx = Nothing
            sub_RxTxImg(False)

            ' A failed send or receive ends the function with True.
            If Not MCO_FunboolEnvRecDado(CByte(i), strMensagemTx, strMensagemRx, gcstAsyncOLSendWUI211CorrPT100mAC1, False, gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13) Then
                Exit Function
            End If

            ' Serial links let pending window messages run between attempts; the Ethernet link
            ' skips this.
            If gbytTipoConexao < 2 Then
                Application.DoEvents()
            End If

            MCO_Sub_GeraCRC_TCP_Com(strMensagemRx)
            If Len(strMensagemRx) > 2 Then
                If MCO_funbool_ComparaCRC(strMensagemRx) Then

                    ' Byte 2 equal to gcstAsyncOLSendCalibWMB101Span4mA ends the function with
                    ' True without touching the database.
                    If Asc(Mid(strMensagemRx, 2, 1)) = gcstAsyncOLSendCalibWMB101Span4mA Then
                        Exit Function
                    End If

                    ' Byte 4 must equal 128+64+16+8+4+2 = 222 for the reply to be processed.
                    If Asc(Mid(strMensagemRx, 4, 1)) = (2 ^ 7 + 2 ^ 6 + 2 ^ 4 + 2 ^ 3 + 2 ^ 2 + 2 ^ 1) Then
                        ' Bytes 5 and 6 form the device ID as byte5 times gcstOLWUC401_Meter plus
                        ' byte6; e.g. bytes 1 and 44 give gcstOLWUC401_Meter + 44. A mismatch
                        ' leaves the loop without writing anything, so the result becomes False.
                        If (Asc(Mid((strMensagemRx), 5, 1)) * gcstOLWUC401_Meter + Asc(Mid((strMensagemRx), 6, 1))) <> lngIDDevice Then
                            Exit For
                        End If

                        lngIDBaudRate = Asc(Mid(strMensagemRx, 3, 1))

                        ' Only the first Equipamento record is edited. An empty table skips the
                        ' edit but still closes the recordset and leaves the loop.
                        rsTrab = gdbTrab.OpenRecordset("Equipamento", RecordsetTypeEnum.dbOpenDynaset)

                        If Not rsTrab.EOF Then
                            rsTrab.Edit()

                            ' A name starting with NUL (none stored) leaves TagEquip unchanged. Else
                            ' the 32-byte field from byte 7 is taken, trailing NUL characters stripped.
                            bytNomeLeng = Asc(Mid(strMensagemRx, 7, 1))
                            If bytNomeLeng <> Nothing Then
                                strNomeDevice = Mid(strMensagemRx, 7, 32)
                                strNomeDevice = strNomeDevice.TrimEnd(Chr(0))
                                gstrArquivoConfigAtual = strNomeDevice
                                rsTrab.Fields("TagEquip").Value = gstrArquivoConfigAtual
                            End If


                            '----------------------------IN DATAINICIAL -> CHANGED FOR DATEDWL------------------------------------------
                            Dim strYear As String
                            Dim strMonth As String
                            Dim strDay As String
                            Dim strHour As String
                            Dim strMinute As String
                            Dim strSecond As String


                            ' Each date and time part is a single byte at a fixed offset in the
                            ' reply; the minute sits at byte 43.
                            strYear = Asc(Mid(strMensagemRx, gcstAsyncOLSendCmdWUI211ResetRele2, 1))
                            strMonth = Asc(Mid(strMensagemRx, gcstAsyncOLSendCmdCalibrarZeroSAna, 1))
                            strDay = Asc(Mid(strMensagemRx, gcstAsyncOLSendCmdCalibrarSpanSAna, 1))
                            strHour = Asc(Mid(strMensagemRx, gcstAsyncOLSendCmdCalibrarLerSerial, 1))
                            strMinute = Asc(Mid(strMensagemRx, 43, 1))
                            strSecond = Asc(Mid(strMensagemRx, gcstAsyncOLSendWUI211CorrPT100mAC1, 1))


                            ' All six bytes zero leaves DataDwl and DataInicial with their current
                            ' values.
                            If strYear = 0 And strMonth = 0 And strDay = 0 And strHour = 0 And strMinute = 0 And strSecond = 0 Then

                            Else


                                ' Values at or above
                                ' gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C3 are placed in the
                                ' 1900s; lower values are offset by gcstReconnectWaitTime instead.
                                If strYear >= gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C3 Then
                                    strYear = strYear + 1900
                                Else
                                    strYear = strYear + gcstReconnectWaitTime
                                End If

                                Dim dateDATE As Date
                                ' The DateSerial and TimeSerial results are joined as text and
                                ' converted back to Date, so the conversion follows the current
                                ' culture's date format.
                                dateDATE = (DateSerial(strYear, strMonth, strDay) & " " & TimeSerial(strHour, strMinute, strSecond))

                                Strings.Format(dateDATE, "d/mm/yy HH:mm:ss")

                                If IsDate(dateDATE) Then
                                    rsTrab.Fields("DataDwl").Value = dateDATE
                                    rsTrab.Fields("DataInicial").Value = dateDATE
                                Else
                                    rsTrab.Fields("DataDwl").Value = Now
                                    rsTrab.Fields("DataInicial").Value = Now
                                End If

                            End If
                            '---------------------------FROM CHANGES---------------------------------------------

                            rsTrab.Update()
                        End If

                        rsTrab.Close()

                        Exit For
                    ElseIf Asc(Mid(strMensagemRx, 2, 1)) = gcstAsyncOLSendCalibWMB101Span4mA Then
                        Exit Function
                    End If

                End If
                ' Reached when a reply longer than two bytes was not accepted; on the last attempt
                ' this ends the function with True.
                If i > gbytNumRetrans Then
                    Exit Function
                End If
            End If

        Next

        ' Reached after Exit For, or after every attempt returned a reply of two bytes or fewer.
        MCO_FunBoolUploadNomeConfigEData = False

        Exit Function

Trata_Erro:

        ' Closes the equipment recordset if it was opened before the error.
        If Not rsTrab Is Nothing Then rsTrab.Close()

        ' Only error number gcstAsyncOLSendCmdCalibrarSpanAD asks the user. Answering Yes returns
        ' False, while No or any other error leaves the result True.
        If Err.Number = gcstAsyncOLSendCmdCalibrarSpanAD Then
            If MsgBox("Data e hora da configuração possui caracteres inválidos. Deseja contunuar? ", MsgBoxStyle.Critical + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                MCO_FunBoolUploadNomeConfigEData = False

                Exit Function

            End If
        End If

    End Function

    ''' <summary>
    ''' Copies each WMP511_Modbus row's Valor into the WMP511_Config row with the same Modbus_End,
    ''' editing only the first match and skipping rows with none. Returns True, or False on any DAO
    ''' error; rows already updated before the error keep their new values. An empty source table
    ''' returns True with nothing changed.
    ''' </summary>
    Public Function Mod_Funbool_UpdateUploadWMP511() As Boolean
        Dim rs1, rs2 As DAO.Recordset

        On Error GoTo Handler

        Mod_Funbool_UpdateUploadWMP511 = True

        rs1 = gdbTrab.OpenRecordset("WMP511_Modbus", RecordsetTypeEnum.dbOpenDynaset)
        If rs1.EOF = False Then
            Do
                If rs1.EOF Then Exit Do

                ' The Modbus_End value is placed into the SQL unquoted, so the comparison works as
                ' a numeric one.
                rs2 = gdbTrab.OpenRecordset("SELECT * FROM " & "WMP511_Config" & " WHERE " & "Modbus_End" & " = " & CStr(rs1.Fields("Modbus_End").Value) & ";", RecordsetTypeEnum.dbOpenDynaset)

                If Not rs2.EOF Then
                    rs2.Edit()
                    rs2.Fields("Valor").Value = rs1.Fields("Valor").Value
                    rs2.Update()
                End If
                rs2.Close()
                rs2 = Nothing

                rs1.MoveNext()
            Loop
        End If
        rs1.Close()

        Exit Function

Handler:

        If Not rs2 Is Nothing Then rs2.Close()
        If Not rs1 Is Nothing Then rs1.Close()
        Mod_Funbool_UpdateUploadWMP511 = False
        Exit Function

    End Function

    ''' <summary>
    ''' Performs the same row-by-row copy for the WMB101 tables, then turns each copied raw 16-bit
    ''' register into a signed, scaled value. pintPDCO gives the decimal places for IHCO and ILCO,
    ''' and pintPDCI for every other mnemonic.
    ''' </summary>
    Public Function Mod_Funbool_UpdateUploadWMB101(ByVal pintPDCI As Integer, ByVal pintPDCO As Integer) As Boolean
        Dim rs1, rs2 As DAO.Recordset
        Dim intPD As Integer = 0

        On Error GoTo Handler

        Mod_Funbool_UpdateUploadWMB101 = True

        rs1 = gdbTrab.OpenRecordset("WMB101_Modbus", RecordsetTypeEnum.dbOpenDynaset)

        If rs1.EOF = False Then
            Do
                If rs1.EOF Then Exit Do

                rs2 = gdbTrab.OpenRecordset("SELECT * FROM " & "WMB101_Config" & " WHERE " & "Modbus_End" & " = " & CStr(rs1.Fields("Modbus_End").Value) & ";", RecordsetTypeEnum.dbOpenDynaset)

                If Not rs2.EOF Then
                    rs2.Edit()

                    If rs1.Fields("Mnemonico").Value = "SPA" Or rs1.Fields("Mnemonico").Value = "HIS" Then
                        ' SPA and HIS are first divided by gcstAsyncOLSendSPLocal_WMP511, and the
                        ' sign and scaling steps below then act on that result.
                        rs2.Fields("Valor").Value = rs1.Fields("Valor").Value / gcstAsyncOLSendSPLocal_WMP511
                    Else
                        rs2.Fields("Valor").Value = rs1.Fields("Valor").Value
                    End If

                    If rs1.Fields("Mnemonico").Value = "IHCO" Or rs1.Fields("Mnemonico").Value = "ILCO" Then
                        intPD = pintPDCO
                    Else
                        intPD = pintPDCI
                    End If

                    ' With Tempontodecimal set, values below 32767 are divided by 10 to the power
                    ' intPD; others, including 32767 itself, take the negative branch. E.g. 65526
                    ' with intPD 1 gives -(65536-65526)/10 = -1, and the stored value becomes
                    ' gcstOLMonitAllWMT305 - 1. An intPD outside 0 to 3 leaves the copied value
                    ' unscaled.
                    If CBool(rs2.Fields("Tempontodecimal").Value) Then
                        Select Case intPD
                            Case 0
                                If rs2.Fields("Valor").Value < 2 ^ 15 - 1 Then
                                    rs2.Fields("Valor").Value = rs2.Fields("Valor").Value / 1
                                Else
                                    rs2.Fields("Valor").Value = -1 * ((2 ^ 16 - rs2.Fields("Valor").Value) / 1)
                                    rs2.Fields("Valor").Value = gcstOLMonitAllWMT305 - (rs2.Fields("Valor").Value * -1)
                                End If
                            Case 1
                                If rs2.Fields("Valor").Value < 2 ^ 15 - 1 Then
                                    rs2.Fields("Valor").Value = rs2.Fields("Valor").Value / 10
                                Else
                                    rs2.Fields("Valor").Value = -1 * ((2 ^ 16 - rs2.Fields("Valor").Value) / 10)
                                    rs2.Fields("Valor").Value = gcstOLMonitAllWMT305 - (rs2.Fields("Valor").Value * -1)
                                End If
                            Case 2
                                If rs2.Fields("Valor").Value < 2 ^ 15 - 1 Then
                                    rs2.Fields("Valor").Value = rs2.Fields("Valor").Value / 100
                                Else
                                    rs2.Fields("Valor").Value = -1 * ((2 ^ 16 - rs2.Fields("Valor").Value) / 100)
                                    rs2.Fields("Valor").Value = gcstOLMonitAllWMT305 - (rs2.Fields("Valor").Value * -1)
                                End If
                            Case 3
                                If rs2.Fields("Valor").Value < 2 ^ 15 - 1 Then
                                    rs2.Fields("Valor").Value = rs2.Fields("Valor").Value / 1000
                                Else
                                    rs2.Fields("Valor").Value = -1 * ((2 ^ 16 - rs2.Fields("Valor").Value) / 1000)
                                    rs2.Fields("Valor").Value = gcstOLMonitAllWMT305 - (rs2.Fields("Valor").Value * -1)
                                End If
                        End Select
                    Else
                        ' Without decimal places the same sign handling runs with no division,
                        ' e.g. 65535 becomes gcstOLMonitAllWMT305 - 1.
                        If rs2.Fields("Valor").Value < 2 ^ 15 - 1 Then
                            rs2.Fields("Valor").Value = rs2.Fields("Valor").Value / 1
                        Else
                            rs2.Fields("Valor").Value = -1 * (2 ^ 16 - rs2.Fields("Valor").Value)
                            rs2.Fields("Valor").Value = gcstOLMonitAllWMT305 - (rs2.Fields("Valor").Value * -1)
                        End If
                    End If

                    rs2.Update()
                End If
                rs2.Close()
                rs2 = Nothing

                rs1.MoveNext()
            Loop
        End If

        rs1.Close()

        Exit Function

Handler:

        If Not rs2 Is Nothing Then rs2.Close()
        If Not rs1 Is Nothing Then rs1.Close()
        Mod_Funbool_UpdateUploadWMB101 = False

        Exit Function

    End Function

    ''' <summary>
    ''' Discards the working database by deleting Trab.mdb and compacting the blank Branco.mdb into
    ''' its place. It then reopens the file as gdbTrab and resets the main window to its no-file
    ''' state.
    ''' </summary>
    Public Sub MCO_SubCloseConfigUpl()

        Dim strRes As String = Dir(gstrAppPathDB & "Trab.mdb", FileAttribute.Normal)

        ' The database is closed first so that Kill can delete its file.
        gdbTrab.Close()

        If StrComp(strRes, "Trab.mdb", CompareMethod.Text) = 0 Then
            Kill(gstrAppPathDB & "Trab.mdb")
        End If

        'Copie de la BDD vierge
        Dim strSourceDb As String = gstrAppPathDB & "Branco.mdb"
        Dim strTargetDb As String = gstrAppPathDB & "Trab.mdb"

        ' CompactDatabase writes a new file and fails if the target already exists, which is why
        ' Trab.mdb is deleted above.
        DAODBEngine_definst.CompactDatabase(strSourceDb, strTargetDb)

        gdbTrab = DAODBEngine_definst.OpenDatabase(strTargetDb)

        frmMain.Sub_EnableMenusStart(False)
        frmMain.Sub_IndicarMudanca(False)
        frmMain.Text = "Garravel"
        frmMain.stBarTitle.Text = Nothing
        frmMain.stBarLblEquip.Text = Nothing
        frmMain.stBarLblOnOff.Text = Nothing


        gobjFileStatus.FileOpened = False


    End Sub


    ''' <summary>
    ''' Reads EqId and Nome from the first Equipamento record into the ByRef arguments. An empty
    ''' table, a null EqId or any exception, which is swallowed, leaves the affected arguments as
    ''' passed in.
    ''' </summary>
    Public Sub Sub_GetIDandNomeEqui(ByRef pintID As Integer, ByRef pstrNome As String)
        Dim rs As DAO.Recordset
        Try
            rs = gdbTrab.OpenRecordset("Equipamento", RecordsetTypeEnum.dbOpenDynaset)

            If rs.EOF = False Then
                If IsDBNull(rs.Fields("EqId").Value) = False Then
                    pintID = rs.Fields("EqId").Value
                End If
                If IsDBNull(rs.Fields("Nome").Value.ToString) = False Then
                    pstrNome = rs.Fields("Nome").Value.ToString
                End If
            End If
            rs.Close()

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Reads TagEquip and DataFinal, as text, from the first Equipamento record. Unlike
    ''' Sub_GetIDandNomeEqui it has no error handling, so DAO errors reach the caller.
    ''' </summary>
    Public Sub Sub_GetFileTagAndDateTime(ByRef pstrTag As String, ByRef pstrDateTime As String)
        Dim rs As DAO.Recordset
        rs = gdbTrab.OpenRecordset("Equipamento", RecordsetTypeEnum.dbOpenDynaset)

        If rs.EOF = False Then
            If IsDBNull(rs.Fields("TagEquip").Value) = False Then
                pstrTag = rs.Fields("TagEquip").Value
            End If
            If IsDBNull(rs.Fields("DataFinal").Value.ToString) = False Then
                pstrDateTime = rs.Fields("DataFinal").Value.ToString
            End If
        End If
        rs.Close()

    End Sub

    ''' <summary>
    ''' Looks up a device name by Id in the constant database and returns an empty string when no
    ''' row matches; pintID is only read, never changed.
    ''' </summary>
    Public Function Funstr_GetNameDeviceFromConst(ByRef pintID As Integer) As String
        Dim strSQL As String
        Dim rsConst As DAO.Recordset

        strSQL = ""
        strSQL = "SELECT * FROM Equipamento" & " WHERE " & "Id" & " = " & pintID & "  ; "
        rsConst = gdbConst.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

        If rsConst.EOF = False Then
            Funstr_GetNameDeviceFromConst = rsConst.Fields("Nome").Value
        Else
            Funstr_GetNameDeviceFromConst = ""
        End If
        rsConst.Close()
    End Function

End Module
