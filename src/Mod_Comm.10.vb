' Reads the parameter values uploaded from an instrument, held as rows of the equipment's _Modbus
' table, and writes them into the per-channel rows of its _Config and _Alarm tables through the
' DAO database gdbTrab. Each parameter is found by looking up the starting Offset of its mnemonic
' and then reading a block of consecutive registers, where the n-th row read goes to channel n
' (IndexCanal = n). Numeric settings are rescaled by the channel's PDecimal, so the decimal-point
' block must run before the scale, retransmission-limit, hysteresis and set-point blocks that read
' it. The variable linha carries the channel or alarm count from one block to the next and is
' reassigned twice along the way. Any runtime error jumps to a single handler that makes the
' function return False.
Option Compare Text

Imports System.IO.Ports
Imports DAO
Imports DAO.RecordsetTypeEnum
Imports DAO.UpdateTypeEnum




Partial Module Mod_Comm

    ''' <summary>
    ''' Returns True when every block runs to the end without a runtime error, and False when the
    ''' handler is reached. Rows updated by earlier blocks before an error are not rolled back here,
    ''' and the blocks after the failing one never run.
    ''' </summary>
    Function Mod_Funbool_UpdateUpload() As Boolean
        Dim stringcmd As String = String.Empty
        ' RS walks the _Modbus register rows of the current parameter. RS_Alarme is the row being
        ' edited: a _Config row in the early blocks and an _Alarm row from the hysteresis blocks
        ' on. RS_Config is opened only to read a channel's PDecimal while an _Alarm row is being
        ' edited.
        Dim RS, RS_Alarme, RS_Config As DAO.Recordset
        Dim i, y As Short
        ' endoff is the starting Offset of the current parameter and reg_final is the last Offset
        ' of its block. Both are Short, so a sum above 32767 overflows, which raises an error and
        ' sends control to the handler.
        Dim endoff, reg_final As Short
        Dim inteiro As Integer
        ' linha is the block length shared by the blocks below: first the _Config row count, then
        ' the alarm bit count chosen by equipment ID, and later the count of alarm-1 rows in
        ' _Alarm.
        Dim linha As Short
        Dim aux As Integer


        ' Every runtime error below jumps to EntradaErro. This includes a bad query, a missing
        ' field and a field read on an empty recordset.
        On Error GoTo EntradaErro

        ' Set first so that reaching Exit Function on the normal path returns True without a
        ' second assignment.
        Mod_Funbool_UpdateUpload = True

        Dim lngID_Equipamento As Integer = 0
        Dim strNomeEquip As String = ""
        ' strNomeEquip prefixes every table name used below (_Config, _Modbus, _Alarm).
        ' lngID_Equipamento chooses how many bits the alarm-flag block decodes.
        Call Sub_GetIDandNomeEqui(lngID_Equipamento, strNomeEquip)

        RS = gdbTrab.OpenRecordset(strNomeEquip & "_Config", dbOpenDynaset)
        If Not RS.EOF Then
            ' MoveLast is needed before RecordCount because a dynaset's count reflects only the
            ' records visited so far. If _Config is empty, linha stays 0, every reg_final becomes
            ' endoff - 1, and each channel block selects no rows.
            RS.MoveLast(0)
            linha = RS.RecordCount
        End If
        RS.Close()

        '####################################################################################################################
        ''QUANTIDADE DE SENSORES
        '####################################################################################################################
        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] WHERE Mnemonico = 'TS01' ;"
        ' Looks up where the sensor-type registers begin. If TS01 is absent, endoff keeps its
        ' previous value, which at this point is the Short default 0.
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            endoff = RS.Fields("Offset").Value
        End If
        RS.Close()

        ' The block holds one register per channel. Example: with 8 _Config rows and TS01 at
        ' Offset 100, reg_final = 8 + 100 - 1 = 107, so Offsets 100 through 107 are read.
        reg_final = linha + endoff - 1
        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] " & "WHERE Offset >= " & endoff & _
            " AND " & "Offset <= " & reg_final & " ;"

        ' i counts the register rows read, so the first register of the block goes to IndexCanal
        ' 1, the second to 2, and so on. A channel with no _Config row is skipped but still uses
        ' up its register, which keeps later registers aligned with their channels.
        i = 0
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            While Not RS.EOF
                i = i + 1
                ' A fresh one-row dynaset is opened for each register. The _Config lookup by
                ' IndexCanal is not cached between iterations.
                stringcmd = "SELECT * FROM [" & strNomeEquip & "_Config] WHERE IndexCanal = " & i & ";"
                RS_Alarme = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
                If Not RS_Alarme.EOF Then
                    RS_Alarme.Edit()
                    ' The raw register Valor is stored in TipoSensor as read, with no PDecimal
                    ' scaling.
                    RS_Alarme.Fields("TipoSensor").Value = RS.Fields("Valor").Value
                    RS_Alarme.Update(dbUpdateRegular)
                End If
                ' Closed inside the loop so that each channel's recordset is released before the
                ' next one is opened.
                RS_Alarme.Close()
                RS.MoveNext()
            End While
        End If
        RS.Close()

        '####################################################################################################################
        ''OFFSET
        '####################################################################################################################
        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] WHERE Mnemonico = 'OF01' ;"
        ' The channel offsets start at OF01. The same range rule applies, so the block spans as
        ' many registers as _Config has rows.
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            endoff = RS.Fields("Offset").Value
        End If
        RS.Close()

        reg_final = linha + endoff - 1
        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] " & "WHERE Offset >= " & endoff & _
            " AND " & "Offset <= " & reg_final & " ;"

        i = 0
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            While Not RS.EOF
                i = i + 1
                stringcmd = "SELECT * FROM [" & strNomeEquip & "_Config] WHERE IndexCanal = " & i & ";"
                RS_Alarme = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
                If Not RS_Alarme.EOF Then
                    RS_Alarme.Edit()
                    ' Stored raw at this point. The decimal-point block that follows reads this
                    ' field back and rescales it, so this block must run before it.
                    RS_Alarme.Fields("Offset").Value = RS.Fields("Valor").Value
                    RS_Alarme.Update(dbUpdateRegular)
                End If
                RS_Alarme.Close()
                RS.MoveNext()
            End While
        End If
        RS.Close()

        '####################################################################################################################
        ''PONTO DECIMAL ENTRADA DE PROCESSO
        '####################################################################################################################

        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] WHERE Mnemonico = 'PD01' ;"
        ' PD01 starts the per-channel decimal-point registers. The value written here is what
        ' every later scaled field reads to choose its divisor.
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            endoff = RS.Fields("Offset").Value
        End If
        RS.Close()

        reg_final = linha + endoff - 1
        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] " & "WHERE Offset >= " & endoff & _
            " AND " & "Offset <= " & reg_final & " ;"

        i = 0
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            While Not RS.EOF
                i = i + 1
                stringcmd = "SELECT * FROM [" & strNomeEquip & "_Config] WHERE IndexCanal = " & i & ";"
                RS_Alarme = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
                If Not RS_Alarme.EOF Then
                    RS_Alarme.Edit()
                    ' PDecimal is written into the edit buffer before the Select reads it back.
                    ' The newly uploaded decimal setting, not the previously stored one, therefore
                    ' governs the rescale of the raw Offset written by the block above.
                    RS_Alarme.Fields("PDecimal").Value = RS.Fields("Valor").Value
                    ' PDecimal chooses the divisor: 0 divides by 1, 1 by
                    ' gcstAsyncOLSendSPLocal_WMP511, 2 by
                    ' gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13, and 3 by 1000. Any other
                    ' PDecimal value matches no case and leaves the field as the raw register.
                    Select Case RS_Alarme.Fields("PDecimal").Value
                        Case 0
                            ' Raw values below 32767 are divided directly. Values of 32767 and
                            ' above take the Else branch, which starts from -1 *
                            ' (gcstOLMonitAllWMT305 - raw) / divisor instead of a plain division.
                            If RS_Alarme.Fields("Offset").Value < 32767 Then
                                RS_Alarme.Fields("Offset").Value = (RS_Alarme.Fields("Offset").Value) / 1
                            Else
                                RS_Alarme.Fields("Offset").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("Offset").Value) / 1)
                                RS_Alarme.Fields("Offset").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("Offset").Value * -1)
                            End If
                        Case 1
                            If RS_Alarme.Fields("Offset").Value < 32767 Then
                                RS_Alarme.Fields("Offset").Value = (RS_Alarme.Fields("Offset").Value) / gcstAsyncOLSendSPLocal_WMP511
                            Else
                                RS_Alarme.Fields("Offset").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("Offset").Value) / gcstAsyncOLSendSPLocal_WMP511)
                                RS_Alarme.Fields("Offset").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("Offset").Value * -1)
                            End If
                        Case 2
                            If RS_Alarme.Fields("Offset").Value < 32767 Then
                                RS_Alarme.Fields("Offset").Value = (RS_Alarme.Fields("Offset").Value) / gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13
                            Else
                                RS_Alarme.Fields("Offset").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("Offset").Value) / gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13)
                                RS_Alarme.Fields("Offset").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("Offset").Value * -1)
                            End If
                        Case 3
                            If RS_Alarme.Fields("Offset").Value < 32767 Then
                                ' Example: a raw Offset of 1234 with PDecimal 3 is stored as 1234
                                ' / 1000 = 1.234.
                                RS_Alarme.Fields("Offset").Value = (RS_Alarme.Fields("Offset").Value) / 1000
                            Else
                                RS_Alarme.Fields("Offset").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("Offset").Value) / 1000)
                                RS_Alarme.Fields("Offset").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("Offset").Value * -1)
                            End If
                    End Select
                    ' One Update commits both the new PDecimal and the rescaled Offset for this
                    ' channel.
                    RS_Alarme.Update(dbUpdateRegular)
                End If
                RS_Alarme.Close()
                RS.MoveNext()
            End While
        End If
        RS.Close()

        '####################################################################################################################
        ''ESCALA MINIMA ENTRADA DE PROCESSO
        '####################################################################################################################

        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] WHERE Mnemonico = 'IL01' ;"
        ' IL01 gives the start of the lower-scale registers. linha is still the _Config row count
        ' here, so the block spans one register per channel.
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            endoff = RS.Fields("Offset").Value
        End If
        RS.Close()

        reg_final = linha + endoff - 1
        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] " & "WHERE Offset >= " & endoff & _
            " AND " & "Offset <= " & reg_final & " ;"

        i = 0
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            While Not RS.EOF
                i = i + 1
                stringcmd = "SELECT * FROM [" & strNomeEquip & "_Config] WHERE IndexCanal = " & i & ";"
                RS_Alarme = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
                If Not RS_Alarme.EOF Then
                    RS_Alarme.Edit()
                    ' The raw lower scale is written first. The Select below then divides it using
                    ' the PDecimal stored on this same row by the decimal-point block.
                    RS_Alarme.Fields("Ind_Min").Value = RS.Fields("Valor").Value
                    ' Uses the same divisor table as the decimal-point block. Example: with
                    ' PDecimal 0, a raw 500 is divided by 1 and stays 500.
                    Select Case RS_Alarme.Fields("PDecimal").Value
                        Case 0
                            If RS_Alarme.Fields("Ind_Min").Value < 32767 Then
                                RS_Alarme.Fields("Ind_Min").Value = (RS_Alarme.Fields("Ind_Min").Value) / 1
                            Else
                                RS_Alarme.Fields("Ind_Min").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("Ind_Min").Value) / 1)
                                RS_Alarme.Fields("Ind_Min").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("Ind_Min").Value * -1)
                            End If
                        Case 1
                            If RS_Alarme.Fields("Ind_Min").Value < 32767 Then
                                RS_Alarme.Fields("Ind_Min").Value = (RS_Alarme.Fields("Ind_Min").Value) / gcstAsyncOLSendSPLocal_WMP511
                            Else
                                RS_Alarme.Fields("Ind_Min").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("Ind_Min").Value) / gcstAsyncOLSendSPLocal_WMP511)
                                RS_Alarme.Fields("Ind_Min").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("Ind_Min").Value * -1)
                            End If
                        Case 2
                            If RS_Alarme.Fields("Ind_Min").Value < 32767 Then
                                RS_Alarme.Fields("Ind_Min").Value = (RS_Alarme.Fields("Ind_Min").Value) / gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13
                            Else
                                RS_Alarme.Fields("Ind_Min").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("Ind_Min").Value) / gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13)
                                RS_Alarme.Fields("Ind_Min").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("Ind_Min").Value * -1)
                            End If
                        Case 3
                            If RS_Alarme.Fields("Ind_Min").Value < 32767 Then
                                RS_Alarme.Fields("Ind_Min").Value = (RS_Alarme.Fields("Ind_Min").Value) / 1000
                            Else
                                RS_Alarme.Fields("Ind_Min").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("Ind_Min").Value) / 1000)
                                RS_Alarme.Fields("Ind_Min").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("Ind_Min").Value * -1)
                            End If

                    End Select
                    RS_Alarme.Update(dbUpdateRegular)
                End If
                RS_Alarme.Close()
                RS.MoveNext()
            End While
        End If
        RS.Close()


        '####################################################################################################################
        ''ESCALA MAXIMA ENTRADA DE PROCESSO
        '####################################################################################################################

        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] WHERE Mnemonico = 'IH01' ;"
        ' IH01 begins the upper-scale registers. They are handled exactly like the lower scale but
        ' stored in Ind_Max.
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            endoff = RS.Fields("Offset").Value
        End If
        RS.Close()

        reg_final = linha + endoff - 1
        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] " & "WHERE Offset >= " & endoff & _
            " AND " & "Offset <= " & reg_final & " ;"

        i = 0
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            While Not RS.EOF
                i = i + 1
                stringcmd = "SELECT * FROM [" & strNomeEquip & "_Config] WHERE IndexCanal = " & i & ";"
                RS_Alarme = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
                If Not RS_Alarme.EOF Then
                    RS_Alarme.Edit()
                    ' Ind_Min and Ind_Max are scaled with the same PDecimal, so both ends of the
                    ' scale come out with the same number of decimals.
                    RS_Alarme.Fields("Ind_Max").Value = RS.Fields("Valor").Value
                    Select Case RS_Alarme.Fields("PDecimal").Value
                        Case 0
                            If RS_Alarme.Fields("Ind_Max").Value < 32767 Then
                                RS_Alarme.Fields("Ind_Max").Value = (RS_Alarme.Fields("Ind_Max").Value) / 1
                            Else
                                RS_Alarme.Fields("Ind_Max").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("Ind_Max").Value) / 1)
                                RS_Alarme.Fields("Ind_Max").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("Ind_Max").Value * -1)
                            End If
                        Case 1
                            If RS_Alarme.Fields("Ind_Max").Value < 32767 Then
                                RS_Alarme.Fields("Ind_Max").Value = (RS_Alarme.Fields("Ind_Max").Value) / gcstAsyncOLSendSPLocal_WMP511
                            Else
                                RS_Alarme.Fields("Ind_Max").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("Ind_Max").Value) / gcstAsyncOLSendSPLocal_WMP511)
                                RS_Alarme.Fields("Ind_Max").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("Ind_Max").Value * -1)
                            End If
                        Case 2
                            If RS_Alarme.Fields("Ind_Max").Value < 32767 Then
                                RS_Alarme.Fields("Ind_Max").Value = (RS_Alarme.Fields("Ind_Max").Value) / gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13
                            Else
                                RS_Alarme.Fields("Ind_Max").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("Ind_Max").Value) / gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13)
                                RS_Alarme.Fields("Ind_Max").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("Ind_Max").Value * -1)
                            End If
                        Case 3
                            If RS_Alarme.Fields("Ind_Max").Value < 32767 Then
                                RS_Alarme.Fields("Ind_Max").Value = (RS_Alarme.Fields("Ind_Max").Value) / 1000
                            Else
                                RS_Alarme.Fields("Ind_Max").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("Ind_Max").Value) / 1000)
                                RS_Alarme.Fields("Ind_Max").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("Ind_Max").Value * -1)
                            End If
                    End Select
                    RS_Alarme.Update(dbUpdateRegular)
                End If
                RS_Alarme.Close()
                RS.MoveNext()
            End While
        End If
        RS.Close()


        ' Clears both alarm flags on every _Config row before the bit-decoding pass. That pass
        ' only ever writes 1 or 2 for a set bit and never writes 0 for a clear one.
        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Config] ;"
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            While Not RS.EOF
                RS.Edit()
                RS.Fields("Alarme_1").Value = 0
                RS.Fields("Alarme_2").Value = 0
                RS.Update(dbUpdateRegular)
                RS.MoveNext()
            End While
        End If
        RS.Close()

        ' aux is reset so that, if none of the four MA rows exist, reg_final falls to endoff - 1
        ' and the decoding block reads nothing.
        aux = 0
        ' ORDER BY Offset ASC makes the first row the lowest of the alarm-map registers, so endoff
        ' becomes the start of their block.
        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] WHERE Mnemonico = 'MA11' OR Mnemonico = 'MA12' OR Mnemonico = 'MA21' OR Mnemonico = 'MA22' ORDER BY Offset ASC  ;"
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            endoff = RS.Fields("Offset").Value
            ' MoveLast comes before RecordCount for the same reason as the _Config count. aux ends
            ' up as how many of the four mnemonics are present, from 1 to 4.
            RS.MoveLast(0)
            aux = RS.RecordCount
        End If
        RS.Close()

        ' Example: with all four present at Offsets 200 to 203, reg_final = 4 + 200 - 1 = 203. The
        ' range query relies on the MA registers sitting at consecutive offsets.
        reg_final = aux + endoff - 1
        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] " & "WHERE Offset >= " & endoff & _
            " AND " & "Offset <= " & reg_final & " ;"

        ' linha is reused as the number of bits to test in each alarm-map word. From here on it
        ' also sets the block length of the retransmission and single-register blocks that follow.
        Select Case lngID_Equipamento
            Case 1, 6
                ' Equipment IDs 1 and 6 test as many bits as this module constant gives.
                linha = gcstAsyncOLSendSPLocal_WMP511
            Case 2, 26
                ' IDs 2 and 26 decode 16 bits per word, covering channels 1 to 16.
                linha = 16
            Case 5
                linha = 16
            ' IDs 3 and 4, and any ID not listed, leave linha unchanged as the _Config row count.
            Case 3

            Case 4

        End Select

        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            While Not RS.EOF
                ' Each alarm-map word is tested bit by bit, and bit y - 1 belongs to IndexCanal y.
                For y = 1 To linha
                    ' 2 ^ (y - 1) is the mask for this channel's bit, and And keeps only that bit.
                    ' Example: Valor 5 (binary 101) with y = 3 gives 5 And 4 = 4, so channel 3 is
                    ' flagged; with y = 2 it gives 5 And 2 = 0, so channel 2 is left alone.
                    inteiro = RS.Fields("Valor").Value And (2 ^ (y - 1))
                    stringcmd = "SELECT * FROM [" & strNomeEquip & "_Config] WHERE IndexCanal = " & y & ";"
                    RS_Alarme = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
                    If Not RS_Alarme.EOF Then
                        RS_Alarme.Edit()
                        ' Option Compare Text makes these mnemonic comparisons case-insensitive.
                        ' MA11 and MA12 set Alarme_1 to 1 or 2, and MA21 and MA22 set Alarme_2 to
                        ' 1 or 2. If both words of a pair have the same channel's bit set,
                        ' whichever row is read later decides the value.
                        If RS.Fields("Mnemonico").Value.ToString = "MA11" Then
                            If inteiro = 2 ^ (y - 1) Then
                                RS_Alarme.Fields("Alarme_1").Value = 1
                            End If
                        ElseIf RS.Fields("Mnemonico").Value.ToString = "MA12" Then
                            If inteiro = 2 ^ (y - 1) Then
                                RS_Alarme.Fields("Alarme_1").Value = 2
                            End If
                        ElseIf RS.Fields("Mnemonico").Value.ToString = "MA21" Then
                            If inteiro = 2 ^ (y - 1) Then
                                RS_Alarme.Fields("Alarme_2").Value = 1
                            End If
                        ElseIf RS.Fields("Mnemonico").Value.ToString = "MA22" Then
                            If inteiro = 2 ^ (y - 1) Then
                                RS_Alarme.Fields("Alarme_2").Value = 2
                            End If
                        End If
                        ' Update runs for every channel row that exists, even when its bit is
                        ' clear. In that case the row is written back unchanged.
                        RS_Alarme.Update(dbUpdateRegular)
                    End If
                    RS_Alarme.Close()
                Next
                RS.MoveNext()
            End While
        End If
        RS.Close()


        '####################################################################################################################
        ''TIPO DE RETRANSMISSAO ENTRADA DE PROCESSO
        '####################################################################################################################

        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] WHERE Mnemonico = 'TR01' ;"
        ' The TR01 block length uses the linha just reassigned from the equipment ID, not the
        ' _Config count.
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            endoff = RS.Fields("Offset").Value
        End If
        RS.Close()

        reg_final = linha + endoff - 1
        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] " & "WHERE Offset >= " & endoff & _
            " AND " & "Offset <= " & reg_final & " ;"

        i = 0
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            While Not RS.EOF
                i = i + 1
                stringcmd = "SELECT * FROM [" & strNomeEquip & "_Config] WHERE IndexCanal = " & i & ";"
                RS_Alarme = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
                If Not RS_Alarme.EOF Then
                    RS_Alarme.Edit()
                    ' The retransmission type is copied raw, with no PDecimal scaling.
                    RS_Alarme.Fields("Tipo_Retrans_PV").Value = RS.Fields("Valor").Value
                    RS_Alarme.Update(dbUpdateRegular)
                End If
                RS_Alarme.Close()
                RS.MoveNext()
            End While
        End If
        RS.Close()

        '####################################################################################################################
        ''LIMITE LOW/FAIXA RETRANSMISSAO ENTRADA DE PROCESSO
        '####################################################################################################################

        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] WHERE Mnemonico = 'RM01' ;"
        ' RM01 registers are stored in Tipo_Retrans_LHigh and then scaled with the channel's
        ' PDecimal, like the input scales.
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            endoff = RS.Fields("Offset").Value
        End If
        RS.Close()

        reg_final = linha + endoff - 1
        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] " & "WHERE Offset >= " & endoff & _
            " AND " & "Offset <= " & reg_final & " ;"

        i = 0
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            While Not RS.EOF
                i = i + 1
                stringcmd = "SELECT * FROM [" & strNomeEquip & "_Config] WHERE IndexCanal = " & i & ";"
                RS_Alarme = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
                If Not RS_Alarme.EOF Then
                    RS_Alarme.Edit()

                    RS_Alarme.Fields("Tipo_Retrans_LHigh").Value = RS.Fields("Valor").Value

                    ' Uses the same divisor table. The field has just been overwritten with the
                    ' raw register, so the division always starts from the uploaded value and
                    ' never from a previously scaled one.
                    Select Case RS_Alarme.Fields("PDecimal").Value
                        Case 0
                            If RS_Alarme.Fields("Tipo_Retrans_LHigh").Value < 32767 Then
                                RS_Alarme.Fields("Tipo_Retrans_LHigh").Value = (RS_Alarme.Fields("Tipo_Retrans_LHigh").Value) / 1
                            Else
                                RS_Alarme.Fields("Tipo_Retrans_LHigh").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("Tipo_Retrans_LHigh").Value) / 1)
                                RS_Alarme.Fields("Tipo_Retrans_LHigh").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("Tipo_Retrans_LHigh").Value * -1)
                            End If
                        Case 1
                            If RS_Alarme.Fields("Tipo_Retrans_LHigh").Value < 32767 Then
                                RS_Alarme.Fields("Tipo_Retrans_LHigh").Value = (RS_Alarme.Fields("Tipo_Retrans_LHigh").Value) / gcstAsyncOLSendSPLocal_WMP511
                            Else
                                RS_Alarme.Fields("Tipo_Retrans_LHigh").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("Tipo_Retrans_LHigh").Value) / gcstAsyncOLSendSPLocal_WMP511)
                                RS_Alarme.Fields("Tipo_Retrans_LHigh").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("Tipo_Retrans_LHigh").Value * -1)
                            End If
                        Case 2
                            If RS_Alarme.Fields("Tipo_Retrans_LHigh").Value < 32767 Then
                                RS_Alarme.Fields("Tipo_Retrans_LHigh").Value = (RS_Alarme.Fields("Tipo_Retrans_LHigh").Value) / gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13
                            Else
                                RS_Alarme.Fields("Tipo_Retrans_LHigh").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("Tipo_Retrans_LHigh").Value) / gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13)
                                RS_Alarme.Fields("Tipo_Retrans_LHigh").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("Tipo_Retrans_LHigh").Value * -1)
                            End If
                        Case 3
                            If RS_Alarme.Fields("Tipo_Retrans_LHigh").Value < 32767 Then
                                RS_Alarme.Fields("Tipo_Retrans_LHigh").Value = (RS_Alarme.Fields("Tipo_Retrans_LHigh").Value) / 1000
                            Else
                                RS_Alarme.Fields("Tipo_Retrans_LHigh").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("Tipo_Retrans_LHigh").Value) / 1000)
                                RS_Alarme.Fields("Tipo_Retrans_LHigh").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("Tipo_Retrans_LHigh").Value * -1)
                            End If
                    End Select

                    RS_Alarme.Update(dbUpdateRegular)
                End If
                RS_Alarme.Close()
                RS.MoveNext()
            End While
        End If
        RS.Close()


        ' RL01 registers fill Tipo_Retrans_LLow in the same way, over a block of the same linha
        ' length.
        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] WHERE Mnemonico = 'RL01' ;"
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            endoff = RS.Fields("Offset").Value
        End If
        RS.Close()

        reg_final = linha + endoff - 1
        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] " & "WHERE Offset >= " & endoff & _
            " AND " & "Offset <= " & reg_final & " ;"

        i = 0
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            While Not RS.EOF
                i = i + 1
                stringcmd = "SELECT * FROM [" & strNomeEquip & "_Config] WHERE IndexCanal = " & i & ";"
                RS_Alarme = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
                If Not RS_Alarme.EOF Then
                    RS_Alarme.Edit()
                    ' The low limit is scaled with the same PDecimal as the high limit, so both
                    ' retransmission limits carry the same decimals.
                    RS_Alarme.Fields("Tipo_Retrans_LLow").Value = RS.Fields("Valor").Value
                    Select Case RS_Alarme.Fields("PDecimal").Value
                        Case 0
                            If RS_Alarme.Fields("Tipo_Retrans_LLow").Value < 32767 Then
                                RS_Alarme.Fields("Tipo_Retrans_LLow").Value = (RS_Alarme.Fields("Tipo_Retrans_LLow").Value) / 1
                            Else
                                RS_Alarme.Fields("Tipo_Retrans_LLow").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("Tipo_Retrans_LLow").Value) / 1)
                                RS_Alarme.Fields("Tipo_Retrans_LLow").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("Tipo_Retrans_LLow").Value * -1)
                            End If
                        Case 1
                            If RS_Alarme.Fields("Tipo_Retrans_LLow").Value < 32767 Then
                                RS_Alarme.Fields("Tipo_Retrans_LLow").Value = (RS_Alarme.Fields("Tipo_Retrans_LLow").Value) / gcstAsyncOLSendSPLocal_WMP511
                            Else
                                RS_Alarme.Fields("Tipo_Retrans_LLow").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("Tipo_Retrans_LLow").Value) / gcstAsyncOLSendSPLocal_WMP511)
                                RS_Alarme.Fields("Tipo_Retrans_LLow").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("Tipo_Retrans_LLow").Value * -1)
                            End If
                        Case 2
                            If RS_Alarme.Fields("Tipo_Retrans_LLow").Value < 32767 Then
                                RS_Alarme.Fields("Tipo_Retrans_LLow").Value = (RS_Alarme.Fields("Tipo_Retrans_LLow").Value) / gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13
                            Else
                                RS_Alarme.Fields("Tipo_Retrans_LLow").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("Tipo_Retrans_LLow").Value) / gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13)
                                RS_Alarme.Fields("Tipo_Retrans_LLow").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("Tipo_Retrans_LLow").Value * -1)
                            End If
                        Case 3
                            If RS_Alarme.Fields("Tipo_Retrans_LLow").Value < 32767 Then
                                RS_Alarme.Fields("Tipo_Retrans_LLow").Value = (RS_Alarme.Fields("Tipo_Retrans_LLow").Value) / 1000
                            Else
                                RS_Alarme.Fields("Tipo_Retrans_LLow").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("Tipo_Retrans_LLow").Value) / 1000)
                                RS_Alarme.Fields("Tipo_Retrans_LLow").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("Tipo_Retrans_LLow").Value * -1)
                            End If
                    End Select

                    RS_Alarme.Update(dbUpdateRegular)
                End If
                RS_Alarme.Close()
                RS.MoveNext()
            End While
        End If
        RS.Close()


        '####################################################################################################################
        'REMOTO OU AUTO GERAL RETRANSMISSAO DE PROCESSO
        '####################################################################################################################

        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] WHERE Mnemonico = 'RRLO' ;"
        ' RRLO is a single register whose value is shared by all channels, rather than one
        ' register per channel.
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            endoff = RS.Fields("Offset").Value
        End If
        RS.Close()
        ' The row is selected by exact Offset rather than by mnemonic, so if several rows share
        ' that offset only the first is used. If RRLO is absent, endoff still holds the RL01
        ' offset and that register is read instead.
        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] WHERE Offset = " & endoff & "  ;"
        i = 0
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            ' The For loop reuses the same RS row for channels 1 to linha and never advances it,
            ' so every channel receives the same value.
            For i = 1 To linha
                stringcmd = "SELECT * FROM [" & strNomeEquip & "_Config] WHERE IndexCanal = " & i & ";"
                RS_Alarme = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
                If Not RS_Alarme.EOF Then
                    RS_Alarme.Edit()
                    ' Channels beyond the _Config rows simply find EOF and are skipped.
                    RS_Alarme.Fields("Retrans_AutoOuLocal").Value = RS.Fields("Valor").Value
                    RS_Alarme.Update(dbUpdateRegular)
                End If
                RS_Alarme.Close()
            Next
        End If
        RS.Close()


        '####################################################################################################################
        'MODO DOS REELS
        '####################################################################################################################

        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] WHERE Mnemonico = 'MODR' ;"
        ' MODR follows the same single-register pattern, and its value is copied to
        ' Config_Modo_Reles on channels 1 to linha.
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            endoff = RS.Fields("Offset").Value
        End If
        RS.Close()
        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] WHERE Offset = " & endoff & "  ;"
        i = 0
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            For i = 1 To linha
                stringcmd = "SELECT * FROM [" & strNomeEquip & "_Config] WHERE IndexCanal = " & i & ";"
                RS_Alarme = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
                If Not RS_Alarme.EOF Then
                    RS_Alarme.Edit()
                    RS_Alarme.Fields("Config_Modo_Reles").Value = RS.Fields("Valor").Value
                    RS_Alarme.Update(dbUpdateRegular)
                End If
                RS_Alarme.Close()
            Next
        End If
        RS.Close()

        '####################################################################################################################
        'CANAL INICIAL E FINAL DE CADA ENTRADA
        '####################################################################################################################

        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] WHERE Mnemonico = 'INI' ;"
        ' INI follows the same pattern: one value is written to Canal_Inicial on every channel up
        ' to linha.
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            endoff = RS.Fields("Offset").Value
        End If
        RS.Close()
        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] WHERE Offset = " & endoff & "  ;"
        i = 0
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            For i = 1 To linha
                stringcmd = "SELECT * FROM [" & strNomeEquip & "_Config] WHERE IndexCanal = " & i & ";"
                RS_Alarme = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
                If Not RS_Alarme.EOF Then
                    RS_Alarme.Edit()
                    RS_Alarme.Fields("Canal_Inicial").Value = RS.Fields("Valor").Value
                    RS_Alarme.Update(dbUpdateRegular)
                End If
                RS_Alarme.Close()
            Next
        End If
        RS.Close()

        '####################################################################################################################
        'TEMPO DE VARREDURA DE CADA ENTRADA
        '####################################################################################################################

        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] WHERE Mnemonico = 'TSCA' ;"
        ' TSCA gives one value that is copied into Tempo_Varredura for channels 1 to linha.
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            endoff = RS.Fields("Offset").Value
        End If
        RS.Close()
        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] WHERE Offset = " & endoff & "  ;"
        i = 0
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            For i = 1 To linha
                stringcmd = "SELECT * FROM [" & strNomeEquip & "_Config] WHERE IndexCanal = " & i & ";"
                RS_Alarme = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
                If Not RS_Alarme.EOF Then
                    RS_Alarme.Edit()
                    RS_Alarme.Fields("Tempo_Varredura").Value = RS.Fields("Valor").Value
                    RS_Alarme.Update(dbUpdateRegular)
                End If
                RS_Alarme.Close()
            Next
        End If
        RS.Close()

        '####################################################################################################################
        'HISTERESE  DO ALARME 1 DE CADA ENTRADA
        '####################################################################################################################

        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Alarm] WHERE Alarme = 1 ;"
        ' From here on the blocks target _Alarm rows, so linha is reset to the count of rows with
        ' Alarme = 1. If there are none, linha keeps the bit count set from the equipment ID.
        RS_Alarme = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS_Alarme.EOF Then
            RS_Alarme.MoveLast(0)
            ' Example: 8 rows with Alarme = 1 make each following block span 8 registers.
            linha = RS_Alarme.RecordCount
        End If
        RS_Alarme.Close()

        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] WHERE Mnemonico = 'H101' ;"
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            endoff = RS.Fields("Offset").Value
        End If
        RS.Close()

        ' The alarm-1 hysteresis registers begin at H101 and span linha registers.
        reg_final = linha + endoff - 1
        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] " & "WHERE Offset >= " & endoff & _
            " AND " & "Offset <= " & reg_final & " ;"

        i = 0
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            While Not RS.EOF
                i = i + 1
                ' Each _Alarm row is identified by channel and alarm number together, so alarm 1
                ' and alarm 2 of the same channel are separate rows.
                stringcmd = "SELECT * FROM [" & strNomeEquip & "_Alarm] WHERE IndexCanal = " & i & _
                    " AND " & "Alarme = 1  ;"
                RS_Alarme = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
                If Not RS_Alarme.EOF Then
                    RS_Alarme.Edit()
                    ' The raw hysteresis goes into the edit buffer first, and the Select below
                    ' rescales it in place.
                    RS_Alarme.Fields("Histerese").Value = RS.Fields("Valor").Value
                    stringcmd = "SELECT * FROM [" & strNomeEquip & "_Config] WHERE IndexCanal = " & i & ";"
                    ' The channel's decimal setting lives in _Config rather than _Alarm, so a
                    ' second recordset is opened while the _Alarm row is still being edited.
                    RS_Config = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)

                    ' RS_Config is read without an EOF check. A channel that has an _Alarm row but
                    ' no _Config row makes this read raise an error, which sends control to
                    ' EntradaErro.
                    Select Case RS_Config.Fields("PDecimal").Value
                        Case 0
                            If RS_Alarme.Fields("Histerese").Value < 32767 Then
                                RS_Alarme.Fields("Histerese").Value = (RS_Alarme.Fields("Histerese").Value) / 1
                            Else
                                RS_Alarme.Fields("Histerese").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("Histerese").Value) / 1)
                                RS_Alarme.Fields("Histerese").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("Histerese").Value * -1)
                            End If
                        Case 1
                            If RS_Alarme.Fields("Histerese").Value < 32767 Then
                                RS_Alarme.Fields("Histerese").Value = (RS_Alarme.Fields("Histerese").Value) / gcstAsyncOLSendSPLocal_WMP511
                            Else
                                RS_Alarme.Fields("Histerese").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("Histerese").Value) / gcstAsyncOLSendSPLocal_WMP511)
                                RS_Alarme.Fields("Histerese").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("Histerese").Value * -1)
                            End If
                        Case 2
                            If RS_Alarme.Fields("Histerese").Value < 32767 Then
                                RS_Alarme.Fields("Histerese").Value = (RS_Alarme.Fields("Histerese").Value) / gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13
                            Else
                                RS_Alarme.Fields("Histerese").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("Histerese").Value) / gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13)
                                RS_Alarme.Fields("Histerese").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("Histerese").Value * -1)
                            End If
                        Case 3
                            If RS_Alarme.Fields("Histerese").Value < 32767 Then
                                RS_Alarme.Fields("Histerese").Value = (RS_Alarme.Fields("Histerese").Value) / 1000
                            Else
                                RS_Alarme.Fields("Histerese").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("Histerese").Value) / 1000)
                                RS_Alarme.Fields("Histerese").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("Histerese").Value * -1)
                            End If

                    End Select

                    ' RS_Config is closed before the Update, so it is opened and closed once per
                    ' channel.
                    RS_Config.Close()

                    RS_Alarme.Update(dbUpdateRegular)
                End If
                RS_Alarme.Close()
                RS.MoveNext()
            End While
        End If
        RS.Close()

        '####################################################################################################################
        'HISTERESE DO ALARME 2 DE CADA ENTRADA
        '####################################################################################################################

        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] WHERE Mnemonico = 'H201' ;"
        ' The H201 block reuses the same linha, so it spans as many registers as there are alarm-1
        ' rows.
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            endoff = RS.Fields("Offset").Value
        End If
        RS.Close()

        reg_final = linha + endoff - 1
        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] " & "WHERE Offset >= " & endoff & _
            " AND " & "Offset <= " & reg_final & " ;"

        i = 0
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            While Not RS.EOF
                i = i + 1
                ' Only rows with Alarme = 2 are touched, so the alarm-1 hysteresis written above
                ' is left intact.
                stringcmd = "SELECT * FROM [" & strNomeEquip & "_Alarm] WHERE IndexCanal = " & i & _
                    " AND " & "Alarme = 2;"
                RS_Alarme = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
                If Not RS_Alarme.EOF Then
                    RS_Alarme.Edit()
                    RS_Alarme.Fields("Histerese").Value = RS.Fields("Valor").Value
                    stringcmd = "SELECT * FROM [" & strNomeEquip & "_Config] WHERE IndexCanal = " & i & ";"
                    RS_Config = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)

                    Select Case RS_Config.Fields("PDecimal").Value
                        Case 0
                            If RS_Alarme.Fields("Histerese").Value < 32767 Then
                                RS_Alarme.Fields("Histerese").Value = (RS_Alarme.Fields("Histerese").Value) / 1
                            Else
                                RS_Alarme.Fields("Histerese").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("Histerese").Value) / 1)
                                RS_Alarme.Fields("Histerese").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("Histerese").Value * -1)
                            End If
                        Case 1
                            If RS_Alarme.Fields("Histerese").Value < 32767 Then
                                RS_Alarme.Fields("Histerese").Value = (RS_Alarme.Fields("Histerese").Value) / gcstAsyncOLSendSPLocal_WMP511
                            Else
                                RS_Alarme.Fields("Histerese").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("Histerese").Value) / gcstAsyncOLSendSPLocal_WMP511)
                                RS_Alarme.Fields("Histerese").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("Histerese").Value * -1)
                            End If
                        Case 2
                            If RS_Alarme.Fields("Histerese").Value < 32767 Then
                                RS_Alarme.Fields("Histerese").Value = (RS_Alarme.Fields("Histerese").Value) / gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13
                            Else
                                RS_Alarme.Fields("Histerese").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("Histerese").Value) / gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13)
                                RS_Alarme.Fields("Histerese").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("Histerese").Value * -1)
                            End If
                        Case 3
                            If RS_Alarme.Fields("Histerese").Value < 32767 Then
                                RS_Alarme.Fields("Histerese").Value = (RS_Alarme.Fields("Histerese").Value) / 1000
                            Else
                                RS_Alarme.Fields("Histerese").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("Histerese").Value) / 1000)
                                RS_Alarme.Fields("Histerese").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("Histerese").Value * -1)
                            End If
                    End Select

                    RS_Config.Close()

                    RS_Alarme.Update(dbUpdateRegular)
                End If
                RS_Alarme.Close()
                RS.MoveNext()
            End While
        End If
        RS.Close()

        '####################################################################################################################
        'Acao de Controle DO ALARME 1 DE CADA ENTRADA
        '####################################################################################################################

        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] WHERE Mnemonico = 'C101' ;"
        ' The C101 registers are copied raw into Cond_Alarme of each alarm-1 row, with no PDecimal
        ' lookup.
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            endoff = RS.Fields("Offset").Value
        End If
        RS.Close()

        ' Same block length as the hysteresis blocks, since linha has not changed since the
        ' alarm-1 count.
        reg_final = linha + endoff - 1
        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] " & "WHERE Offset >= " & endoff & _
            " AND " & "Offset <= " & reg_final & " ;"

        i = 0
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            While Not RS.EOF
                i = i + 1
                stringcmd = "SELECT * FROM [" & strNomeEquip & "_Alarm] WHERE IndexCanal = " & i & _
                " AND " & "Alarme = 1 ;"

                RS_Alarme = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
                If Not RS_Alarme.EOF Then
                    RS_Alarme.Edit()
                    RS_Alarme.Fields("Cond_Alarme").Value = RS.Fields("Valor").Value
                    RS_Alarme.Update(dbUpdateRegular)
                End If
                RS_Alarme.Close()
                RS.MoveNext()
            End While
        End If
        RS.Close()


        '####################################################################################################################
        'Acao de Controle DO ALARME 2 DE CADA ENTRADA
        '####################################################################################################################

        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] WHERE Mnemonico = 'C201' ;"
        ' C201 does the same for alarm-2 rows, writing Cond_Alarme on rows with Alarme = 2.
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            endoff = RS.Fields("Offset").Value
        End If
        RS.Close()

        reg_final = linha + endoff - 1
        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] " & "WHERE Offset >= " & endoff & _
            " AND " & "Offset <= " & reg_final & " ;"

        i = 0
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            While Not RS.EOF
                i = i + 1
                stringcmd = "SELECT * FROM [" & strNomeEquip & "_Alarm] WHERE IndexCanal = " & i & _
                " AND " & "Alarme = 2 ;"
                RS_Alarme = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
                If Not RS_Alarme.EOF Then
                    RS_Alarme.Edit()
                    RS_Alarme.Fields("Cond_Alarme").Value = RS.Fields("Valor").Value
                    RS_Alarme.Update(dbUpdateRegular)
                End If
                RS_Alarme.Close()
                RS.MoveNext()
            End While
        End If
        RS.Close()

        '####################################################################################################################
        'Tempo de Espera do Alarme 1 de cada Entrada 
        '####################################################################################################################

        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] WHERE Mnemonico = 'T101' ;"
        ' The T101 registers are copied unscaled into Espera of each alarm-1 row.
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            endoff = RS.Fields("Offset").Value
        End If
        RS.Close()

        reg_final = linha + endoff - 1
        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] " & "WHERE Offset >= " & endoff & _
            " AND " & "Offset <= " & reg_final & " ;"

        i = 0
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            While Not RS.EOF
                i = i + 1
                stringcmd = "SELECT * FROM [" & strNomeEquip & "_Alarm] WHERE IndexCanal = " & i & _
                " AND " & "Alarme = 1 ;"
                RS_Alarme = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
                If Not RS_Alarme.EOF Then
                    RS_Alarme.Edit()
                    RS_Alarme.Fields("Espera").Value = RS.Fields("Valor").Value
                    RS_Alarme.Update(dbUpdateRegular)
                End If
                RS_Alarme.Close()
                RS.MoveNext()
            End While
        End If
        RS.Close()

        '####################################################################################################################
        'Tempo de Espera do Alarme 2 de cada Entrada 
        '####################################################################################################################

        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] WHERE Mnemonico = 'T201' ;"
        ' T201 does the same for alarm 2, again over a linha-sized block.
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            endoff = RS.Fields("Offset").Value
        End If
        RS.Close()

        reg_final = linha + endoff - 1
        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] " & "WHERE Offset >= " & endoff & _
            " AND " & "Offset <= " & reg_final & " ;"

        i = 0
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            While Not RS.EOF
                i = i + 1
                stringcmd = "SELECT * FROM [" & strNomeEquip & "_Alarm] WHERE IndexCanal = " & i & _
                " AND " & "Alarme = 2 ;"
                RS_Alarme = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
                If Not RS_Alarme.EOF Then
                    RS_Alarme.Edit()
                    RS_Alarme.Fields("Espera").Value = RS.Fields("Valor").Value
                    RS_Alarme.Update(dbUpdateRegular)
                End If
                RS_Alarme.Close()
                RS.MoveNext()
            End While
        End If
        RS.Close()


        '####################################################################################################################
        'SET-POINT DO ALARME 1 DE CADA ENTRADA
        '####################################################################################################################

        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] WHERE Mnemonico = 'S101' ;"
        ' The S101 set-points are scaled like the hysteresis, using the channel's PDecimal read
        ' from _Config.
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            endoff = RS.Fields("Offset").Value
        End If
        RS.Close()

        reg_final = linha + endoff - 1
        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] " & "WHERE Offset >= " & endoff & _
            " AND " & "Offset <= " & reg_final & " ;"

        i = 0
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            While Not RS.EOF
                i = i + 1
                stringcmd = "SELECT * FROM [" & strNomeEquip & "_Alarm] WHERE IndexCanal = " & i & _
                " AND " & "Alarme = 1 ;"
                RS_Alarme = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
                If Not RS_Alarme.EOF Then
                    RS_Alarme.Edit()
                    ' The raw value is written first so that the Select below divides the uploaded
                    ' register. Example: a raw 750 with PDecimal 3 is stored as 0.75.
                    RS_Alarme.Fields("SetPoint").Value = RS.Fields("Valor").Value
                    stringcmd = "SELECT * FROM [" & strNomeEquip & "_Config] WHERE IndexCanal = " & i & ";"
                    RS_Config = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
                    ' Same EOF-free read of RS_Config as in the hysteresis blocks, with the same
                    ' jump to the handler when the channel has no _Config row.
                    Select Case RS_Config.Fields("PDecimal").Value
                        Case 0
                            If RS_Alarme.Fields("SetPoint").Value < 32767 Then
                                RS_Alarme.Fields("SetPoint").Value = (RS_Alarme.Fields("SetPoint").Value) / 1
                            Else
                                RS_Alarme.Fields("SetPoint").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("SetPoint").Value) / 1)
                                RS_Alarme.Fields("SetPoint").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("SetPoint").Value * -1)
                            End If
                        Case 1
                            If RS_Alarme.Fields("SetPoint").Value < 32767 Then
                                RS_Alarme.Fields("SetPoint").Value = (RS_Alarme.Fields("SetPoint").Value) / gcstAsyncOLSendSPLocal_WMP511
                            Else
                                RS_Alarme.Fields("SetPoint").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("SetPoint").Value) / gcstAsyncOLSendSPLocal_WMP511)
                                RS_Alarme.Fields("SetPoint").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("SetPoint").Value * -1)
                            End If
                        Case 2
                            If RS_Alarme.Fields("SetPoint").Value < 32767 Then
                                RS_Alarme.Fields("SetPoint").Value = (RS_Alarme.Fields("SetPoint").Value) / gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13
                            Else
                                RS_Alarme.Fields("SetPoint").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("SetPoint").Value) / gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13)
                                RS_Alarme.Fields("SetPoint").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("SetPoint").Value * -1)
                            End If
                        Case 3
                            If RS_Alarme.Fields("SetPoint").Value < 32767 Then
                                RS_Alarme.Fields("SetPoint").Value = (RS_Alarme.Fields("SetPoint").Value) / 1000
                            Else
                                RS_Alarme.Fields("SetPoint").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("SetPoint").Value) / 1000)
                                RS_Alarme.Fields("SetPoint").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("SetPoint").Value * -1)
                            End If

                    End Select

                    RS_Config.Close()

                    RS_Alarme.Update(dbUpdateRegular)
                End If
                RS_Alarme.Close()
                RS.MoveNext()
            End While
        End If
        RS.Close()

        '####################################################################################################################
        'SET-POINT DO ALARME 2 DE CADA ENTRADA
        '####################################################################################################################


        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] WHERE Mnemonico = 'S201' ;"
        ' S201 repeats the set-point handling for alarm-2 rows. It is the last block, so an error
        ' here still leaves every earlier block written.
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            endoff = RS.Fields("Offset").Value
        End If
        RS.Close()

        reg_final = linha + endoff - 1
        stringcmd = "SELECT * FROM [" & strNomeEquip & "_Modbus] " & "WHERE Offset >= " & endoff & _
            " AND " & "Offset <= " & reg_final & " ;"

        i = 0
        RS = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
        If Not RS.EOF Then
            While Not RS.EOF
                i = i + 1
                stringcmd = "SELECT * FROM [" & strNomeEquip & "_Alarm] WHERE IndexCanal = " & i & _
                " AND " & "Alarme = 2 ;"
                RS_Alarme = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
                If Not RS_Alarme.EOF Then
                    RS_Alarme.Edit()
                    RS_Alarme.Fields("SetPoint").Value = RS.Fields("Valor").Value
                    stringcmd = "SELECT * FROM [" & strNomeEquip & "_Config] WHERE IndexCanal = " & i & ";"
                    RS_Config = gdbTrab.OpenRecordset(stringcmd, dbOpenDynaset)
                    Select Case RS_Config.Fields("PDecimal").Value
                        Case 0
                            If RS_Alarme.Fields("SetPoint").Value < 32767 Then
                                RS_Alarme.Fields("SetPoint").Value = (RS_Alarme.Fields("SetPoint").Value) / 1
                            Else
                                RS_Alarme.Fields("SetPoint").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("SetPoint").Value) / 1)
                                RS_Alarme.Fields("SetPoint").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("SetPoint").Value * -1)
                            End If
                        Case 1
                            If RS_Alarme.Fields("SetPoint").Value < 32767 Then
                                RS_Alarme.Fields("SetPoint").Value = (RS_Alarme.Fields("SetPoint").Value) / gcstAsyncOLSendSPLocal_WMP511
                            Else
                                RS_Alarme.Fields("SetPoint").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("SetPoint").Value) / gcstAsyncOLSendSPLocal_WMP511)
                                RS_Alarme.Fields("SetPoint").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("SetPoint").Value * -1)
                            End If
                        Case 2
                            If RS_Alarme.Fields("SetPoint").Value < 32767 Then
                                RS_Alarme.Fields("SetPoint").Value = (RS_Alarme.Fields("SetPoint").Value) / gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13
                            Else
                                RS_Alarme.Fields("SetPoint").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("SetPoint").Value) / gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13)
                                RS_Alarme.Fields("SetPoint").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("SetPoint").Value * -1)
                            End If
                        Case 3
                            If RS_Alarme.Fields("SetPoint").Value < 32767 Then
                                RS_Alarme.Fields("SetPoint").Value = (RS_Alarme.Fields("SetPoint").Value) / 1000
                            Else
                                RS_Alarme.Fields("SetPoint").Value = -1 * ((gcstOLMonitAllWMT305 - RS_Alarme.Fields("SetPoint").Value) / 1000)
                                RS_Alarme.Fields("SetPoint").Value = (gcstOLMonitAllWMT305 - RS_Alarme.Fields("SetPoint").Value * -1)
                            End If
                    End Select

                    RS_Config.Close()

                    RS_Alarme.Update(dbUpdateRegular)
                End If
                RS_Alarme.Close()
                RS.MoveNext()
            End While
        End If
        RS.Close()


        ' The normal exit skips the handler and keeps the True set at the start.
        Exit Function

' Reached from any runtime error raised after On Error GoTo. The function stops at the failing
' block, and the blocks after it are not run.
EntradaErro:
        Mod_Funbool_UpdateUpload = False
        Exit Function
    End Function

End Module
