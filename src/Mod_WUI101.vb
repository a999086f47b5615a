' Moves one device's configuration between the working Jet database (gdbTrab) and the device over
' Modbus-style frames, using tables whose names start with the equipment name from
' Sub_GetIDandNomeEqui. Upload reads holding registers with function 3, in blocks of up to 100
' starting at offset 0, into the _Modbus table as raw 16-bit words. Mod_Funbool_UpdateUploadWUI101
' then copies those words into _Config, scaled by the ENGDP decimal count captured during the
' upload. Download reads the LOCKEY register back into _Config, trims the alarm combos of
' frmWUI101_Config for older firmware on equipment 22, packs the writable _Config rows into
' function 16 frames by runs of consecutive offsets, and finally writes the configuration name and
' date. Both transfers share gbytID, gbytNumRetrans, gintLanguage, frmPrgBar and the status bar
' panel, and each stops at the first failed frame after showing a message.
Option Compare Text
Option Explicit On

Imports System.Threading
Imports Garravel.Mod_Comm
Imports Garravel.Mod_MAIN
Imports Garravel.Mod_General
Imports Garravel.Mod_DataBase


Module Mod_WUI101

    ''' <summary>
    ''' Sensor types (cmbTipoSensor index, TYPIN) that the WUI101 screens name: 8 is the PT100 3-wire input.
    ''' </summary>
    Public Enum GIE_TipoSensor
        TS_Temperatura = 8
    End Enum


    ''' <summary>
    ''' Walks every _Modbus row, opens the _Config row with the same Modbus_End and copies the raw
    ''' word into its Valor. Rows flagged Tempontodecimal are divided by 10 to the power
    ''' pintPontoDecimal and rounded to that many places. A pintPontoDecimal outside 0 to 3 matches
    ''' no Case, so flagged rows keep the raw copy. A _Modbus row with no matching _Config row is
    ''' skipped. Returns True unless an exception occurs.
    ''' </summary>
    Public Function Mod_Funbool_UpdateUploadWUI101(ByVal pintPontoDecimal As Integer) As Boolean

        Dim rsModbus As DAO.Recordset = Nothing
        Try
            ' The result is set to True up front, so only the Catch block can turn it False.
            Mod_Funbool_UpdateUploadWUI101 = True
            Dim strMensagem As String = ""
            Dim rsConfig As DAO.Recordset
            Dim iEqui As Integer = 0
            Dim strEqui As String = ""


            ' Supplies the equipment name that prefixes the _Modbus and _Config table names.
            Sub_GetIDandNomeEqui(iEqui, strEqui)


            rsModbus = gdbTrab.OpenRecordset(strEqui & "_Modbus", DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rsModbus.EOF Then
                While Not rsModbus.EOF

                    ' One _Config recordset is opened and closed per _Modbus row, and the
                    ' Modbus_End value is placed into the SQL text as it stands.
                    rsConfig = gdbTrab.OpenRecordset("SELECT * FROM " & strEqui & "_Config WHERE Modbus_End = " & rsModbus.Fields("Modbus_End").Value & ";", DAO.RecordsetTypeEnum.dbOpenDynaset)
                    If Not rsConfig.EOF Then
                        rsConfig.Edit()
                        rsConfig.Fields("Valor").Value = rsModbus.Fields("Valor").Value

                        ' The decimal count comes from the caller, which takes it from the ENGDP
                        ' word during the upload. It is not read from _Config here.
                        If rsConfig.Fields("Tempontodecimal").Value Then
                            Select Case pintPontoDecimal
                                Case 0
                                    ' Raw values from 32768 upward take the negative path, as
                                    ' in the download. Positive example with two decimals:
                                    ' 1234 / 100 = 12.34.
                                    If rsConfig.Fields("Valor").Value < 32768 Then
                                        rsConfig.Fields("Valor").Value = rsConfig.Fields("Valor").Value / 1
                                    Else
                                        rsConfig.Fields("Valor").Value = -1 * ((65536 - rsConfig.Fields("Valor").Value) / 1)
                                        rsConfig.Fields("Valor").Value = 65536 - (rsConfig.Fields("Valor").Value * -1)
                                    End If
                                    ' The rounding precision follows the divisor in each Case, so
                                    ' Case 0 rounds to whole numbers, Case 1 to one place, and so
                                    ' on.
                                    rsConfig.Fields("Valor").Value = Math.Round(rsConfig.Fields("Valor").Value, 0)
                                Case 1
                                    If rsConfig.Fields("Valor").Value < 32768 Then
                                        rsConfig.Fields("Valor").Value = rsConfig.Fields("Valor").Value / 10
                                    Else
                                        rsConfig.Fields("Valor").Value = -1 * ((65536 - rsConfig.Fields("Valor").Value) / 10)
                                        rsConfig.Fields("Valor").Value = 65536 - (rsConfig.Fields("Valor").Value * -1)
                                    End If
                                    ' Case 1 divides by 10. For example, a raw 250 becomes 25.0.
                                    rsConfig.Fields("Valor").Value = Math.Round(rsConfig.Fields("Valor").Value, 1)
                                Case 2
                                    If rsConfig.Fields("Valor").Value < 32768 Then
                                        rsConfig.Fields("Valor").Value = rsConfig.Fields("Valor").Value / 100
                                    Else
                                        rsConfig.Fields("Valor").Value = -1 * ((65536 - rsConfig.Fields("Valor").Value) / 100)
                                        rsConfig.Fields("Valor").Value = 65536 - (rsConfig.Fields("Valor").Value * -1)
                                    End If
                                    rsConfig.Fields("Valor").Value = Math.Round(rsConfig.Fields("Valor").Value, 2)
                                Case 3
                                    If rsConfig.Fields("Valor").Value < 32768 Then
                                        rsConfig.Fields("Valor").Value = rsConfig.Fields("Valor").Value / 1000
                                    Else
                                        rsConfig.Fields("Valor").Value = -1 * ((65536 - rsConfig.Fields("Valor").Value) / 1000)
                                        rsConfig.Fields("Valor").Value = 65536 - (rsConfig.Fields("Valor").Value * -1)
                                    End If
                                    rsConfig.Fields("Valor").Value = Math.Round(rsConfig.Fields("Valor").Value, 3)
                            End Select

                        Else
                            ' Without the decimal flag, the two steps of the else branch cancel
                            ' out. For example, 40000 becomes -25536 and then 65536 - 25536 =
                            ' 40000, so Valor keeps the raw word.
                            If rsConfig.Fields("Valor").Value < 32767 Then
                                rsConfig.Fields("Valor").Value = rsConfig.Fields("Valor").Value / 1
                            Else
                                rsConfig.Fields("Valor").Value = -1 * (65536 - rsConfig.Fields("Valor").Value)
                                rsConfig.Fields("Valor").Value = 65536 - (rsConfig.Fields("Valor").Value * -1)
                            End If
                            rsConfig.Fields("Valor").Value = Math.Round(rsConfig.Fields("Valor").Value, 0)
                        End If

                        ' Update commits the edit started at rsConfig.Edit. Without it the changed
                        ' Valor would be discarded when the recordset closes.
                        rsConfig.Update()
                    End If
                    rsConfig.Close()
                    rsModbus.MoveNext()
                End While
            End If


            rsModbus.Close()

        Catch ex As Exception
            ' Only the outer _Modbus recordset is closed here. The function then reports False to
            ' the upload routine, which shows message 110.
            If rsModbus IsNot Nothing Then rsModbus.Close()
            Mod_Funbool_UpdateUploadWUI101 = False
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Sets Valor in every _Config row whose Mnemonico equals pstrMnemonico and returns 1. Returns
    ''' 0 only when Execute throws. A mnemonic that matches no row still returns 1. The Single is
    ''' turned into text by concatenation and written as a quoted literal.
    ''' </summary>
    Public Function MDBFunInt_UpdateConfigWUI101(ByVal pstrMnemonico As String, ByVal psngValue As Single) As Integer
        Try
            Dim iEqui As Integer = 0
            Dim strEqui As String = ""

            Sub_GetIDandNomeEqui(iEqui, strEqui)

            MDBFunInt_UpdateConfigWUI101 = 1
            ' Doubling each apostrophe keeps a mnemonic that contains a quote inside the SQL
            ' string literal.
            gdbTrab.Execute("UPDATE " & strEqui & "_Config SET Valor = '" & psngValue & "' WHERE Mnemonico = '" & Replace(pstrMnemonico, "'", "''") & "'; ")
        Catch ex As Exception
            MDBFunInt_UpdateConfigWUI101 = 0
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Pushes the writable _Config rows to the device and then writes the configuration name and
    ''' date. Returns True only after every frame has been sent and acknowledged. A send failure,
    ''' CRC mismatch, exception reply, exhausted retries or any runtime error (through subErr) shows
    ''' a message, closes the progress form and returns False.
    ''' </summary>
    Public Function FunBln_DownConfigWUI101() As Boolean

        Dim iNumEnd As Integer
        Dim iLenPkg As Integer
        Dim strStringHEX As String
        Dim ById As Integer
        Dim dRead As Integer
        Dim Index As Integer
        Dim varidRigidoCps As Boolean = False
        Dim intIDRigidoCps As Integer = 0
        Dim varReadBuffer As Integer = 0
        Dim i As Integer
        Dim intBufOutLen As Short
        Dim intOPCAlarm As Integer = 0
        Dim strLenCfgSend_WUI101 As String = 0
        Dim strLenReadFrame_WUI101 As String = 0
        Dim strLenCfgRead_WUI101 As String = 0
        Dim strLenValueSend_WUI101, strOffsetLockeySend_WUI101, strValueOffsetLockeySend_WUI101 As String
        strLenValueSend_WUI101 = 0
        strOffsetLockeySend_WUI101 = 0
        strValueOffsetLockeySend_WUI101 = 0

        Dim rsWUI_101 As DAO.Recordset
        Dim firmware_main As Integer = 0
        Dim firmware_sub As Integer = 0
        Dim firmware_rev As Integer = 0
        Dim idEqui As Integer = 0
        Dim nomeEqui As String = ""
        Dim bufferOutConfig_WUI101, bufferInConfig_WUI101 As String
        Dim blnRetono As Boolean
        Dim strSQLConfig As String = ""
        Dim dataConfgWUI_101, nameConfgWUI_101 As String
        Dim intOPCAlarm_WUI101 As Integer
        ' From here on, any runtime error, for example Asc on an empty string, jumps to subErr and
        ' returns False.
        On Error GoTo subErr
        FunBln_DownConfigWUI101 = False
        Application.UseWaitCursor = True
        nameConfgWUI_101 = ""
        dataConfgWUI_101 = ""
        bufferInConfig_WUI101 = ""
        Dim iFirm1 As Integer = 0
        Dim iFirm2 As Integer = 0
        Dim iFirm3 As Integer = 0

        ' The three firmware parts read here drive the alarm-combo handling for equipment 22
        ' below.
        blnRetono = FunGetFirmwareVersion(iFirm1, iFirm2, iFirm3)

        Sub_GetConfigurationNameAndDataTime(nameConfgWUI_101, dataConfgWUI_101)
        ' The name and date text is kept aside and sent as the last frame, after all register
        ' blocks.
        bufferOutConfig_WUI101 = nameConfgWUI_101 & dataConfgWUI_101
        Sub_GetIDandNomeEqui(idEqui, nomeEqui)

        Dim strSQL_WUI_101_DownConfig As String = ""
        ' Stays "0" when no LOCKEY row exists, so the read below then targets offset 0.
        Dim strValue_WUI_101_DownConfig As String = 0
        'buscar offset lockey
        strLenCfgSend_WUI101 = "SELECT * FROM [" & nomeEqui & "_Config] WHERE Mnemonico = 'LOCKEY' ;"
        rsWUI_101 = gdbTrab.OpenRecordset(strLenCfgSend_WUI101, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If rsWUI_101.EOF = False Then
            strValue_WUI_101_DownConfig = rsWUI_101.Fields("Offset").Value
        End If
        rsWUI_101.Close()
        ' Reads one register at the LOCKEY offset. The raw reply is left in strStringHEX.
        blnRetono = FunBlnSendGenericCmd03(strValue_WUI_101_DownConfig, 1, strStringHEX)

        'joga na tela
        Dim LocKey As Integer = 0
        ' In a function 3 reply, characters 4 and 5 follow the address, function and byte count,
        ' and hold the register big-endian. For example, Chr(1) and Chr(44) give 1*256 + 44 = 300.
        LocKey = Asc(Mid(strStringHEX, 4, 1)) * 256 + Asc(Mid(strStringHEX, 5, 1))

        ' A failed update only clears blnRetono. It does not stop the download.
        If MDBFunInt_UpdateConfigWUI101("LOCKEY", LocKey) > 0 Then

        Else
            blnRetono = False
        End If

        ' The firmware-dependent alarm handling below applies only to equipment id 22. Firmware
        ' 1.2.26 or newer leaves the combos and stored options untouched.
        If idEqui = 22 Then
            '1.2.25 e abaixo
            If iFirm1 > 1 Or (iFirm1 = 1 And iFirm2 > 2) Or (iFirm1 = 1 And iFirm2 = 2 And iFirm3 >= 26) Then

            Else

                ' Firmware below 1.2.26 (per the check above): a stored alarm option of 7 to 9 (4 to 9
                ' below 1.2.25) falls back to 0, and the last three entries are removed from the alarm combo.
                strLenCfgSend_WUI101 = "SELECT * FROM [" & nomeEqui & "_Config] WHERE Mnemonico = 'TPAL1' ;"
                ' If no TPAL1 row exists, intOPCAlarm_WUI101 keeps its starting value of 0.
                rsWUI_101 = gdbTrab.OpenRecordset(strLenCfgSend_WUI101, DAO.RecordsetTypeEnum.dbOpenDynaset)
                If rsWUI_101.EOF = False Then
                    intOPCAlarm_WUI101 = rsWUI_101.Fields("Valor").Value
                End If
                rsWUI_101.Close()
                If intOPCAlarm_WUI101 = 9 Or intOPCAlarm_WUI101 = 8 Or intOPCAlarm_WUI101 = 7 Or (intOPCAlarm_WUI101 >= 4 And Not (iFirm1 = 1 And iFirm2 = 2 And iFirm3 >= 25)) Then
                    intOPCAlarm_WUI101 = 0
                End If

                ' Items are trimmed only while the combo still has exactly 10 entries, so a second
                ' download does not remove more. Removing the highest index first keeps the lower
                ' indices valid.
                If frmWUI101_Config.fcmbCondAlarme(1).Items.Count = 10 Then
                    frmWUI101_Config.fcmbCondAlarme(1).Items.RemoveAt(9)
                    frmWUI101_Config.fcmbCondAlarme(1).Items.RemoveAt(8)
                    frmWUI101_Config.fcmbCondAlarme(1).Items.RemoveAt(7)
                End If
                ' The stored option must fit the items left in the combo. An index beyond them
                ' raises an error, which goes to subErr.
                frmWUI101_Config.fcmbCondAlarme(1).SelectedIndex = intOPCAlarm_WUI101
                intOPCAlarm = intOPCAlarm_WUI101
                frmWUI101_Config.configRele1.CheckState = CheckState.Unchecked
                frmWUI101_Config.gbConfigRele1.Visible = False

                ' Writes the adjusted option back to _Config, so later reads of the table see the
                ' same value the combo shows.
                If MDBFunInt_UpdateConfigWUI101("TPAL1", intOPCAlarm) > 0 Then

                Else
                    blnRetono = False
                End If


                strLenCfgSend_WUI101 = "SELECT * FROM [" & nomeEqui & "_Config] WHERE Mnemonico = 'TPAL2' ;"
                rsWUI_101 = gdbTrab.OpenRecordset(strLenCfgSend_WUI101, DAO.RecordsetTypeEnum.dbOpenDynaset)
                ' If no TPAL2 row exists, the value left over from TPAL1 is reused here.
                If rsWUI_101.EOF = False Then
                    intOPCAlarm_WUI101 = rsWUI_101.Fields("Valor").Value
                End If
                rsWUI_101.Close()

                If intOPCAlarm_WUI101 = 9 Or intOPCAlarm_WUI101 = 8 Or intOPCAlarm_WUI101 = 7 Or (intOPCAlarm_WUI101 >= 4 And Not (iFirm1 = 1 And iFirm2 = 2 And iFirm3 >= 25)) Then
                    intOPCAlarm_WUI101 = 0
                End If
                If frmWUI101_Config.fcmbCondAlarme(2).Items.Count = 10 Then
                    frmWUI101_Config.fcmbCondAlarme(2).Items.RemoveAt(9)
                    frmWUI101_Config.fcmbCondAlarme(2).Items.RemoveAt(8)
                    frmWUI101_Config.fcmbCondAlarme(2).Items.RemoveAt(7)
                End If
                frmWUI101_Config.fcmbCondAlarme(2).SelectedIndex = intOPCAlarm_WUI101
                intOPCAlarm = intOPCAlarm_WUI101
                frmWUI101_Config.configRele2.CheckState = CheckState.Unchecked
                frmWUI101_Config.gbConfigRele2.Visible = False

                If MDBFunInt_UpdateConfigWUI101("TPAL2", intOPCAlarm) > 0 Then

                Else
                    blnRetono = False

                End If


                ' Below 1.2.25 the combos lose three more entries (indices 6 to 4), leaving four.
                ' This matches the rule at the TPAL checks that resets any option of 4 or more to
                ' 0.
                If iFirm1 > 1 Or (iFirm1 = 1 And iFirm2 > 2) Or (iFirm1 = 1 And iFirm2 = 2 And iFirm3 >= 25) Then

                Else

                    If frmWUI101_Config.fcmbCondAlarme(1).Items.Count = 7 Then
                        frmWUI101_Config.fcmbCondAlarme(1).Items.RemoveAt(6)
                        frmWUI101_Config.fcmbCondAlarme(1).Items.RemoveAt(5)
                        frmWUI101_Config.fcmbCondAlarme(1).Items.RemoveAt(4)

                    End If

                    If frmWUI101_Config.fcmbCondAlarme(2).Items.Count = 7 Then
                        frmWUI101_Config.fcmbCondAlarme(2).Items.RemoveAt(6)
                        frmWUI101_Config.fcmbCondAlarme(2).Items.RemoveAt(5)
                        frmWUI101_Config.fcmbCondAlarme(2).Items.RemoveAt(4)

                    End If
                End If
            End If
        End If

        ' Only rows with Escrita = -1 are sent. Ordering by Offset is required, because the
        ' packing loop below detects runs of consecutive offsets.
        strLenCfgSend_WUI101 = "SELECT * FROM " & nomeEqui & "_Config Where Escrita = -1 ORDER BY Offset ASC; "
        ' At first this holds the count of extra progress steps, the +2 used for the bar maximum
        ' below. Inside the send loop it is reused as the register count of each frame.
        iLenPkg = 2
        Dim intoffsetPrevLoop As Short = 0
        Dim tempidRigidoCps As Integer
        Dim rsConfgWUI101 As DAO.Recordset
        rsConfgWUI101 = gdbTrab.OpenRecordset(strLenCfgSend_WUI101, DAO.RecordsetTypeEnum.dbOpenDynaset)
        Dim Len_rsWUI101 As Integer = 0
        If rsConfgWUI101.EOF = False Then
            ' A DAO dynaset reports its full RecordCount only after MoveLast.
            rsConfgWUI101.MoveLast()
            Len_rsWUI101 = rsConfgWUI101.RecordCount
            rsConfgWUI101.MoveFirst()
        End If

        rsConfgWUI101.Close()
        Application.UseWaitCursor = True
        frmPrgBar.Show()
        Call sub_EnableImg(True)
        With frmPrgBar
            .imgRXOff.BringToFront()
        End With
        ' ENGDP gives the decimal count used to scale rows flagged TemPontoDecimal back to device
        ' integers.
        Dim ipontoDecimalEngd As Single = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", "SELECT * FROM [" & nomeEqui & "_Config] WHERE Mnemonico = 'ENGDP' ;", "Mnemonico")
        Dim index_Array As Integer = 0
        ' Each element holds one frame body: a 2-byte big-endian start offset followed by 2 bytes
        ' per register.
        Dim strOffset_Array(0) As String
        Dim enabl_disabl As Boolean
        strLenCfgSend_WUI101 = "SELECT * FROM " & nomeEqui & "_Config Where Escrita = -1 ORDER BY Offset ASC; "

        rsConfgWUI101 = gdbTrab.OpenRecordset(strLenCfgSend_WUI101, DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' Marks the first row, so that the opening block gets its offset header exactly once.
        enabl_disabl = True
        Dim varFunFirmwareVersion As Boolean
        Dim intIDRigidoCps_temp As Integer = 0
        Dim bufferIn As String = ""
        Dim iValorTela As Integer = 0
        Dim strValueConfgSend_WUI101, strOffsetConfgSend_WUI101 As String
        strValueConfgSend_WUI101 = 0
        strOffsetConfgSend_WUI101 = 0

        Dim dValorConfg As Decimal = 0
        Dim fValorConfg As Single
        While rsConfgWUI101.EOF = False
            strOffsetConfgSend_WUI101 = rsConfgWUI101.Fields("Offset").Value
            If strOffsetConfgSend_WUI101 = 35 Then
                strOffsetConfgSend_WUI101 = 35
            End If
            If Not IsDBNull(rsConfgWUI101.Fields("Valor").Value) Then
                iValorTela = rsConfgWUI101.Fields("Valor").Value
            Else
                iValorTela = 0
            End If
            ' A Null Valor is sent as 0.
            If IsDBNull(rsConfgWUI101.Fields("Valor").Value) Then
                iValorTela = 0
            ElseIf rsConfgWUI101.Fields("Valor").Value < 32768 Then
                If rsConfgWUI101.Fields("TemPontoDecimal").Value Then
                    Select Case ipontoDecimalEngd
                        Case 0
                            iValorTela = rsConfgWUI101.Fields("Valor").Value * 1
                        Case 1
                            iValorTela = rsConfgWUI101.Fields("Valor").Value * 10
                        Case 2
                            iValorTela = rsConfgWUI101.Fields("Valor").Value * 100
                        Case 3
                            iValorTela = rsConfgWUI101.Fields("Valor").Value * 1000
                    End Select
                Else
                    iValorTela = rsConfgWUI101.Fields("Valor").Value
                End If
            Else
                ' Values of 32768 and above are first taken as Valor - 65536. For example, 65535
                ' becomes -1.
                dValorConfg = 0
                dValorConfg = (65536 - rsConfgWUI101.Fields("Valor").Value) * -1
                If rsConfgWUI101.Fields("TemPontoDecimal").Value Then
                    Select Case ipontoDecimalEngd
                        Case 0
                            iValorTela = dValorConfg * 1
                        Case 1
                            iValorTela = dValorConfg * 10
                        Case 2
                            iValorTela = dValorConfg * 100
                        Case 3
                            iValorTela = dValorConfg * 1000
                    End Select
                    ' Adds 65536 back after scaling. For example, with ENGDP 1, 65535 becomes -1,
                    ' then -10, then 65526.
                    iValorTela = 65536 - (iValorTela * -1)
                Else
                    ' Unflagged rows return to the raw value. For example, 40000 becomes -25536
                    ' and then 40000.
                    iValorTela = dValorConfg * 1
                    iValorTela = 65536 - (iValorTela * -1)
                End If
            End If
            If enabl_disabl = True Then
                enabl_disabl = False
                ' Opens the block with its start offset, high byte first. For example, offset 300
                ' gives Chr(1) & Chr(44).
                strStringHEX = (Chr(strOffsetConfgSend_WUI101 \ 256) & Chr(strOffsetConfgSend_WUI101 Mod 256))
            End If

            ' Appends the value high byte first. For example, 1234 gives Chr(4) & Chr(210).
            strStringHEX = strStringHEX & Chr(iValorTela \ 256) & Chr(iValorTela Mod 256)
            ' The current element is overwritten on each pass, so it always holds the whole block
            ' built so far.
            strOffset_Array(index_Array) = strStringHEX

            rsConfgWUI101.MoveNext()
            ' Leaving on the last row avoids reading Offset from a recordset that is at EOF.
            If rsConfgWUI101.EOF Then
                Exit While
            End If
            ' The next row extends the block when its offset is one higher. Any gap starts a new
            ' element. For example, offsets 10, 11, 12 and 20 give two frames: 3 registers at 10
            ' and 1 register at 20.
            If strOffsetConfgSend_WUI101 = rsConfgWUI101.Fields("Offset").Value - 1 Then

            Else
                index_Array = index_Array + 1
                ReDim Preserve strOffset_Array(index_Array)

                strStringHEX = Nothing
                strOffsetConfgSend_WUI101 = rsConfgWUI101.Fields("Offset").Value
                strStringHEX = (Chr(strOffsetConfgSend_WUI101 \ 256) & Chr(strOffsetConfgSend_WUI101 Mod 256))
            End If
        End While
        rsConfgWUI101.Close()

        ' The bar counts one step per block (index_Array + 1) plus one step for the name and date
        ' frame, giving index_Array + 2.
        Call sub_SettingPartProg(1, index_Array + iLenPkg)
        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = index_Array + iLenPkg
        frmMain.sbStatusBar_Panel3.Visible = True

        Dim contProgressBar_Config As Long = 0

        ' The loop always runs at least once. With no writable rows, element 0 stays empty and the
        ' first Asc call raises an error handled at subErr.
        For Index = 0 To index_Array
            Call sub_RxTxImg(False)
            contProgressBar_Config = contProgressBar_Config + 1
            Call sub_UpdatePrgBar(contProgressBar_Config, False)
            frmMain.sbStatusBar_Panel3.Value = contProgressBar_Config
            Application.DoEvents()

            strValueConfgSend_WUI101 = ""
            ' Recovers the block's start offset from its 2-byte header.
            ById = Asc(Mid(strOffset_Array(Index), 1, 1)) * 256 + Asc(Mid(strOffset_Array(Index), 2, 1))
            ' The register count is half the element length minus the header. For example, an
            ' 8-character element gives 8/2 - 1 = 3 registers and 6 data bytes.
            iLenPkg = (Len(strOffset_Array(Index)) / 2) - 1
            intBufOutLen = iLenPkg * 2
            ' Builds a function 16 write: unit id, function, start address, register count and
            ' byte count (both big-endian where two bytes are used), then the data bytes after the
            ' header.
            strValueConfgSend_WUI101 = (Chr(gbytID) & Chr(&H10) & Chr(ById \ &H100) & Chr(ById Mod &H100) & Chr(iLenPkg \ &H100) & Chr(iLenPkg Mod &H100) & Chr(intBufOutLen) & Mid(strOffset_Array(Index), 3))
            ' A function 16 reply is 8 bytes long: address, function, start, quantity and CRC.
            intoffsetPrevLoop = &H8S

            ' A 10 ms pause separates consecutive frames.
            Thread.Sleep(10)

            'BUSCA VALOR
            strStringHEX = ""

            ' Up to gbytNumRetrans + 1 attempts are made, and the attempt number is passed to the
            ' send routine.
            For dRead = 1 To gbytNumRetrans + 1
                Call sub_RxTxImg(False)
                ' A False result from the send routine ends the download at once, without
                ' retrying.
                If MCO_FunboolEnvRecDado(CByte(dRead), strValueConfgSend_WUI101, strStringHEX, intoffsetPrevLoop, False, 100) = True Then

                Else
                    MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, GetStrings(103 + gintLanguage))
                    frmPrgBar.Close()
                    Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function

                End If

                'UPDATE NO SCREEM
                If gbytTipoConexao < 2 Then
                    Application.DoEvents()
                Else

                End If

                Call MCO_Sub_GeraCRC_TCP_Com(strStringHEX)

                ' A reply of 2 characters or fewer falls through to the retry check and triggers
                ' another attempt.
                If Len(strStringHEX) > 2 Then

                    If MCO_funbool_ComparaCRC(strStringHEX) Then

                        ' Any function byte other than &H90, the exception form of function 16,
                        ' counts as success and ends the retries. &H90 shows the exception code
                        ' from the third byte and stops.
                        If Asc(Mid(strStringHEX, 2, 1)) <> &H90S Then
                            Exit For
                        Else
                            If Asc(Mid(strStringHEX, 2, 1)) = &H90S Then
                                MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strStringHEX, 3, 1)) & "", MsgBoxStyle.Information)
                            Else

                            End If

                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    Else

                        'TRATAR ERRO DE CRC
                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                        Application.UseWaitCursor = False
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Exit Function
                    End If
                End If
                ' Reached after the last attempt without an accepted reply. A successful Exit For
                ' skips this check.
                If dRead > gbytNumRetrans Then
                    MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function

                End If
            Next dRead
        Next Index

        contProgressBar_Config = contProgressBar_Config + 1
        Call sub_UpdatePrgBar(contProgressBar_Config, False)
        frmMain.sbStatusBar_Panel3.Value = contProgressBar_Config

        ' The firmware version is read again here, and it selects the frame format for the name
        ' and date.
        varFunFirmwareVersion = FunGetFirmwareVersion(firmware_main, firmware_sub, firmware_rev)

        ' For non-negative sub numbers this holds whenever the main version is at least 1.
        If firmware_main > 1 Or (firmware_main = 1 And firmware_sub >= 0) Then
            ' Name and date go to address &HAAAA with function 16. The quantity is half the text
            ' length and the byte count is the full length, so the combined text must have an even
            ' length of at most 255 characters. An 8-byte reply is expected.
            strOffsetConfgSend_WUI101 = Chr(gbytID) & Chr(&H10) & Chr(&HAA) & Chr(&HAA) & Chr((Len(bufferOutConfig_WUI101) / 2) / 256) & Chr((Len(bufferOutConfig_WUI101) / 2) Mod 256) & Chr(Len(bufferOutConfig_WUI101)) & bufferOutConfig_WUI101



            intoffsetPrevLoop = 8
        Else
            ' Older firmware gets the unit id, the letter "A" and the text, and a 4-character
            ' reply is expected.
            strOffsetConfgSend_WUI101 = Chr(gbytID) & "A" & bufferOutConfig_WUI101
            intoffsetPrevLoop = 4
        End If


        Dim response_Write_WUI101_TimeDate As Short = 0

        strStringHEX = ""
        ' This uses the same retry scheme as the register blocks, for the single name and date
        ' frame.
        For dRead = 1 To gbytNumRetrans + 1
            Call sub_RxTxImg(False)
            If MCO_FunboolEnvRecDado(CByte(dRead), strOffsetConfgSend_WUI101, strStringHEX, intoffsetPrevLoop, False, 0) = True Then


            Else
                MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, GetStrings(103 + gintLanguage))
                frmPrgBar.Close()
                Application.UseWaitCursor = False
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function

            End If

            'UPDATE NO SCREEM
            If gbytTipoConexao < 2 Then
                Application.DoEvents()
            End If
            Call MCO_Sub_GeraCRC_TCP_Com(strStringHEX)

            If Len(strStringHEX) > 2 Then

                If MCO_funbool_ComparaCRC(strStringHEX) Then
                    ' Function bytes 193 and &H90 both show the device's exception code from the
                    ' third byte and end the download. Any other valid reply counts as success.
                    If Asc(Mid(strStringHEX, 2, 1)) <> 193S And Asc(Mid(strStringHEX, 2, 1)) <> &H90S Then
                        Exit For
                    Else
                        If Asc(Mid(strStringHEX, 2, 1)) = &H90S Or Asc(Mid(strStringHEX, 2, 1)) = 193S Then
                            MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(strStringHEX, 3, 1)) & "", MsgBoxStyle.Information)
                            Application.UseWaitCursor = False
                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            Exit Function
                        End If
                    End If
                Else

                    'TRATAR ERRO DE CRC
                    MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    Application.UseWaitCursor = False
                    frmPrgBar.Close()
                    frmMain.sbStatusBar_Panel3.Visible = False
                    Exit Function
                End If

            End If
            If dRead > gbytNumRetrans Then
                MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                Application.UseWaitCursor = False
                frmPrgBar.Close()
                frmMain.sbStatusBar_Panel3.Visible = False
                Exit Function

            End If
        Next dRead
        ' Success path: the progress UI is hidden and True is returned.
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        FunBln_DownConfigWUI101 = True
        Application.UseWaitCursor = False
        Exit Function
' Runtime errors share message 99 with the retry timeout and leave the result False.
subErr:
        MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.OkOnly)
        frmPrgBar.Close()
        frmMain.sbStatusBar_Panel3.Visible = False
        Application.UseWaitCursor = False
        Exit Function
    End Function

    ''' <summary>
    ''' If any open form is named frmWUI101_Config, asks the default frmWUI101_Config instance to
    ''' save its configuration to the database. With no such form open, it does nothing.
    ''' </summary>
    Public Sub Mod_AtualizaDBCanalWUI101()

        Dim frm As Form
        For Each frm In My.Application.OpenForms
            Select Case frm.Name
                Case "frmWUI101_Config"
                    With frmWUI101_Config
                        .FunBlnSalvarConfigDB_WUI101()
                    End With
            End Select
        Next frm
    End Sub

    ''' <summary>
    ''' Reads the whole _Modbus address range from the device into _Modbus, then converts it into
    ''' _Config through Mod_Funbool_UpdateUploadWUI101. Returns True only when every block is read
    ''' and the conversion succeeds. A port or connection failure, exception reply, CRC mismatch or
    ''' exhausted retries ends it early with False. The last three of these also log the sent and
    ''' received frames.
    ''' </summary>
    Public Function FunBlnUploadConfigWUI101() As Boolean

        Dim blnRecebidoOK As Boolean = False
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim k As Integer = 0
        Dim iNumEnd As Integer = 0
        Dim intNumChannel As Integer = 0
        Dim Index As Integer = 0
        Dim iPasso As Integer = 0
        Dim iAux1 As Integer = 0
        Dim iAux2 As Integer = 0
        Dim iByteAHi As Integer = 0
        Dim iByteALo As Integer = 0
        Dim iByteBHi As Integer = 0
        Dim iByteBLo As Integer = 0
        Dim iA As Integer = 0
        Dim iB As Integer = 0
        Dim iOpc As Integer = 0

        Dim byteUpdateRead As Integer = 0
        Dim byteUPDATE As Integer = 0

        Dim varCmdCPS424 As Integer = 0
        Dim firmware_main As Integer = 0
        Dim firmware_sub As Integer = 0
        Dim firmware_rev As Integer = 0
        Dim strNameFileCanal As String = ""
        Dim bytAddressPadrao As Byte = 0
        Dim idEqui As Integer = 0
        Dim nomeEqui As String = ""
        Dim bufferOutConfigFile As String = ""
        Dim bufferInConfigFile As String = ""
        Dim strSQLConfigFile As String = ""
        Dim ponto_Decimal As Integer = 0
        Dim varOffsetStart As Integer = 0
        Dim varOffsetEnd As Integer = 0
        Dim iLenPkg As Integer = 0
        Dim varifUploadSearch As Boolean = False


        Dim bufferInWUI101 As String = String.Empty
        Dim bufferOutWUI101 As String = String.Empty
        Dim strSQLUpload_WUI101 As String = String.Empty
        Dim strMessageComm As String = String.Empty
        FunBlnUploadConfigWUI101 = False


        ' gblnUpload is set before any communication, and nothing in this routine clears it.
        gblnUpload = True


        ' Parity is matched case-insensitively. Anything other than EVEN or ODD gives no parity,
        ' always with 8 data bits and 1 stop bit.
        If StrComp(gstrParidade, "EVEN", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, "ODD", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If

        Dim attStatus As Boolean = False

        strMessageComm = Nothing
        MCO_SubChecaPortaCom(blnRecebidoOK, strMessageComm)

        ' A True flag from the port check means it failed. Its message is shown and no transfer
        ' takes place.
        If (blnRecebidoOK) Then

            MsgBox(strMessageComm, MsgBoxStyle.Critical, gcstPrgExcp)
            Application.UseWaitCursor = False
            gblnIsCommPolling.IsCommPoll = False

        Else

            ' Types below 2 configure the serial port, type 2 calls sub_ConnectEneth, and any
            ' other type does neither.
            If gbytTipoConexao < 2 Then
                Call MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, Val(gstrNumPortaCom))
                ' A bad port number returns False before any progress UI is shown.
                If gblnErrorPortNumber = True Then
                    gblnIsCommPolling.IsCommPoll = False
                    Exit Function
                End If

            ElseIf gbytTipoConexao = 2 Then

                sub_ConnectEneth()
            End If

            Application.UseWaitCursor = True

            frmPrgBar.Show()


            ' An open configuration form is closed before the tables it shows are rewritten.
            If MGE_CheckIsFormOpened("frmWUI101_Config") = True Then
                frmWUI101_Config.Close()
            End If


            sub_EnableImg(True)
            frmPrgBar.Show()

            With frmPrgBar
                .imgRXOff.BringToFront()
            End With


            frmMain.sbStatusBar_Panel3.Visible = True

            Sub_GetIDandNomeEqui(idEqui, nomeEqui)

            strSQLConfigFile = "SELECT * FROM [" & nomeEqui & "_Modbus] ORDER BY Offset ASC; "
            Dim rsConfigMB As DAO.Recordset
            rsConfigMB = gdbTrab.OpenRecordset(strSQLConfigFile, DAO.RecordsetTypeEnum.dbOpenDynaset)
            Dim recordCountUploadConfig As Integer = 0


            If Not rsConfigMB.EOF Then

                rsConfigMB.MoveFirst()

                ' MoveLast is needed before RecordCount reflects every _Modbus row.
                rsConfigMB.MoveLast()

                recordCountUploadConfig = rsConfigMB.RecordCount

            End If

            rsConfigMB.Close()

            strMessageComm = Nothing
            ' The row count is split into 100-register blocks. For example, 250 rows give 3 blocks
            ' with 50 registers in the last one.
            iNumEnd = recordCountUploadConfig \ 100 + 1
            intNumChannel = recordCountUploadConfig Mod 100

            Call sub_SettingPartProg(2, iNumEnd)

            frmMain.sbStatusBar_Panel3.Minimum = 0
            frmMain.sbStatusBar_Panel3.Maximum = iNumEnd
            frmPrgBar.lblStatus.Text = GetStrings(108 + gintLanguage)


            ' An exact multiple of 100 would otherwise end with an empty block. For example, 200
            ' rows become 2 blocks of 100. With no rows, one read of 0 registers is sent.
            If intNumChannel = 0 And iNumEnd <> 1 Then
                iNumEnd = iNumEnd - 1
                intNumChannel = 100
            End If
            For iPasso = 1 To iNumEnd
                If iPasso <= iNumEnd - 1 Then
                    ' Each block starts at (iPasso - 1) * 100, big-endian. For example, block 3
                    ' starts at 200, giving Chr(0) & Chr(200).
                    iAux1 = ((iPasso - 1) * 100) \ 256
                    iAux2 = ((iPasso - 1) * 100) Mod 256
                    iA = 0
                    iB = 100
                    ' Builds a function 3 read of 100 registers. The quantity's high byte iA stays
                    ' 0.
                    strMessageComm = Chr(gbytID) & Chr(3) & Chr(iAux1) & Chr(iAux2) & Chr(iA) & Chr(iB)
                Else
                    If iNumEnd = 1 And intNumChannel <> 0 Then
                        iAux1 = ((iPasso - 1) * 100) \ 256
                        iAux2 = ((iPasso - 1) * 100) Mod 256
                    Else
                        iAux1 = ((iPasso - 1) * 100) \ 256
                        iAux2 = ((iPasso - 1) * 100) Mod 256
                    End If
                    iA = 0
                    iB = intNumChannel
                    ' The last block reads only the remaining intNumChannel registers.
                    strMessageComm = Chr(gbytID) & Chr(3) & Chr(iAux1) & Chr(iAux2) & Chr(iA) & Chr(iB)
                End If
                ' Expected reply length is address, function and byte count, plus 2 bytes per
                ' register, plus 2 CRC bytes. For example, 100 registers give 205.
                Dim BufOutLenUD As Short = ((iA * 256 + iB) * 2) + 5
                'byteUPDATE
                byteUpdateRead = byteUpdateRead + 1
                Call sub_UpdatePrgBar(byteUpdateRead, False)
                frmMain.sbStatusBar_Panel3.Value = byteUpdateRead

                For Index = 1 To gbytNumRetrans + 1

                    bufferInWUI101 = Nothing

                    Call sub_RxTxImg(False)
                    ' A False result from the send routine aborts the upload without retrying.
                    If MCO_FunboolEnvRecDado(Index, strMessageComm, bufferInWUI101, BufOutLenUD, False, 100) Then

                    Else

                        MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, GetStrings(103 + gintLanguage))
                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        Application.UseWaitCursor = False
                        Exit Function

                    End If

                    Call MCO_Sub_GeraCRC_TCP_Com(bufferInWUI101)

                    If Len(bufferInWUI101) > 2 Then


                        If MCO_funbool_ComparaCRC(bufferInWUI101) Then
                            ' &H83 is the exception form of function 3. Any other function byte is
                            ' treated as a data reply.
                            If Asc(Mid(bufferInWUI101, 2, 1)) <> &H83 Then

                                varOffsetStart = (iPasso - 1) * 100
                                iLenPkg = Asc(Mid(bufferInWUI101, 3, 1))
                                ' The third byte gives the data length, and the data starts at the
                                ' fourth character.
                                bufferInWUI101 = Mid(bufferInWUI101, 4, iLenPkg)
                                ' For example, block 1 with 200 data bytes covers offsets 0 to 99.
                                varOffsetEnd = varOffsetStart + iLenPkg / 2 - 1

                                ' Words are assigned to rows in order, not by their offset value.
                                ' The n-th row in the range takes the n-th word, so the table
                                ' needs one row for every offset in the range.
                                strSQLUpload_WUI101 = "SELECT * FROM [" & nomeEqui & "_Modbus] WHERE Offset >= " & varOffsetStart & " AND Offset <= " & varOffsetEnd & " ORDER BY Offset ASC ;"
                                rsConfigMB = gdbTrab.OpenRecordset(strSQLUpload_WUI101, DAO.RecordsetTypeEnum.dbOpenDynaset)

                                If rsConfigMB.EOF = False Then
                                    Dim contaBufferDataUD As Integer = 1
                                    Do Until rsConfigMB.EOF

                                        rsConfigMB.Edit()
                                        ' The ENGDP word is kept and passed to the conversion step
                                        ' after all blocks have been read.
                                        If StrComp(rsConfigMB.Fields("Mnemonico").Value, "ENGDP", CompareMethod.Text) = 0 Then
                                            ponto_Decimal = Asc(Mid(bufferInWUI101, contaBufferDataUD, 1)) * 256 + Asc(Mid(bufferInWUI101, contaBufferDataUD + 1, 1))
                                        End If
                                        ' Each word is stored big-endian as a raw value from 0 to
                                        ' 65535. Sign and decimals are handled later in _Config.
                                        byteUPDATE = Asc(Mid(bufferInWUI101, contaBufferDataUD, 1)) * 256 + Asc(Mid(bufferInWUI101, contaBufferDataUD + 1, 1))
                                        rsConfigMB.Fields("Valor").Value = byteUPDATE
                                        contaBufferDataUD = contaBufferDataUD + 2

                                        rsConfigMB.Update()


                                        rsConfigMB.MoveNext()

                                    Loop
                                End If
                                rsConfigMB.Close()
                                ' A data reply that passed the CRC check ends the retries for this
                                ' block.
                                Exit For



                            Else

                                If Asc(Mid(bufferInWUI101, 2, 1)) = &H83 Then

                                    MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(bufferInWUI101, 3, 1)) & (vbLf & vbCr & "Upload de configuração cancelado!"), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
                                    frmPrgBar.Close()
                                    Application.UseWaitCursor = False
                                    frmMain.sbStatusBar_Panel3.Visible = False


                                    ' The sent and received frames are logged in DebugBin form for
                                    ' diagnosis.
                                    Mod_SubRegistraLogError("BufferOut: " & DebugBin(strMessageComm))
                                    Mod_SubRegistraLogError("BufferIn: " & DebugBin(bufferInWUI101))

                                    Exit Function
                                Else

                                End If


                            End If
                        Else
                            MsgBox(GetStrings(106 + gintLanguage) & (vbLf & vbCr & GetStrings(109 + gintLanguage)), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
                            frmPrgBar.Close()
                            Application.UseWaitCursor = False
                            frmMain.sbStatusBar_Panel3.Visible = False

                            Mod_SubRegistraLogError("BufferOut: " & DebugBin(strMessageComm))
                            Mod_SubRegistraLogError("BufferIn: " & DebugBin(bufferInWUI101))

                            Exit Function
                        End If
                    End If

                    ' No accepted reply after the final attempt ends the upload.
                    If Index > gbytNumRetrans Then
                        MsgBox(GetStrings(99 + gintLanguage) & (vbLf & vbCr & GetStrings(109 + gintLanguage)), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
                        frmPrgBar.Close()
                        Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False

                        Mod_SubRegistraLogError("BufferOut: " & DebugBin(strMessageComm))
                        Mod_SubRegistraLogError("BufferIn: " & DebugBin(bufferInWUI101))

                        Exit Function
                    End If
                Next Index

            Next iPasso

            ' Converts the raw _Modbus words into _Config values, using the decimal count read
            ' from ENGDP.
            If Mod_Funbool_UpdateUploadWUI101(ponto_Decimal) = False Then
                MsgBox(GetStrings(110 + gintLanguage), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
                frmMain.sbStatusBar_Panel3.Visible = False
                FunBlnUploadConfigWUI101 = False
            Else
                FunBlnUploadConfigWUI101 = True
            End If

            ' The status label is set to Offline whether or not the conversion succeeded.
            frmMain.stBarLblOnOff.Text = "Offline"

            frmPrgBar.Close()
            Application.UseWaitCursor = False
            frmMain.sbStatusBar_Panel3.Visible = False


        End If
    End Function

    ''' <summary>
    ''' Looks up the Offset of a _Config row by Mnemonico through its own OleDb connection to
    ''' Trab.mdb, separate from gdbTrab. Returns -1 when no row matches, when Offset is Null, or
    ''' when anything throws.
    ''' </summary>
    Public Function MDBFunInt_GetOffsetWUI101(ByVal pstrMnemonico As String) As Integer

        Try
            Dim iEqui As Integer = 0
            Dim strEqui As String = ""
            Sub_GetIDandNomeEqui(iEqui, strEqui)

            Dim conMDBGetOffsetCanal As New OleDb.OleDbConnection
            Dim cmdMDBGetOffsetCanal As New OleDb.OleDbCommand

            conMDBGetOffsetCanal.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"
            Dim varConMDBstate As ConnectionState = conMDBGetOffsetCanal.State
            ' A newly created connection is always Closed, so this opens it.
            If conMDBGetOffsetCanal.State = ConnectionState.Closed Then
                conMDBGetOffsetCanal.Open()
            End If

            cmdMDBGetOffsetCanal.Connection = conMDBGetOffsetCanal
            cmdMDBGetOffsetCanal.CommandText = "SELECT * FROM [" & strEqui & "_Config] WHERE Mnemonico = ?; "
            ' OleDb binds parameters by position to the ? placeholder, so the name given here does
            ' not matter. The mnemonic is never placed into the SQL text.
            cmdMDBGetOffsetCanal.Parameters.AddWithValue("@Mnemonico", pstrMnemonico)

            Dim rsrConfigCanal As OleDb.OleDbDataReader

            rsrConfigCanal = cmdMDBGetOffsetCanal.ExecuteReader()

            ' With no matching row, Read returns False and the result is -1.
            If rsrConfigCanal.Read() AndAlso Not IsDBNull(rsrConfigCanal.Item("Offset")) Then
                ' Only the first matching row is used, and its Offset is converted to Integer.
                MDBFunInt_GetOffsetWUI101 = rsrConfigCanal.Item("Offset")
            Else
                MDBFunInt_GetOffsetWUI101 = -1
            End If

            rsrConfigCanal.Close()
            cmdMDBGetOffsetCanal.Dispose()
            conMDBGetOffsetCanal.Dispose()
        Catch ex As Exception
            MDBFunInt_GetOffsetWUI101 = -1
        End Try

    End Function

End Module
