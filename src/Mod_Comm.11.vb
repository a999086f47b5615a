' Copies the values that an upload left in the equipment's Modbus table (rows of Mnemonico, Offset
' and Valor) into that equipment's Config and Alarm tables, all through the shared DAO database
' gdbTrab. Each pass looks up the Offset of a starting mnemonic, builds the range from that Offset
' to Offset + channel count - 1, and walks the Modbus rows in that range, giving the n-th returned
' row to channel IndexCanal = n. The passes run in a fixed order: sensor type, offset, decimal
' places (which also rescale the offset), minimum, maximum, general alarm bits, frequency, then
' the per-alarm hysteresis, condition, wait and setpoint values, and a burnout value for one
' device type. OffSet, Tamanho, QtdCanais and the counter x are shared by every pass and
' reassigned as it goes, and QtdCanais changes meaning partway through. The function returns True
' unless any step raises an exception, in which case it returns False and the remaining passes are
' skipped.
Option Compare Text

Imports System.Threading.Thread
Imports System.Net.Sockets
Imports MathNet.Numerics.LinearAlgebra
Imports CCRC = Garravel.Mod_Constantes_Acessos_CCRC ''convenção cliente - servidor
Imports CCRCarq = Garravel.Mod_Constantes_TCPFila_Arquivos

Partial Module Mod_Comm



    ''' <summary>
    ''' Returns True when every pass finished and False when any pass threw. Table names are built
    ''' by appending "_Config", "_Modbus" or "_Alarm" to the equipment name, so all three tables
    ''' must exist for that name. Because of Option Compare Text, the comparisons of Mnemonico
    ''' against "MA11", "MA12", "MA21" and "MA22" ignore letter case.
    ''' </summary>
    Public Function Mod_Funbool_UpdateUploadWUC711() As Boolean
        ''   Ajustes pontuais,
        ''       sem necessidade de criar rotinas de circtagem
        ''       para cada caso

        ''       ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''       '' AO UPLOAD:-------------------------------------------------------------------------------
        ''       ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        ''       --------------------  [ GERAL ]  --------------------
        ''               Freqüência unid engenharia              ***
        ''               Alarmes                                 ***

        ''       --------------------  [ CANAL ]    --------------------
        ''               Tipo sensor                             ***
        ''               Offset                                  ***
        ''               PDecimal    escala                      ***
        ''                   Ala_Ind                             ???
        ''                   Vlambda                             ???
        ''                   Epsilon                             ???
        ''               Ind_Min                                 ***
        ''               Ind_Max                                 ***
        ''               Expoente                                ???
        ''               Unid_Eng                                ???
        ''               Ala_Hist, Cond, SetPoint                ***
        ''               Espera                                  ***
        ''       ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''       ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ''       ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''


        Dim Query As String = String.Empty
        ' Starts as False because it has no initializer. It becomes True only when an OF01 row
        ' exists, and the Offset pass is skipped without it.
        Dim Tab As Boolean
        Dim strSQL As String = String.Empty
        Dim ss3 As String
        ' Reused for every Config lookup. Each pass opens and closes it once per channel, so at
        ' most one Config recordset is open at a time.
        Dim rst_Table As DAO.Recordset     ''   Para os cálculos
        Dim rst_Modbus As DAO.Recordset     ''   Para os cálculos
        Dim rst_Alarm As DAO.Recordset

        ' At first this holds the number of Config rows, and it sizes the TS01, OF01, PD01, IL01
        ' and IH01 ranges. The device-type Select then overwrites it, and later it holds the count
        ' of Alarm rows with Alarme = 1, which sizes the H, C, T and S ranges.
        Dim QtdCanais As Short = 0
        ' Holds the first Modbus offset of the current pass. When a start mnemonic is missing, the
        ' value from the previous pass is kept and reused.
        Dim OffSet As Short = 0
        Dim OffSetE As Short = 0
        ' Holds the last Modbus offset of the current pass, inclusive: OffSet + count - 1.
        Dim Tamanho As Short = 0

        Dim Num As Integer
        Dim Aux As Integer

        ' These are filled by FunGetFirmwareVersion and read only by the burnout check near the
        ' end.
        Dim FWversion As Integer = 0
        Dim FWrevision As Integer = 0
        Dim FWbuild As Integer = 0
        ' Runs before the Try, so an exception here reaches the caller instead of becoming a False
        ' result.
        FunGetFirmwareVersion(FWversion, FWrevision, FWbuild)

        ' Serves as the channel number in each pass. It is reset to 0 before each range walk and
        ' incremented per Modbus row, so the first row maps to IndexCanal 1.
        Dim x As Short

        Try
            ' Set to True first, so only the Catch below can produce False.
            Mod_Funbool_UpdateUploadWUC711 = True

            Dim EquiId As Integer = 0
            Dim EquiNome As String = ""
            ' EquiId selects the device-specific branches further down. EquiNome prefixes every
            ' table name used in this function.
            Sub_GetIDandNomeEqui(EquiId, EquiNome)


            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '''  ARRUMAÇÕES do BD_EQUIPAMENTO:-------------------------------------------------
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            '''  Para ver o tamanho da Config Table:-------------------------------------------------------
            rst_Table = gdbTrab.OpenRecordset(EquiNome & "_" & "Config", DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' A DAO dynaset reports only the records it has visited so far, so MoveLast is needed
            ' before RecordCount gives the full count. An empty table leaves QtdCanais at 0, and
            ' every later range is then empty.
            If (rst_Table.EOF = False) Then
                rst_Table.MoveLast()
                QtdCanais = rst_Table.RecordCount
            End If
            rst_Table.Close()
            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''


            '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            strSQL = "SELECT * FROM [" & EquiNome & "_" & "Modbus]" & " WHERE Mnemonico = 'TS01' ;"
            ' TS01 marks the first sensor-type register. If it is absent, OffSet stays 0 and the
            ' range starts at offset 0.
            rst_Modbus = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If (rst_Modbus.EOF = False) Then
                OffSet = rst_Modbus("Offset").Value       'Ok
            End If
            rst_Modbus.Close()

            ' Worked example: 4 Config rows and TS01 at offset 100 give Tamanho 103, so the
            ' registers at offsets 100 through 103 are read.
            Tamanho = (QtdCanais + OffSet) - 1              ''''''    <OFFSET E REGISTRO FINAL> 

            ' The query has no ORDER BY, so the channel that a register reaches depends on the
            ' order in which the rows are returned, not on the value of its Offset.
            strSQL = "SELECT * FROM [" & EquiNome & "_" & "Modbus" & "]" & " WHERE Offset >= " & OffSet & " AND Offset <= " & Tamanho & " ;"
            x = 0
            rst_Modbus = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If (rst_Modbus.EOF = False) Then
                While (rst_Modbus.EOF = False)
                    x = x + 1
                    ' A missing Config row for channel x is skipped without error, and the Modbus
                    ' row is still consumed.
                    strSQL = "SELECT * FROM [" & EquiNome & "_" & "Config" & "]" & " WHERE IndexCanal = " & x & ";"
                    rst_Table = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                    If (rst_Table.EOF = False) Then
                        rst_Table.Edit()
                        ' The raw register value is stored as-is, with no scaling.
                        rst_Table("TipoSensor").Value = rst_Modbus("Valor").Value       'Ok
                        rst_Table.Update()
                    End If
                    rst_Table.Close()
                    rst_Modbus.MoveNext()
                End While
            End If
            rst_Modbus.Close()
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

            strSQL = "SELECT * FROM [" & EquiNome & "_" & "Modbus]" & " WHERE Mnemonico = 'OF01' ;"
            ' Setting Tab here is what allows the Offset pass below to run. Without OF01, OffSet
            ' keeps the PD01-independent TS01 value and the pass is not performed.
            rst_Modbus = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If (rst_Modbus.EOF = False) Then
                OffSet = rst_Modbus("Offset").Value       'Ok
                Tab = True
            End If
            rst_Modbus.Close()

            Tamanho = (QtdCanais + OffSet) - 1              ''''''    <OFFSET E REGISTRO FINAL> 

            strSQL = "SELECT * FROM [" & EquiNome & "_" & "Modbus" & "]" & " WHERE Offset >= " & OffSet & " AND Offset <= " & Tamanho & " ;"
            x = 0
            rst_Modbus = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            ' Both conditions must hold: OF01 was found and the range contains rows.
            If (Tab AndAlso rst_Modbus.EOF = False) Then
                While (rst_Modbus.EOF = False)
                    x = x + 1
                    strSQL = "SELECT * FROM [" & EquiNome & "_" & "Config" & "]" & " WHERE IndexCanal = " & x & ";"
                    rst_Table = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                    If (rst_Table.EOF = False) Then
                        rst_Table.Edit()
                        ' The raw value is stored unscaled at this point. The PD01 pass that
                        ' follows divides it once PDecimal is known, so this pass must run before
                        ' that one.
                        rst_Table("Offset").Value = rst_Modbus("Valor").Value
                        rst_Table.Update()
                    End If
                    rst_Table.Close()
                    rst_Modbus.MoveNext()
                End While
            End If
            rst_Modbus.Close()

            strSQL = "SELECT * FROM [" & EquiNome & "_" & "Modbus]" & " WHERE Mnemonico = 'PD01' ;"
            ' PD01 holds one decimal-places register per channel. Its pass sets PDecimal and, in
            ' the same edit, rescales the Offset written by the previous pass.
            rst_Modbus = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If (rst_Modbus.EOF = False) Then
                OffSet = rst_Modbus("Offset").Value       'Ok
            End If
            rst_Modbus.Close()

            Tamanho = (QtdCanais + OffSet) - 1              ''''''    <OFFSET E REGISTRO FINAL> 

            strSQL = "SELECT * FROM [" & EquiNome & "_" & "Modbus" & "]" & " WHERE Offset >= " & OffSet & " AND Offset <= " & Tamanho & " ;"
            x = 0
            rst_Modbus = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If (rst_Modbus.EOF = False) Then
                While (rst_Modbus.EOF = False)
                    x = x + 1
                    strSQL = "SELECT * FROM [" & EquiNome & "_" & "Config" & "]" & " WHERE IndexCanal = " & x & ";"
                    rst_Table = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                    If (rst_Table.EOF = False) Then
                        rst_Table.Edit()

                        ' PDecimal is written before the Select reads it back, so the scaling uses
                        ' the new value and not the old one.
                        rst_Table("PDecimal").Value = rst_Modbus("Valor").Value       'Ok

                        ' Only PDecimal values 0 to 3 are handled. Any other value leaves Offset
                        ' as the raw register value.
                        Select Case rst_Table("PDecimal").Value
                            Case 0
                                ' Raw values below 32767 are divided directly. Values of 32767 and
                                ' above take the Else path. For Case 0 the divisor is 1, so both
                                ' paths store the value unchanged.
                                If (rst_Table("Offset").Value < 32767) Then
                                    rst_Table("Offset").Value = rst_Table("Offset").Value / 1
                                Else
                                    ' Together with the next line, the Else path stores
                                    ' gcstOLMonitAllWMT305 - (gcstOLMonitAllWMT305 - v) / d, where
                                    ' d is the divisor for the case. The first line keeps the
                                    ' negated quotient and the second reverses the sign.
                                    rst_Table("Offset").Value = (-1) * ((gcstOLMonitAllWMT305 - rst_Table("Offset").Value) / 1)
                                    rst_Table("Offset").Value = gcstOLMonitAllWMT305 - (rst_Table("Offset").Value * (-1))
                                End If

                            Case 1
                                If (rst_Table("Offset").Value < 32767) Then
                                    ' Case 1 divides by gcstAsyncOLSendSPLocal_WMP511. The Else
                                    ' path uses the same divisor inside the two-line form.
                                    rst_Table("Offset").Value = rst_Table("Offset").Value / gcstAsyncOLSendSPLocal_WMP511
                                Else
                                    rst_Table("Offset").Value = (-1) * ((gcstOLMonitAllWMT305 - rst_Table("Offset").Value) / gcstAsyncOLSendSPLocal_WMP511)
                                    rst_Table("Offset").Value = gcstOLMonitAllWMT305 - (rst_Table("Offset").Value * (-1))
                                End If

                            Case 2
                                If (rst_Table("Offset").Value < 32767) Then
                                    ' Case 2 divides by
                                    ' gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13.
                                    rst_Table("Offset").Value = rst_Table("Offset").Value / gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13
                                Else
                                    rst_Table("Offset").Value = (-1) * ((gcstOLMonitAllWMT305 - rst_Table("Offset").Value) / gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13)
                                    rst_Table("Offset").Value = gcstOLMonitAllWMT305 - (rst_Table("Offset").Value * (-1))
                                End If

                            Case 3
                                If (rst_Table("Offset").Value < 32767) Then
                                    ' Case 3 divides by 1000. Example: a raw value of 1500 is
                                    ' stored as 1.5.
                                    rst_Table("Offset").Value = rst_Table("Offset").Value / 1000
                                Else
                                    rst_Table("Offset").Value = (-1) * ((gcstOLMonitAllWMT305 - rst_Table("Offset").Value) / 1000)
                                    rst_Table("Offset").Value = gcstOLMonitAllWMT305 - (rst_Table("Offset").Value * (-1))
                                End If
                        End Select

                        ' A single Update commits both PDecimal and the rescaled Offset.
                        rst_Table.Update()
                    End If
                    rst_Table.Close()
                    rst_Modbus.MoveNext()
                End While
            End If
            rst_Modbus.Close()
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

            strSQL = "SELECT * FROM [" & EquiNome & "_" & "Modbus]" & " WHERE Mnemonico = 'IL01' ;"
            ' IL01 starts the per-channel minimum-indication registers, and the range is again
            ' sized by the Config row count.
            rst_Modbus = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If (rst_Modbus.EOF = False) Then
                OffSet = rst_Modbus("Offset").Value       'Ok
            End If
            rst_Modbus.Close()

            Tamanho = (QtdCanais + OffSet) - 1              ''''''    <OFFSET E REGISTRO FINAL> 

            strSQL = "SELECT * FROM [" & EquiNome & "_" & "Modbus" & "]" & " WHERE Offset >= " & OffSet & " AND Offset <= " & Tamanho & " ;"
            x = 0
            rst_Modbus = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If (rst_Modbus.EOF = False) Then
                While (rst_Modbus.EOF = False)
                    x = x + 1
                    strSQL = "SELECT * FROM [" & EquiNome & "_" & "Config" & "]" & " WHERE IndexCanal = " & x & ";"
                    rst_Table = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                    If (rst_Table.EOF = False) Then
                        rst_Table.Edit()

                        ' The raw minimum is written first and then scaled in place, using the
                        ' PDecimal that the PD01 pass stored on the same Config row.
                        rst_Table("Ind_Min").Value = rst_Modbus("Valor").Value
                        ' This depends on the PD01 pass having run earlier. The scaling cases and
                        ' the 32767 split are the same as for Offset.
                        Select Case rst_Table("PDecimal").Value
                            Case 0
                                If (rst_Table("Ind_Min").Value < 32767) Then
                                    rst_Table("Ind_Min").Value = rst_Table("Ind_Min").Value / 1
                                Else
                                    rst_Table("Ind_Min").Value = (-1) * ((gcstOLMonitAllWMT305 - rst_Table("Ind_Min").Value) / 1)
                                    rst_Table("Ind_Min").Value = gcstOLMonitAllWMT305 - (rst_Table("Ind_Min").Value * (-1))
                                End If
                            Case 1
                                If (rst_Table("Ind_Min").Value < 32767) Then
                                    rst_Table("Ind_Min").Value = rst_Table("Ind_Min").Value / gcstAsyncOLSendSPLocal_WMP511
                                Else
                                    rst_Table("Ind_Min").Value = (-1) * ((gcstOLMonitAllWMT305 - rst_Table("Ind_Min").Value) / gcstAsyncOLSendSPLocal_WMP511)
                                    rst_Table("Ind_Min").Value = gcstOLMonitAllWMT305 - (rst_Table("Ind_Min").Value * (-1))
                                End If
                            Case 2
                                If (rst_Table("Ind_Min").Value < 32767) Then
                                    rst_Table("Ind_Min").Value = rst_Table("Ind_Min").Value / gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13
                                Else
                                    rst_Table("Ind_Min").Value = (-1) * ((gcstOLMonitAllWMT305 - rst_Table("Ind_Min").Value) / gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13)
                                    rst_Table("Ind_Min").Value = gcstOLMonitAllWMT305 - (rst_Table("Ind_Min").Value * (-1))
                                End If
                            Case 3
                                If (rst_Table("Ind_Min").Value < 32767) Then
                                    rst_Table("Ind_Min").Value = rst_Table("Ind_Min").Value / 1000
                                Else
                                    rst_Table("Ind_Min").Value = (-1) * ((gcstOLMonitAllWMT305 - rst_Table("Ind_Min").Value) / 1000)
                                    rst_Table("Ind_Min").Value = gcstOLMonitAllWMT305 - (rst_Table("Ind_Min").Value * (-1))
                                End If
                        End Select
                        rst_Table.Update()
                    End If
                    rst_Table.Close()
                    rst_Modbus.MoveNext()
                End While
            End If
            rst_Modbus.Close()

            ' IH01 starts the per-channel maximum-indication registers. Its handling mirrors the
            ' IL01 pass, but the target is Ind_Max.
            strSQL = "SELECT * FROM [" & EquiNome & "_" & "Modbus]" & " WHERE Mnemonico = 'IH01' ;"
            rst_Modbus = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If (rst_Modbus.EOF = False) Then
                OffSet = rst_Modbus("Offset").Value       'Ok
            End If
            rst_Modbus.Close()

            Tamanho = (QtdCanais + OffSet) - 1              ''''''    <OFFSET E REGISTRO FINAL> 

            strSQL = "SELECT * FROM [" & EquiNome & "_" & "Modbus" & "]" & " WHERE Offset >= " & OffSet & " AND Offset <= " & Tamanho & " ;"
            x = 0
            rst_Modbus = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If (rst_Modbus.EOF = False) Then
                While (rst_Modbus.EOF = False)
                    x = x + 1
                    strSQL = "SELECT * FROM [" & EquiNome & "_" & "Config" & "]" & " WHERE IndexCanal = " & x & ";"
                    rst_Table = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                    If (rst_Table.EOF = False) Then
                        rst_Table.Edit()

                        ' The raw maximum is scaled by this channel's PDecimal, as in the minimum
                        ' pass.
                        rst_Table("Ind_Max").Value = rst_Modbus("Valor").Value
                        Select Case rst_Table("PDecimal").Value
                            Case 0
                                If (rst_Table("Ind_Max").Value < 32767) Then
                                    rst_Table("Ind_Max").Value = rst_Table("Ind_Max").Value / 1
                                Else
                                    rst_Table("Ind_Max").Value = (-1) * ((gcstOLMonitAllWMT305 - rst_Table("Ind_Max").Value) / 1)
                                    rst_Table("Ind_Max").Value = gcstOLMonitAllWMT305 - (rst_Table("Ind_Max").Value * (-1))
                                End If
                            Case 1
                                If (rst_Table("Ind_Max").Value < 32767) Then
                                    rst_Table("Ind_Max").Value = rst_Table("Ind_Max").Value / gcstAsyncOLSendSPLocal_WMP511
                                Else
                                    rst_Table("Ind_Max").Value = (-1) * ((gcstOLMonitAllWMT305 - rst_Table("Ind_Max").Value) / gcstAsyncOLSendSPLocal_WMP511)
                                    rst_Table("Ind_Max").Value = gcstOLMonitAllWMT305 - (rst_Table("Ind_Max").Value * (-1))
                                End If
                            Case 2
                                If (rst_Table("Ind_Max").Value < 32767) Then
                                    rst_Table("Ind_Max").Value = rst_Table("Ind_Max").Value / gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13
                                Else
                                    rst_Table("Ind_Max").Value = (-1) * ((gcstOLMonitAllWMT305 - rst_Table("Ind_Max").Value) / gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13)
                                    rst_Table("Ind_Max").Value = gcstOLMonitAllWMT305 - (rst_Table("Ind_Max").Value * (-1))
                                End If
                            Case 3
                                If (rst_Table("Ind_Max").Value < 32767) Then
                                    rst_Table("Ind_Max").Value = rst_Table("Ind_Max").Value / 1000
                                Else
                                    rst_Table("Ind_Max").Value = (-1) * ((gcstOLMonitAllWMT305 - rst_Table("Ind_Max").Value) / 1000)
                                    rst_Table("Ind_Max").Value = gcstOLMonitAllWMT305 - (rst_Table("Ind_Max").Value * (-1))
                                End If
                        End Select
                        rst_Table.Update()
                    End If
                    rst_Table.Close()
                    rst_Modbus.MoveNext()
                End While
            End If
            rst_Modbus.Close()

            ' Both alarm fields are cleared on every Config row before the bits are applied. A
            ' channel whose bit is clear therefore ends at 0 rather than keeping an older value.
            strSQL = "SELECT * FROM [" & EquiNome & "_" & "Config" & "]" & " ;"
            rst_Table = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If (rst_Table.EOF = False) Then
                While (rst_Table.EOF = False)
                    rst_Table.Edit()
                    rst_Table("Alarme_1").Value = 0
                    rst_Table("Alarme_2").Value = 0
                    rst_Table.Update()
                    rst_Table.MoveNext()
                End While
            End If
            rst_Table.Close()

            ''   Alarmes GERAIS__________________________________________________________________________
            Num = 0
            ' These four mnemonics hold the general alarm bit masks, sorted so that the first row
            ' carries the lowest Offset.
            strSQL = "SELECT * FROM [" & EquiNome & "_" & "Modbus]" &
                                    " WHERE Mnemonico = 'MA11' OR Mnemonico = 'MA12' OR Mnemonico = 'MA21' OR Mnemonico = 'MA22' " &
                                     "ORDER BY Offset ASC  ;"
            rst_Modbus = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If (rst_Modbus.EOF = False) Then
                ' This is the lowest Offset among the mask rows, and it becomes the start of the
                ' range.
                OffSet = rst_Modbus("Offset").Value       'Ok
                rst_Modbus.MoveLast()
                ' Num is the number of mask rows found. The range from OffSet to OffSet + Num - 1
                ' covers them only if their offsets are consecutive.
                Num = rst_Modbus.RecordCount              'Bits ... 3
            End If
            rst_Modbus.Close()

            ' Example: four mask rows at offsets 200, 201, 202 and 203 give Num 4 and Tamanho 203.
            Tamanho = (Num + OffSet) - 1              ''''''    <OFFSET E REGISTRO FINAL> 

            strSQL = "SELECT * FROM [" & EquiNome & "_" & "Modbus" & "]" & " WHERE Offset >= " & OffSet & " AND Offset <= " & Tamanho & " ;"
            ' QtdCanais here sets how many bits of each mask are tested. For WIMOWPD312 and
            ' WIMOWPD313 it keeps the Config row count.
            Select Case EquiId
                Case enuWiMoCLD133lp.WIMOCLD133_for_CO2_Disolvido,
                        enuWiMoCLD132lp.WIMOCLD132
                    ' For these two device types the bit count is set from
                    ' gcstAsyncOLSendSPLocal_WMP511.
                    QtdCanais = gcstAsyncOLSendSPLocal_WMP511

                Case enuWiMoWIPI311lp.wimoPHmV_WIPI311,
                        enuWiMoWIMOCOND221lp.wimocond221
                    ' Sets a bit count of 16 for these two device types.
                    QtdCanais = 16    '' 16 bits

                Case enuWiMoWUC711lp.WUC711
                    ' Sets a bit count of 16 for the WUC711.
                    QtdCanais = 16

                Case enuWiMoWPD312lp.WIMOWPD312

                Case enuWiMoWPD313lp.WIMOWPD313
            End Select
            rst_Modbus = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If (rst_Modbus.EOF = False) Then
                While (rst_Modbus.EOF = False)
                    ' Bit x - 1 of each mask maps to channel x, so the first bit goes to channel
                    ' 1. Each mask row opens one Config row per bit.
                    For x = 1 To QtdCanais
                        ' Aux2 equals 2^(x-1) only when that bit is set. Example: Valor 5 (binary
                        ' 101) sets channels 1 and 3, and channel 2 gets 0.
                        Dim Aux2 As Integer = CInt(rst_Modbus("Valor").Value And (2 ^ (x - 1)))

                        strSQL = "SELECT * FROM [" & EquiNome & "_" & "Config" & "]" & " WHERE IndexCanal = " & x & ";"
                        rst_Table = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                        If (rst_Table.EOF = False) Then
                            rst_Table.Edit()

                            ' Mask MA11 sets Alarme_1 to 1 and MA12 sets it to 2. MA21 and MA22 do
                            ' the same for Alarme_2.
                            If (rst_Modbus("Mnemonico").Value.ToString = "MA11") Then
                                If (Aux2 = 2 ^ (x - 1)) Then
                                    rst_Table("Alarme_1").Value = 1
                                End If
                            ElseIf (rst_Modbus("Mnemonico").Value.ToString = "MA12") Then
                                If (Aux2 = 2 ^ (x - 1)) Then
                                    ' If a channel's bit is set in both MA11 and MA12, whichever
                                    ' mask row is processed later decides the stored value.
                                    rst_Table("Alarme_1").Value = 2
                                End If
                            ElseIf (rst_Modbus("Mnemonico").Value.ToString = "MA21") Then
                                If (Aux2 = 2 ^ (x - 1)) Then
                                    rst_Table("Alarme_2").Value = 1
                                End If
                            ElseIf (rst_Modbus("Mnemonico").Value.ToString = "MA22") Then
                                If (Aux2 = 2 ^ (x - 1)) Then
                                    rst_Table("Alarme_2").Value = 2
                                End If
                            End If
                            ' Update runs even when no bit matched. The field then keeps the 0
                            ' written by the reset pass.
                            rst_Table.Update()
                        End If
                        rst_Table.Close()
                    Next x
                    rst_Modbus.MoveNext()
                End While
            End If
            rst_Modbus.Close()

            ''   Freqüência__________________________________________________________________________
            strSQL = "SELECT * FROM [" & EquiNome & "_" & "Config" & "]" & " ;"
            ' Every Config row first gets 400 as a default. Channels with no FREQ register, or
            ' with an unhandled PDecimal, keep this value.
            rst_Table = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If (rst_Table.EOF = False) Then
                While (rst_Table.EOF = False)
                    rst_Table.Edit()
                    rst_Table("FreqMaxUnEng").Value = 400
                    rst_Table.Update()
                    rst_Table.MoveNext()
                End While
            End If
            rst_Table.Close()

            Num = 0
            ' Up to four frequency registers are read, sorted by Offset, to find the start of the
            ' range.
            strSQL = "SELECT * FROM [" & EquiNome & "_" & "Modbus]" &
                                    " WHERE Mnemonico = 'FREQ1' OR Mnemonico = 'FREQ2' OR Mnemonico = 'FREQ3' OR Mnemonico = 'FREQ4' " &
                                     "ORDER BY Offset ASC  ;"
            rst_Modbus = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If (rst_Modbus.EOF = False) Then
                OffSet = rst_Modbus("Offset").Value       'Ok
                rst_Modbus.MoveLast()
                Num = rst_Modbus.RecordCount              'Bits ... 3
            End If
            rst_Modbus.Close()

            Aux = 0
            ' The range is sized by Num, the number of FREQ rows, and not by the channel count.
            Tamanho = (Num + OffSet) - 1              ''''''    <OFFSET E REGISTRO FINAL> 

            strSQL = "SELECT * FROM [" & EquiNome & "_" & "Modbus" & "]" & " WHERE Offset >= " & OffSet & " AND Offset <= " & Tamanho & " ;"

            rst_Modbus = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

            If (rst_Modbus.EOF = False) Then
                While (rst_Modbus.EOF = False)
                    ' Aux serves as the channel counter for this pass, so the first FREQ row in
                    ' the range maps to channel 1.
                    Aux = Aux + 1
                    ' CInt rounds the register value to an Integer before it is scaled.
                    Dim Aux2 As Integer = CInt(rst_Modbus("Valor").Value)

                    strSQL = "SELECT * FROM [" & EquiNome & "_" & "Config" & "]" & " WHERE IndexCanal = " & Aux & ";"
                    rst_Table = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                    If (rst_Table.EOF = False) Then
                        rst_Table.Edit()
                        ' The divisor here is written directly as 10^PDecimal, with no split at
                        ' 32767.
                        Select Case rst_Table("PDecimal").Value
                            Case 0
                                ' Example: a raw 5000 with PDecimal 2 is stored as 5000 / 10^2 =
                                ' 50.
                                rst_Table("FreqMaxUnEng").Value = Aux2 / (10 ^ (0))
                            Case 1
                                rst_Table("FreqMaxUnEng").Value = Aux2 / (10 ^ (1))
                            Case 2
                                rst_Table("FreqMaxUnEng").Value = Aux2 / (10 ^ (2))
                            Case 3
                                rst_Table("FreqMaxUnEng").Value = Aux2 / (10 ^ (3))
                        End Select

                        rst_Table.Update()
                    End If
                    rst_Table.Close()
                    rst_Modbus.MoveNext()
                End While
            End If
            rst_Modbus.Close()

            ''   Alarmes CANAIS__________________________________________________________________________
            ''   ALARMES INDIVIDUAIS______________________________________________________________________
            strSQL = "SELECT * FROM [" & EquiNome & "_" & "Alarm" & "]" &
                                    " WHERE Alarme = 1 ;"   ''''''    <Alarme 1>  pra pegar a quantidade

            ' From here on, the range size is the number of alarm-1 rows. If there are none,
            ' QtdCanais keeps the bit count chosen by the device-type Select.
            rst_Alarm = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If (rst_Alarm.EOF = False) Then
                rst_Alarm.MoveLast()
                ' MoveLast is needed so that RecordCount covers all rows of the dynaset.
                QtdCanais = rst_Alarm.RecordCount
            End If
            rst_Alarm.Close()

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            strSQL = "SELECT * FROM [" & EquiNome & "_" & "Modbus]" & " WHERE Mnemonico = 'H101' ;"
            ' H101 starts the hysteresis registers for alarm 1 of each channel.
            rst_Modbus = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If (rst_Modbus.EOF = False) Then
                OffSet = rst_Modbus("Offset").Value       'Ok
            End If
            rst_Modbus.Close()


            ' The same QtdCanais (the alarm-1 row count) sizes this range and each later alarm
            ' range, including those for alarm 2.
            Tamanho = (QtdCanais + OffSet) - 1              ''''''    <OFFSET E REGISTRO FINAL> 

            strSQL = "SELECT * FROM [" & EquiNome & "_" & "Modbus" & "]" & " WHERE Offset >= " & OffSet & " AND Offset <= " & Tamanho & " ;"
            x = 0
            rst_Modbus = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If (rst_Modbus.EOF = False) Then
                While (rst_Modbus.EOF = False)
                    x = x + 1
                    ' Each register goes to the alarm-1 row of channel x. Channels with no such
                    ' row are skipped, and the register is still consumed.
                    strSQL = "SELECT * FROM [" & EquiNome & "_" & "Alarm" & "]" & " WHERE IndexCanal = " & x & " AND Alarme = 1  ;"
                    rst_Alarm = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                    If (rst_Alarm.EOF = False) Then
                        rst_Alarm.Edit()

                        ' The raw hysteresis is stored first and then scaled in place by the
                        ' channel's PDecimal, read from Config.
                        rst_Alarm("Histerese").Value = rst_Modbus("Valor").Value

                        '' Histerese deve ir pro config pelo  PDecimal
                        strSQL = "SELECT * FROM [" & EquiNome & "_" & "Config" & "]" & " WHERE IndexCanal = " & x & ";"
                        ' This Config recordset is read without an EOF check. When channel x has
                        ' no Config row, reading PDecimal raises an error, and the Catch turns it
                        ' into a False result.
                        rst_Table = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                        ' Same cases and 32767 split as the Config fields. A PDecimal outside 0 to
                        ' 3 leaves the raw hysteresis.
                        Select Case rst_Table("PDecimal").Value
                            Case 0
                                If (rst_Alarm("Histerese").Value < 32767) Then
                                    rst_Alarm("Histerese").Value = rst_Alarm("Histerese").Value / 1
                                Else
                                    rst_Alarm("Histerese").Value = (-1) * ((gcstOLMonitAllWMT305 - rst_Alarm("Histerese").Value) / 1)
                                    rst_Alarm("Histerese").Value = gcstOLMonitAllWMT305 - (rst_Alarm("Histerese").Value * (-1))
                                End If
                            Case 1
                                If (rst_Alarm("Histerese").Value < 32767) Then
                                    rst_Alarm("Histerese").Value = rst_Alarm("Histerese").Value / gcstAsyncOLSendSPLocal_WMP511
                                Else
                                    rst_Alarm("Histerese").Value = (-1) * ((gcstOLMonitAllWMT305 - rst_Alarm("Histerese").Value) / gcstAsyncOLSendSPLocal_WMP511)
                                    rst_Alarm("Histerese").Value = gcstOLMonitAllWMT305 - (rst_Alarm("Histerese").Value * (-1))
                                End If
                            Case 2
                                If (rst_Alarm("Histerese").Value < 32767) Then
                                    rst_Alarm("Histerese").Value = rst_Alarm("Histerese").Value / gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13
                                Else
                                    rst_Alarm("Histerese").Value = (-1) * ((gcstOLMonitAllWMT305 - rst_Alarm("Histerese").Value) / gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13)
                                    rst_Alarm("Histerese").Value = gcstOLMonitAllWMT305 - (rst_Alarm("Histerese").Value * (-1))
                                End If
                            Case 3
                                If (rst_Alarm("Histerese").Value < 32767) Then
                                    rst_Alarm("Histerese").Value = rst_Alarm("Histerese").Value / 1000
                                Else
                                    rst_Alarm("Histerese").Value = (-1) * ((gcstOLMonitAllWMT305 - rst_Alarm("Histerese").Value) / 1000)
                                    rst_Alarm("Histerese").Value = gcstOLMonitAllWMT305 - (rst_Alarm("Histerese").Value * (-1))
                                End If
                        End Select
                        rst_Table.Close()
                        ' The Config recordset is only read, so closing it first does not affect
                        ' this Update on the Alarm row.
                        rst_Alarm.Update()
                    End If
                    rst_Alarm.Close()
                    rst_Modbus.MoveNext()
                End While
            End If
            rst_Modbus.Close()

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            strSQL = "SELECT * FROM [" & EquiNome & "_" & "Modbus]" & " WHERE Mnemonico = 'H201' ;"
            ' H201 starts the hysteresis registers for alarm 2, which are matched to rows with
            ' Alarme = 2.
            rst_Modbus = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If (rst_Modbus.EOF = False) Then
                OffSet = rst_Modbus("Offset").Value       'Ok
            End If
            rst_Modbus.Close()

            ' The range is sized by the alarm-1 count computed earlier, not by a count of alarm-2
            ' rows.
            Tamanho = (QtdCanais + OffSet) - 1              ''''''    <OFFSET E REGISTRO FINAL> 

            strSQL = "SELECT * FROM [" & EquiNome & "_" & "Modbus" & "]" & " WHERE Offset >= " & OffSet & " AND Offset <= " & Tamanho & " ;"
            x = 0
            rst_Modbus = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If (rst_Modbus.EOF = False) Then
                While (rst_Modbus.EOF = False)
                    x = x + 1
                    strSQL = "SELECT * FROM [" & EquiNome & "_" & "Alarm" & "]" & " WHERE IndexCanal = " & x & " AND Alarme = 2;"
                    rst_Alarm = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                    If (rst_Alarm.EOF = False) Then
                        rst_Alarm.Edit()
                        ' Scaled with the channel's PDecimal in the same way as alarm 1.
                        rst_Alarm("Histerese").Value = rst_Modbus("Valor").Value

                        '' Histerese deve ir pro config pelo  PDecimal
                        strSQL = "SELECT * FROM [" & EquiNome & "_" & "Config" & "]" & " WHERE IndexCanal = " & x & ";"
                        rst_Table = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                        Select Case rst_Table("PDecimal").Value
                            Case 0
                                If (rst_Alarm("Histerese").Value < 32767) Then
                                    rst_Alarm("Histerese").Value = rst_Alarm("Histerese").Value / 1
                                Else
                                    rst_Alarm("Histerese").Value = (-1) * ((gcstOLMonitAllWMT305 - rst_Alarm("Histerese").Value) / 1)
                                    rst_Alarm("Histerese").Value = gcstOLMonitAllWMT305 - (rst_Alarm("Histerese").Value * (-1))
                                End If
                            Case 1
                                If (rst_Alarm("Histerese").Value < 32767) Then
                                    rst_Alarm("Histerese").Value = rst_Alarm("Histerese").Value / gcstAsyncOLSendSPLocal_WMP511
                                Else
                                    rst_Alarm("Histerese").Value = (-1) * ((gcstOLMonitAllWMT305 - rst_Alarm("Histerese").Value) / gcstAsyncOLSendSPLocal_WMP511)
                                    rst_Alarm("Histerese").Value = gcstOLMonitAllWMT305 - (rst_Alarm("Histerese").Value * (-1))
                                End If
                            Case 2
                                If (rst_Alarm("Histerese").Value < 32767) Then
                                    rst_Alarm("Histerese").Value = rst_Alarm("Histerese").Value / gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13
                                Else
                                    rst_Alarm("Histerese").Value = (-1) * ((gcstOLMonitAllWMT305 - rst_Alarm("Histerese").Value) / gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13)
                                    rst_Alarm("Histerese").Value = gcstOLMonitAllWMT305 - (rst_Alarm("Histerese").Value * (-1))
                                End If
                            Case 3
                                If (rst_Alarm("Histerese").Value < 32767) Then
                                    rst_Alarm("Histerese").Value = rst_Alarm("Histerese").Value / 1000
                                Else
                                    rst_Alarm("Histerese").Value = (-1) * ((gcstOLMonitAllWMT305 - rst_Alarm("Histerese").Value) / 1000)
                                    rst_Alarm("Histerese").Value = gcstOLMonitAllWMT305 - (rst_Alarm("Histerese").Value * (-1))
                                End If
                        End Select
                        rst_Table.Close()
                        rst_Alarm.Update()
                    End If
                    rst_Alarm.Close()
                    rst_Modbus.MoveNext()
                End While
            End If
            rst_Modbus.Close()

            ''''''  Condição dos alarmes
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            strSQL = "SELECT * FROM [" & EquiNome & "_" & "Modbus]" & " WHERE Mnemonico = 'C101' ;"
            ' C101 starts the alarm-1 condition registers. These are copied without any scaling.
            rst_Modbus = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If (rst_Modbus.EOF = False) Then
                OffSet = rst_Modbus("Offset").Value       'Ok
            End If
            rst_Modbus.Close()

            Tamanho = (QtdCanais + OffSet) - 1              ''''''    <OFFSET E REGISTRO FINAL> 

            strSQL = "SELECT * FROM [" & EquiNome & "_" & "Modbus" & "]" & " WHERE Offset >= " & OffSet & " AND Offset <= " & Tamanho & " ;"
            x = 0
            rst_Modbus = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If (rst_Modbus.EOF = False) Then
                While (rst_Modbus.EOF = False)
                    x = x + 1
                    strSQL = "SELECT * FROM [" & EquiNome & "_" & "Alarm" & "]" & " WHERE IndexCanal = " & x & " AND Alarme = 1 ;"
                    rst_Alarm = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                    If (rst_Alarm.EOF = False) Then
                        rst_Alarm.Edit()
                        ' The raw condition code is stored as read.
                        rst_Alarm("Cond_Alarme").Value = rst_Modbus("Valor").Value
                        rst_Alarm.Update()
                    End If
                    rst_Alarm.Close()
                    rst_Modbus.MoveNext()
                End While
            End If
            rst_Modbus.Close()

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            strSQL = "SELECT * FROM [" & EquiNome & "_" & "Modbus]" & " WHERE Mnemonico = 'C201' ;"
            ' C201 starts the alarm-2 condition registers, which are likewise copied unscaled.
            rst_Modbus = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If (rst_Modbus.EOF = False) Then
                OffSet = rst_Modbus("Offset").Value       'Ok
            End If
            rst_Modbus.Close()

            Tamanho = (QtdCanais + OffSet) - 1              ''''''    <OFFSET E REGISTRO FINAL> 

            strSQL = "SELECT * FROM [" & EquiNome & "_" & "Modbus" & "]" & " WHERE Offset >= " & OffSet & " AND Offset <= " & Tamanho & " ;"
            x = 0
            rst_Modbus = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If (rst_Modbus.EOF = False) Then
                While (rst_Modbus.EOF = False)
                    x = x + 1
                    strSQL = "SELECT * FROM [" & EquiNome & "_" & "Alarm" & "]" & " WHERE IndexCanal = " & x & " AND Alarme = 2 ;"
                    rst_Alarm = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                    If (rst_Alarm.EOF = False) Then
                        rst_Alarm.Edit()
                        rst_Alarm("Cond_Alarme").Value = rst_Modbus("Valor").Value
                        rst_Alarm.Update()
                    End If
                    rst_Alarm.Close()
                    rst_Modbus.MoveNext()
                End While
            End If
            rst_Modbus.Close()

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            strSQL = "SELECT * FROM [" & EquiNome & "_" & "Modbus]" & " WHERE Mnemonico = 'T101' ;"
            ' T101 starts the alarm-1 wait registers. Espera is copied unscaled.
            rst_Modbus = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If (rst_Modbus.EOF = False) Then
                OffSet = rst_Modbus("Offset").Value       'Ok
            End If
            rst_Modbus.Close()

            Tamanho = (QtdCanais + OffSet) - 1              ''''''    <OFFSET E REGISTRO FINAL> 

            strSQL = "SELECT * FROM [" & EquiNome & "_" & "Modbus" & "]" & " WHERE Offset >= " & OffSet & " AND Offset <= " & Tamanho & " ;"
            x = 0
            rst_Modbus = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If (rst_Modbus.EOF = False) Then
                While (rst_Modbus.EOF = False)
                    x = x + 1
                    strSQL = "SELECT * FROM [" & EquiNome & "_" & "Alarm" & "]" & " WHERE IndexCanal = " & x & " AND Alarme = 1 ;"
                    rst_Alarm = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                    If (rst_Alarm.EOF = False) Then
                        rst_Alarm.Edit()
                        ' Espera does not depend on PDecimal.
                        rst_Alarm("Espera").Value = rst_Modbus("Valor").Value
                        rst_Alarm.Update()
                    End If
                    rst_Alarm.Close()
                    rst_Modbus.MoveNext()
                End While
            End If
            rst_Modbus.Close()

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            strSQL = "SELECT * FROM [" & EquiNome & "_" & "Modbus]" & " WHERE Mnemonico = 'T201' ;"
            ' T201 starts the alarm-2 wait registers, handled the same way as T101.
            rst_Modbus = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If (rst_Modbus.EOF = False) Then
                OffSet = rst_Modbus("Offset").Value       'Ok
            End If
            rst_Modbus.Close()

            Tamanho = (QtdCanais + OffSet) - 1              ''''''    <OFFSET E REGISTRO FINAL> 

            strSQL = "SELECT * FROM [" & EquiNome & "_" & "Modbus" & "]" & " WHERE Offset >= " & OffSet & " AND Offset <= " & Tamanho & " ;"
            x = 0
            rst_Modbus = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If (rst_Modbus.EOF = False) Then
                While (rst_Modbus.EOF = False)
                    x = x + 1
                    strSQL = "SELECT * FROM [" & EquiNome & "_" & "Alarm" & "]" & " WHERE IndexCanal = " & x & " AND Alarme = 2 ;"
                    rst_Alarm = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                    If (rst_Alarm.EOF = False) Then
                        rst_Alarm.Edit()
                        rst_Alarm("Espera").Value = rst_Modbus("Valor").Value
                        rst_Alarm.Update()
                    End If
                    rst_Alarm.Close()
                    rst_Modbus.MoveNext()
                End While
            End If
            rst_Modbus.Close()

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            strSQL = "SELECT * FROM [" & EquiNome & "_" & "Modbus]" & " WHERE Mnemonico = 'S101' ;"
            ' S101 starts the alarm-1 setpoint registers. They are scaled like hysteresis, so the
            ' PDecimal pass must have run first.
            rst_Modbus = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If (rst_Modbus.EOF = False) Then
                OffSet = rst_Modbus("Offset").Value       'Ok
            End If
            rst_Modbus.Close()

            Tamanho = (QtdCanais + OffSet) - 1              ''''''    <OFFSET E REGISTRO FINAL> 

            strSQL = "SELECT * FROM [" & EquiNome & "_" & "Modbus" & "]" & " WHERE Offset >= " & OffSet & " AND Offset <= " & Tamanho & " ;"
            x = 0
            rst_Modbus = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If (rst_Modbus.EOF = False) Then
                While (rst_Modbus.EOF = False)
                    x = x + 1
                    strSQL = "SELECT * FROM [" & EquiNome & "_" & "Alarm" & "]" & " WHERE IndexCanal = " & x & " AND Alarme = 1 ;"
                    rst_Alarm = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                    If (rst_Alarm.EOF = False) Then
                        rst_Alarm.Edit()

                        ' The raw setpoint is written and then divided in place according to the
                        ' Config PDecimal of channel x.
                        rst_Alarm("SetPoint").Value = rst_Modbus("Valor").Value

                        '' SetPoint deve ir pro config pelo  PDecimal
                        strSQL = "SELECT * FROM [" & EquiNome & "_" & "Config" & "]" & " WHERE IndexCanal = " & x & ";"
                        ' This Config read also lacks an EOF check, so a missing Config row ends
                        ' the function with False.
                        rst_Table = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                        Select Case rst_Table("PDecimal").Value
                            Case 0
                                If (rst_Alarm("SetPoint").Value < 32767) Then
                                    rst_Alarm("SetPoint").Value = rst_Alarm("SetPoint").Value / 1
                                Else
                                    rst_Alarm("SetPoint").Value = (-1) * ((gcstOLMonitAllWMT305 - rst_Alarm("SetPoint").Value) / 1)
                                    rst_Alarm("SetPoint").Value = gcstOLMonitAllWMT305 - (rst_Alarm("SetPoint").Value * (-1))
                                End If
                            Case 1
                                If (rst_Alarm("SetPoint").Value < 32767) Then
                                    rst_Alarm("SetPoint").Value = rst_Alarm("SetPoint").Value / gcstAsyncOLSendSPLocal_WMP511
                                Else
                                    rst_Alarm("SetPoint").Value = (-1) * ((gcstOLMonitAllWMT305 - rst_Alarm("SetPoint").Value) / gcstAsyncOLSendSPLocal_WMP511)
                                    rst_Alarm("SetPoint").Value = gcstOLMonitAllWMT305 - (rst_Alarm("SetPoint").Value * (-1))
                                End If
                            Case 2
                                If (rst_Alarm("SetPoint").Value < 32767) Then
                                    rst_Alarm("SetPoint").Value = rst_Alarm("SetPoint").Value / gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13
                                Else
                                    rst_Alarm("SetPoint").Value = (-1) * ((gcstOLMonitAllWMT305 - rst_Alarm("SetPoint").Value) / gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13)
                                    rst_Alarm("SetPoint").Value = gcstOLMonitAllWMT305 - (rst_Alarm("SetPoint").Value * (-1))
                                End If
                            Case 3
                                If (rst_Alarm("SetPoint").Value < 32767) Then
                                    rst_Alarm("SetPoint").Value = rst_Alarm("SetPoint").Value / 1000
                                Else
                                    rst_Alarm("SetPoint").Value = (-1) * ((gcstOLMonitAllWMT305 - rst_Alarm("SetPoint").Value) / 1000)
                                    rst_Alarm("SetPoint").Value = gcstOLMonitAllWMT305 - (rst_Alarm("SetPoint").Value * (-1))
                                End If
                        End Select

                        rst_Table.Close()
                        rst_Alarm.Update()
                    End If
                    rst_Alarm.Close()
                    rst_Modbus.MoveNext()
                End While
            End If
            rst_Modbus.Close()

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            strSQL = "SELECT * FROM [" & EquiNome & "_" & "Modbus]" & " WHERE Mnemonico = 'S201' ;"
            ' S201 starts the alarm-2 setpoint registers, scaled in the same way as S101.
            rst_Modbus = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If (rst_Modbus.EOF = False) Then
                OffSet = rst_Modbus("Offset").Value       'Ok
            End If
            rst_Modbus.Close()

            Tamanho = (QtdCanais + OffSet) - 1              ''''''    <OFFSET E REGISTRO FINAL> 

            strSQL = "SELECT * FROM [" & EquiNome & "_" & "Modbus" & "]" & " WHERE Offset >= " & OffSet & " AND Offset <= " & Tamanho & " ;"
            x = 0
            rst_Modbus = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If (rst_Modbus.EOF = False) Then
                While (rst_Modbus.EOF = False)
                    x = x + 1
                    strSQL = "SELECT * FROM [" & EquiNome & "_" & "Alarm" & "]" & " WHERE IndexCanal = " & x & " AND Alarme = 2 ;"
                    rst_Alarm = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                    If (rst_Alarm.EOF = False) Then
                        rst_Alarm.Edit()

                        ' The setpoint is scaled according to the channel's Config PDecimal before
                        ' the Update.
                        rst_Alarm("SetPoint").Value = rst_Modbus("Valor").Value

                        '' SetPoint deve ir pro config pelo  PDecimal
                        strSQL = "SELECT * FROM [" & EquiNome & "_" & "Config" & "]" & " WHERE IndexCanal = " & x & ";"
                        rst_Table = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                        Select Case rst_Table("PDecimal").Value
                            Case 0
                                If (rst_Alarm("SetPoint").Value < 32767) Then
                                    rst_Alarm("SetPoint").Value = rst_Alarm("SetPoint").Value / 1
                                Else
                                    rst_Alarm("SetPoint").Value = (-1) * ((gcstOLMonitAllWMT305 - rst_Alarm("SetPoint").Value) / 1)
                                    rst_Alarm("SetPoint").Value = gcstOLMonitAllWMT305 - (rst_Alarm("SetPoint").Value * (-1))
                                End If
                            Case 1
                                If (rst_Alarm("SetPoint").Value < 32767) Then
                                    rst_Alarm("SetPoint").Value = rst_Alarm("SetPoint").Value / gcstAsyncOLSendSPLocal_WMP511
                                Else
                                    rst_Alarm("SetPoint").Value = (-1) * ((gcstOLMonitAllWMT305 - rst_Alarm("SetPoint").Value) / gcstAsyncOLSendSPLocal_WMP511)
                                    rst_Alarm("SetPoint").Value = gcstOLMonitAllWMT305 - (rst_Alarm("SetPoint").Value * (-1))
                                End If
                            Case 2
                                If (rst_Alarm("SetPoint").Value < 32767) Then
                                    rst_Alarm("SetPoint").Value = rst_Alarm("SetPoint").Value / gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13
                                Else
                                    rst_Alarm("SetPoint").Value = (-1) * ((gcstOLMonitAllWMT305 - rst_Alarm("SetPoint").Value) / gcstAsyncOLSendCalibWUI211ZeroCorrente_20mA_C13)
                                    rst_Alarm("SetPoint").Value = gcstOLMonitAllWMT305 - (rst_Alarm("SetPoint").Value * (-1))
                                End If
                            Case 3
                                If (rst_Alarm("SetPoint").Value < 32767) Then
                                    rst_Alarm("SetPoint").Value = rst_Alarm("SetPoint").Value / 1000
                                Else
                                    rst_Alarm("SetPoint").Value = (-1) * ((gcstOLMonitAllWMT305 - rst_Alarm("SetPoint").Value) / 1000)
                                    rst_Alarm("SetPoint").Value = gcstOLMonitAllWMT305 - (rst_Alarm("SetPoint").Value * (-1))
                                End If
                        End Select

                        rst_Table.Close()
                        rst_Alarm.Update()
                    End If
                    rst_Alarm.Close()
                    rst_Modbus.MoveNext()
                End While
            End If
            rst_Modbus.Close()

            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ''   LER CORRETAMENTE BURN OUT __________________________________________________________________________
            If (EquiId = enuWiMoWIPI311lp.wimoPHmV_WIPI311 And
                ((FWversion > 2) Or
                 (FWversion = 2 And FWrevision > 6) Or
                 (FWversion = 2 And FWrevision = 6 And FWbuild >= 3))) Then
                ' Reached only for the WIPI311 with firmware 2.6.3 or later. Example: 2.6.2 is
                ' skipped, while 2.6.3, 2.7.0 and 3.0.0 enter.
                strSQL = "SELECT * FROM [" & EquiNome & "_" & "Modbus]" & " WHERE Mnemonico = 'BURNOUT' ;"
                x = 0
                rst_Modbus = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                ' When there is no BURNOUT row, nothing is written, and Config keeps its previous
                ' BurnOut values.
                If (rst_Modbus.EOF = False) Then
                    ' Channels 1 through 16 are written whatever the Config row count. Missing
                    ' Config rows are skipped.
                    While (x < 16)
                        x = x + 1
                        strSQL = "SELECT * FROM [" & EquiNome & "_" & "Config" & "]" & " WHERE IndexCanal = " & x & ";"
                        rst_Table = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                        If (rst_Table.EOF = False) Then
                            rst_Table.Edit()
                            ' The recordset never moves, so all 16 channels get the same first
                            ' BURNOUT value, divided by gcstAsyncOLSendSPLocal_WMP511.
                            rst_Table("BurnOut").Value = rst_Modbus("Valor").Value / gcstAsyncOLSendSPLocal_WMP511
                            rst_Table.Update()
                        End If
                        rst_Table.Close()
                    End While
                End If
                rst_Modbus.Close()
            End If
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

        Catch ex As Exception
            ' Any error in any pass lands here. The function then returns False, and the passes
            ' after the failing one are not run.
            Mod_Funbool_UpdateUploadWUC711 = False
        End Try
    End Function



End Module
