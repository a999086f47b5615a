' Moves configuration values between a device and the working DAO database gdbTrab, whose
' per-device tables are named from the equipment name plus _Modbus or _Config.
' FunBlnUploadConfigWBT306 reads raw 16-bit registers in 100-register Modbus function 3 requests
' into _Modbus. Mod_Funbool_UpdateUploadWBT306 then copies each word into the _Config row with the
' same Modbus_End, scaled by the PDMA decimal count. MCM_FunBool_Download_WBT306 goes the other
' way: it turns writable _Config values back into words, groups runs of consecutive offsets and
' writes them with function 16 frames. The other routines set the Pertence and Escrita flags,
' rename fixed rows, and toggle calibration controls from bit 0x200 of STS.
Option Compare Text
Option Explicit On

Imports DAO

Module Mod_WBT306
#Region "Private Methods"

    ''' <summary>
    ''' Closes a recordset and swallows any error. Catch blocks can therefore call it on a recordset
    ''' that is Nothing, already closed or half-open without raising a second exception.
    ''' </summary>
    Private Sub Sub_CloseRecordsetQuiet(ByVal prec As Recordset)
        Try
            If (prec IsNot Nothing) Then
                prec.Close()
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Copies each flagged _Modbus value (Pertence = -1) into the _Config row that shares its
    ''' Modbus_End, turning the raw 16-bit word into the stored value. pstrNome is the equipment
    ''' name that prefixes both tables. pintPontoDecimal is the decimal count (0 to 3) applied to
    ''' rows whose Tempontodecimal is set. Returns False if anything throws, after closing both
    ''' recordsets, and True otherwise.
    ''' </summary>
    Public Function Mod_Funbool_UpdateUploadWBT306(ByVal pintPontoDecimal As Integer, ByVal pstrNome As String) As Boolean

        Dim lrecQuery As Recordset = Nothing
        Dim lrecQueryConfig As Recordset = Nothing

        Try

            ' True is set first because the normal path never assigns the result again; only the
            ' catch changes it.
            Mod_Funbool_UpdateUploadWBT306 = True

            ' Rows are visited in Offset order, and the table name is built by plain concatenation
            ' of pstrNome inside brackets.
            lrecQuery = gdbTrab.OpenRecordset("SELECT * FROM [" & pstrNome & "_Modbus] WHERE Pertence = -1 ORDER BY Offset ASC", RecordsetTypeEnum.dbOpenDynaset)

            ' An empty result skips straight to Close, and the result stays True.
            If (lrecQuery.EOF = False) Then
                Do While (lrecQuery.EOF = False)
                   
                    ' Modbus_End is concatenated unquoted, so it must be numeric for this SQL to
                    ' parse. When several _Config rows share the address, only the first one by
                    ' Offset is edited.
                    lrecQueryConfig = gdbTrab.OpenRecordset("SELECT * FROM [" & pstrNome & "_Config] WHERE Modbus_End = " & lrecQuery.Fields("Modbus_End").Value & " ORDER BY Offset ASC ;" _
                                                            , RecordsetTypeEnum.dbOpenDynaset)
                    If (lrecQueryConfig.EOF = False) Then

                        ' The raw word replaces Valor first. Every branch below reads it back from
                        ' the field and writes the converted value over it, all within this one
                        ' Edit before Update.
                        lrecQueryConfig.Edit()
                        lrecQueryConfig.Fields("Valor").Value = lrecQuery.Fields("Valor").Value

                        ' Rows without the decimal flag only get the sign handling, with divisor
                        ' 1.
                        If (CBool(lrecQueryConfig.Fields("Tempontodecimal").Value) = True) Then

                            ' A decimal count outside 0 to 3 matches no Case, so the raw copied
                            ' word stays in Valor.
                            Select Case pintPontoDecimal

                                '  Valor_OPCAO = 0   Nenhum
                                Case 0

                                    ' 0xF8FF    // -1800     ( Max 4095 )
                                    If lrecQueryConfig.Fields("Valor").Value < 32767 Then
                                        ' Words below 32767 are positive and are divided by 10 to
                                        ' the power of the decimal count; with zero decimals the
                                        ' value stays the same.
                                        lrecQueryConfig.Fields("Valor").Value = lrecQueryConfig.Fields("Valor").Value / 1
                                    Else
                                        ' Words from 32767 up are read as 16-bit two's complement:
                                        ' the negative magnitude is scaled, then 65536 minus that
                                        ' magnitude stores it back as an unsigned word. With
                                        ' divisor 1 the pair of lines gives back the original
                                        ' word, e.g. 63736 becomes -1800 and then 63736 again.
                                        lrecQueryConfig.Fields("Valor").Value = (-1) * ((65536 - lrecQueryConfig.Fields("Valor").Value) / 1)
                                        lrecQueryConfig.Fields("Valor").Value = 65536 - (lrecQueryConfig.Fields("Valor").Value * -1)

                                    End If

                                    '  Valor_OPCAO = 1  Uma casa decimal
                                Case 1

                                    ' 0xF8FF    // -1800     ( Max 4095 )
                                    If lrecQueryConfig.Fields("Valor").Value < 32767 Then
                                        lrecQueryConfig.Fields("Valor").Value = lrecQueryConfig.Fields("Valor").Value / 10
                                    Else
                                        ' Example with one decimal: 63736 gives (65536 - 63736) /
                                        ' 10 = 180, stored as -180, and then 65536 - 180 = 65356.
                                        lrecQueryConfig.Fields("Valor").Value = (-1) * ((65536 - lrecQueryConfig.Fields("Valor").Value) / 10)
                                        lrecQueryConfig.Fields("Valor").Value = 65536 - (lrecQueryConfig.Fields("Valor").Value * -1)

                                    End If

                                Case 2

                                    ' 0xF8FF    // -1800     ( Max 4095 )
                                    If lrecQueryConfig.Fields("Valor").Value < 32767 Then
                                        ' Two decimals divide by 100, e.g. 1234 becomes 12.34 when
                                        ' the Valor field can hold fractions.
                                        lrecQueryConfig.Fields("Valor").Value = lrecQueryConfig.Fields("Valor").Value / 100
                                    Else
                                        ' Same two's complement handling as the other cases, here
                                        ' with divisor 100.
                                        lrecQueryConfig.Fields("Valor").Value = (-1) * ((65536 - lrecQueryConfig.Fields("Valor").Value) / 100)
                                        lrecQueryConfig.Fields("Valor").Value = 65536 - (lrecQueryConfig.Fields("Valor").Value * -1)

                                    End If

                                Case 3

                                    ' 0xF8FF    // -1800     ( Max 4095 )
                                    If lrecQueryConfig.Fields("Valor").Value < 32767 Then
                                        ' Three decimals divide by 1000, e.g. 4095 becomes 4.095.
                                        lrecQueryConfig.Fields("Valor").Value = lrecQueryConfig.Fields("Valor").Value / 1000
                                    Else
                                        lrecQueryConfig.Fields("Valor").Value = (-1) * ((65536 - lrecQueryConfig.Fields("Valor").Value) / 1000)
                                        lrecQueryConfig.Fields("Valor").Value = 65536 - (lrecQueryConfig.Fields("Valor").Value * -1)

                                    End If

                            End Select
                        Else
                            ' 0xF8FF    // -1800     ( Max 4095 )
                            If lrecQueryConfig.Fields("Valor").Value < 32767 Then

                                ' Without the decimal flag the word is kept as it is, since
                                ' dividing by 1 does not change it.
                                lrecQueryConfig.Fields("Valor").Value = lrecQueryConfig.Fields("Valor").Value / 1
                            Else
                                ' These two steps negate 65536 minus the word and then subtract
                                ' its magnitude from 65536. That gives back the original word for
                                ' any value from 32767 to 65536.
                                lrecQueryConfig.Fields("Valor").Value = (-1) * (65536 - lrecQueryConfig.Fields("Valor").Value)
                                lrecQueryConfig.Fields("Valor").Value = 65536 - (lrecQueryConfig.Fields("Valor").Value * -1)

                            End If
                        End If

                        ' Update(1, 0) is DAO's regular, non-forced update. It saves the edited
                        ' row and must follow the Edit above on the same record.
                        lrecQueryConfig.Update(1, 0)

                    End If
                    ' The inner recordset is reopened for each outer row, so it is closed on every
                    ' pass, including passes where no _Config row matched.
                    lrecQueryConfig.Close()
                    ' MoveNext comes last so that the loop ends once the flagged _Modbus rows are
                    ' used up.
                    lrecQuery.MoveNext()
                Loop
            End If

            lrecQuery.Close()

        Catch exErro As Exception
            ' Either recordset may be Nothing, closed or still open here; the quiet close handles
            ' all three.
            Sub_CloseRecordsetQuiet(lrecQueryConfig)
            Sub_CloseRecordsetQuiet(lrecQuery)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Performs the same conversion as Mod_Funbool_UpdateUploadWBT306, but takes the equipment name
    ''' from Sub_GetIDandNomeEqui instead of a parameter. MCM_FunBool_Download_WBT306 calls it after
    ''' Funbln_UpdateTabelaModbusCmd03 returns True, passing the PDMA decimal count. Returns True
    ''' unless an exception occurs.
    ''' </summary>
    Public Function Mod_Funbool_UpdateConfigAposDownloadWBT306(ByVal pintPontoDecimal As Integer) As Boolean

        Try

            Dim lrecQuery As Recordset
            Dim lrecQueryConfig As Recordset
            Dim lintComCode As Integer
            Dim lstrEquiNome As String

            Mod_Funbool_UpdateConfigAposDownloadWBT306 = True

            lintComCode = 0
            lstrEquiNome = ""

            ' lstrEquiNome is expected to be filled by this call; it is the prefix of both table
            ' names below.
            Sub_GetIDandNomeEqui(lintComCode, lstrEquiNome)

            lrecQuery = gdbTrab.OpenRecordset("SELECT * FROM [" & lstrEquiNome & "_Modbus] WHERE Pertence = -1 ORDER BY Offset ASC", RecordsetTypeEnum.dbOpenDynaset)

            If (lrecQuery.EOF = False) Then

                Do While (lrecQuery.EOF = False)

                    ' Only the first _Config row by Offset for this Modbus_End is edited, as in
                    ' the upload variant.
                    lrecQueryConfig = gdbTrab.OpenRecordset("SELECT * FROM [" & lstrEquiNome & "_Config] WHERE Modbus_End = " & lrecQuery.Fields("Modbus_End").Value & " ORDER BY Offset ASC ;" _
                                                            , RecordsetTypeEnum.dbOpenDynaset)
                    If (lrecQueryConfig.EOF = False) Then

                        lrecQueryConfig.Edit()
                        lrecQueryConfig.Fields("Valor").Value = lrecQuery.Fields("Valor").Value

                        ' The decimal handling below matches the upload routine: words below 32767
                        ' are divided, and larger ones are treated as negative, scaled and
                        ' re-encoded as unsigned words.
                        If (CBool(lrecQueryConfig.Fields("Tempontodecimal").Value) = True) Then

                            Select Case pintPontoDecimal

                                '  Valor_OPCAO = 0   Nenhum
                                Case 0

                                    ' 0xF8FF    // -1800     ( Max 4095 )
                                    If lrecQueryConfig.Fields("Valor").Value < 32767 Then
                                        lrecQueryConfig.Fields("Valor").Value = lrecQueryConfig.Fields("Valor").Value / 1
                                    Else
                                        lrecQueryConfig.Fields("Valor").Value = (-1) * ((65536 - lrecQueryConfig.Fields("Valor").Value) / 1)
                                        lrecQueryConfig.Fields("Valor").Value = 65536 - (lrecQueryConfig.Fields("Valor").Value * -1)

                                    End If

                                    '  Valor_OPCAO = 1  Uma casa decimal
                                Case 1

                                    ' 0xF8FF    // -1800     ( Max 4095 )
                                    If lrecQueryConfig.Fields("Valor").Value < 32767 Then
                                        lrecQueryConfig.Fields("Valor").Value = lrecQueryConfig.Fields("Valor").Value / 10
                                    Else
                                        ' Example with pintPontoDecimal 1: a word of 65526 is -10,
                                        ' scales to -1, and is stored as 65535.
                                        lrecQueryConfig.Fields("Valor").Value = (-1) * ((65536 - lrecQueryConfig.Fields("Valor").Value) / 10)
                                        lrecQueryConfig.Fields("Valor").Value = 65536 - (lrecQueryConfig.Fields("Valor").Value * -1)

                                    End If

                                Case 2

                                    ' 0xF8FF    // -1800     ( Max 4095 )
                                    If lrecQueryConfig.Fields("Valor").Value < 32767 Then
                                        lrecQueryConfig.Fields("Valor").Value = lrecQueryConfig.Fields("Valor").Value / 100
                                    Else
                                        lrecQueryConfig.Fields("Valor").Value = (-1) * ((65536 - lrecQueryConfig.Fields("Valor").Value) / 100)
                                        lrecQueryConfig.Fields("Valor").Value = 65536 - (lrecQueryConfig.Fields("Valor").Value * -1)

                                    End If

                                Case 3

                                    ' 0xF8FF    // -1800     ( Max 4095 )
                                    If lrecQueryConfig.Fields("Valor").Value < 32767 Then
                                        lrecQueryConfig.Fields("Valor").Value = lrecQueryConfig.Fields("Valor").Value / 1000
                                    Else
                                        lrecQueryConfig.Fields("Valor").Value = (-1) * ((65536 - lrecQueryConfig.Fields("Valor").Value) / 1000)
                                        lrecQueryConfig.Fields("Valor").Value = 65536 - (lrecQueryConfig.Fields("Valor").Value * -1)

                                    End If

                            End Select
                        Else
                            ' 0xF8FF    // -1800     ( Max 4095 )
                            If lrecQueryConfig.Fields("Valor").Value < 32767 Then

                                lrecQueryConfig.Fields("Valor").Value = lrecQueryConfig.Fields("Valor").Value / 1
                            Else
                                ' Without the decimal flag this pair of steps returns the original
                                ' word unchanged.
                                lrecQueryConfig.Fields("Valor").Value = (-1) * (65536 - lrecQueryConfig.Fields("Valor").Value)
                                lrecQueryConfig.Fields("Valor").Value = 65536 - (lrecQueryConfig.Fields("Valor").Value * -1)

                            End If
                        End If

                        ' Commits the edit started above; DAO discards a pending edit when the
                        ' recordset moves or closes without Update.
                        lrecQueryConfig.Update(1, 0)

                    End If
                    lrecQueryConfig.Close()
                    lrecQuery.MoveNext()
                Loop
            End If

            lrecQuery.Close()

        Catch exErro As Exception
            ' Any failure, such as a missing table or a non-numeric Modbus_End, makes the result
            ' False.
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Sets Escrita to pblnStatus for six fixed mnemonics in pstrTable of the given database. Each
    ''' success code is checked only by an empty If, so a failure on one mnemonic does not stop the
    ''' rest. Unlike fun_blnCtrlShowRegCalibWBT306, this list leaves out TMASS and DA3.
    ''' </summary>
    Public Sub MDB_Sub_AtualizaValorDA(ByVal pdbDatabase As Database, ByVal pstrTable As String, ByVal pblnStatus As Boolean)

        If (MDBFunInt_AtualizaPrmTabelaWBT306(pdbDatabase, pstrTable, "MXS", pblnStatus) <> 0) Then
        End If

        If (MDBFunInt_AtualizaPrmTabelaWBT306(pdbDatabase, pstrTable, "DA1", pblnStatus) <> 0) Then
        End If

        If (MDBFunInt_AtualizaPrmTabelaWBT306(pdbDatabase, pstrTable, "DA2", pblnStatus) <> 0) Then
        End If

        If (MDBFunInt_AtualizaPrmTabelaWBT306(pdbDatabase, pstrTable, "DA4", pblnStatus) <> 0) Then
        End If

        If (MDBFunInt_AtualizaPrmTabelaWBT306(pdbDatabase, pstrTable, "FILD", pblnStatus) <> 0) Then
        End If

        If (MDBFunInt_AtualizaPrmTabelaWBT306(pdbDatabase, pstrTable, "ERRD", pblnStatus) <> 0) Then
        End If

    End Sub

    ''' <summary>
    ''' Writes psngValue into Valor of every _Config row with the given mnemonic. Returns 1 once the
    ''' statement runs and 0 if it throws. A mnemonic that matches no row still returns 1, because
    ''' an UPDATE that touches zero rows raises no error.
    ''' </summary>
    Public Function MDBFunInt_UpdateConfigWBT306(ByVal pstrMnemonico As String, ByVal psngValue As Single) As Integer

        Try

            Dim lintComCode As Integer
            Dim lstrEquiNome As String

            lintComCode = 0
            lstrEquiNome = ""

            Sub_GetIDandNomeEqui(lintComCode, lstrEquiNome)

            ' 1 is set before Execute so that only an exception turns the result into 0.
            MDBFunInt_UpdateConfigWBT306 = 1
            ' Single quotes in the mnemonic are doubled so it stays one SQL string literal, e.g.
            ' O'K becomes 'O''K'. The value is also quoted, which leaves Jet to convert the text
            ' for the Valor column.
            gdbTrab.Execute("UPDATE [" & lstrEquiNome & "_Config] SET Valor = '" & psngValue & "' WHERE Mnemonico = '" & Replace(pstrMnemonico, "'", "''") & "'; ")
        Catch ex As Exception
            MDBFunInt_UpdateConfigWBT306 = 0
        End Try

    End Function

    ''' <summary>
    ''' Sets Pertence to pblnStatus in the table named by the equipment name plus pstrTabela, which
    ''' callers pass as _Config or _Modbus. Pertence = -1 is the filter used by the upload, the
    ''' download and the conversion routines, so this decides which registers they handle. Returns
    ''' 1, or 0 if Execute throws.
    ''' </summary>
    Public Function MDBFunInt_UpdatePrmTabelaWBT306(ByVal pstrTabela As String, ByVal pstrMnemonico As String, ByVal pblnStatus As Boolean) As Integer


        Try

            Dim lintComCode As Integer
            Dim lstrEquiNome As String

            lintComCode = 0
            lstrEquiNome = ""

            Sub_GetIDandNomeEqui(lintComCode, lstrEquiNome)

            MDBFunInt_UpdatePrmTabelaWBT306 = 1
            ' The Boolean is concatenated as the word True or False, which Jet SQL reads as -1 or
            ' 0.
            gdbTrab.Execute("UPDATE [" & lstrEquiNome & pstrTabela & "] SET Pertence = " & pblnStatus & " WHERE Mnemonico = '" & Replace(pstrMnemonico, "'", "''") & "'; ")
        Catch ex As Exception
            MDBFunInt_UpdatePrmTabelaWBT306 = 0
        End Try


    End Function

    ''' <summary>
    ''' Sets Escrita for one mnemonic in a table and database chosen by the caller. The download
    ''' only sends _Config rows with Escrita = -1, so this flag controls which registers are
    ''' written. Returns 1, or 0 if Execute throws.
    ''' </summary>
    Public Function MDBFunInt_AtualizaPrmTabelaWBT306(ByVal pdbDatabase As Database, ByVal pstrTabela As String, _
                                                      ByVal pstrMnemonico As String, ByVal pblnStatus As Boolean) As Integer

        Try

            MDBFunInt_AtualizaPrmTabelaWBT306 = 1

            'Executar o Comando de atualização

            pdbDatabase.Execute("UPDATE [" & pstrTabela & "] SET Escrita = " & pblnStatus & " WHERE Mnemonico = '" & Replace(pstrMnemonico, "'", "''") & "'; ")

        Catch ex As Exception
            MDBFunInt_AtualizaPrmTabelaWBT306 = 0
        End Try


    End Function

    ''' <summary>
    ''' Finds the first row whose Modbus_End is 40033 and rewrites its mnemonic and both
    ''' descriptions. Returns -1 when a row was changed. It returns 0 both when no row matched and
    ''' when an error occurred, so the result cannot tell those two apart.
    ''' </summary>
    Public Function MDBFunInt_AtualizaPrmTabelaWMT305_Config_Res12(ByVal pdbDatabase As Database, ByVal pstrTabela As String) As Integer


        Dim lrecRecordSet As Recordset

        Try

            ' Opening a table by name yields all its rows in table order, with no filter or sort.
            lrecRecordSet = pdbDatabase.OpenRecordset(pstrTabela, RecordsetTypeEnum.dbOpenDynaset)

            MDBFunInt_AtualizaPrmTabelaWMT305_Config_Res12 = 0

            ' On an empty table DAO raises an error from MoveFirst, so the catch returns 0; the
            ' EOF test is reached only when rows exist.
            lrecRecordSet.MoveFirst()

            If (lrecRecordSet.EOF = False) Then

                Do While (lrecRecordSet.EOF = False)

                    If (lrecRecordSet.Fields("Modbus_End").Value = 40033) Then
                        lrecRecordSet.Edit()
                        lrecRecordSet.Fields("Mnemonico").Value = "IOFR"
                        lrecRecordSet.Fields("Descricao").Value = "Indicação Fora do Range"
                        lrecRecordSet.Fields("Descricao_POR").Value = "Indicação Fora do Range"
                        lrecRecordSet.Update(1, 0)
                        MDBFunInt_AtualizaPrmTabelaWMT305_Config_Res12 = -1
                        ' Exit Do stops at the first matching row, so any duplicate 40033 rows
                        ' keep their old text.
                        Exit Do
                    End If

                    lrecRecordSet.MoveNext()

                Loop

            End If

            lrecRecordSet.Close()

        Catch ex As Exception
            MDBFunInt_AtualizaPrmTabelaWMT305_Config_Res12 = 0
        End Try


    End Function


    ''' <summary>
    ''' Applies the same search and rename as the 40033 routine to the row at Modbus_End 40088,
    ''' giving it the mnemonic CTRL_COMP. Returns -1 when a row was changed and 0 otherwise.
    ''' </summary>
    Public Function MDBFunInt_AtualizaPrmTabelaWMT305_Config_CTRL_COMP(ByVal pdbDatabase As Database, ByVal pstrTabela As String) As Integer

        Dim lrecRecordSet As Recordset

        Try

            lrecRecordSet = pdbDatabase.OpenRecordset(pstrTabela, RecordsetTypeEnum.dbOpenDynaset)

            MDBFunInt_AtualizaPrmTabelaWMT305_Config_CTRL_COMP = 0

            lrecRecordSet.MoveFirst()

            If (lrecRecordSet.EOF = False) Then

                Do While (lrecRecordSet.EOF = False)

                    If (lrecRecordSet.Fields("Modbus_End").Value = 40088) Then
                        lrecRecordSet.Edit()
                        lrecRecordSet.Fields("Mnemonico").Value = "CTRL_COMP"
                        lrecRecordSet.Fields("Descricao").Value = "Controle Habilita ou Desabilita de Compensação de temperatura"
                        lrecRecordSet.Fields("Descricao_POR").Value = "Controle Habilita ou Desabilita de Compensação de temperatura"
                        lrecRecordSet.Update(1, 0)
                        MDBFunInt_AtualizaPrmTabelaWMT305_Config_CTRL_COMP = -1
                        Exit Do
                    End If

                    lrecRecordSet.MoveNext()

                Loop

            End If

            lrecRecordSet.Close()

        Catch ex As Exception
            MDBFunInt_AtualizaPrmTabelaWMT305_Config_CTRL_COMP = 0
        End Try

    End Function

    ''' <summary>
    ''' Renames and zeroes up to three rows, at Modbus_End 40089, 40090 and 40091, in one pass, and
    ''' returns -1 if any of them was changed. The loop stops as soon as the 40091 row is updated,
    ''' so a 40089 or 40090 row that comes after it in table order is left alone.
    ''' </summary>
    Public Function MDBFunInt_AtualizaPrmTabelaWMT305_Config_Auto_Limp(ByVal pdbDatabase As Database, ByVal pstrTabela As String) As Integer

        Dim lrecRecordSet As Recordset

        Try

            lrecRecordSet = pdbDatabase.OpenRecordset(pstrTabela, RecordsetTypeEnum.dbOpenDynaset)

            MDBFunInt_AtualizaPrmTabelaWMT305_Config_Auto_Limp = 0

            lrecRecordSet.MoveFirst()

            If (lrecRecordSet.EOF = False) Then

                Do While (lrecRecordSet.EOF = False)

                    If (lrecRecordSet.Fields("Modbus_End").Value = 40089) Then
                        lrecRecordSet.Edit()
                        lrecRecordSet.Fields("Mnemonico").Value = "INT_LIMP"
                        ' Valor is reset to 0 together with the new mnemonic, so the previous
                        ' content of these registers is dropped.
                        lrecRecordSet.Fields("Valor").Value = 0
                        lrecRecordSet.Fields("Descricao").Value = "Intervalo entre Limpezas em minutos - Auto Limpante"
                        lrecRecordSet.Fields("Descricao_POR").Value = "Intervalo entre Limpezas em minutos - Auto Limpante"
                        lrecRecordSet.Update(1, 0)
                        MDBFunInt_AtualizaPrmTabelaWMT305_Config_Auto_Limp = -1
                    End If

                    ' The three tests run on the same row in sequence; since a row has only one
                    ' Modbus_End, at most one of them matches per pass.
                    If (lrecRecordSet.Fields("Modbus_End").Value = 40090) Then
                        lrecRecordSet.Edit()
                        lrecRecordSet.Fields("Mnemonico").Value = "INJE_TEMP"
                        lrecRecordSet.Fields("Valor").Value = 0
                        lrecRecordSet.Fields("Descricao").Value = "Tempo de Limpeza em segundos"
                        lrecRecordSet.Fields("Descricao_POR").Value = "Tempo de Limpeza em segundos"
                        lrecRecordSet.Update(1, 0)
                        MDBFunInt_AtualizaPrmTabelaWMT305_Config_Auto_Limp = -1
                    End If

                    If (lrecRecordSet.Fields("Modbus_End").Value = 40091) Then
                        lrecRecordSet.Edit()
                        lrecRecordSet.Fields("Mnemonico").Value = "CONGEL_TEMP"
                        lrecRecordSet.Fields("Valor").Value = 0
                        lrecRecordSet.Fields("Descricao").Value = "Tempo de Congelamento do Brix após Limpeza "
                        lrecRecordSet.Fields("Descricao_POR").Value = "Tempo de Congelamento do Brix após Limpeza "
                        lrecRecordSet.Update(1, 0)
                        MDBFunInt_AtualizaPrmTabelaWMT305_Config_Auto_Limp = -1
                        ' Only the 40091 match ends the loop; the other two matches continue to
                        ' MoveNext.
                        Exit Do
                    End If

                    lrecRecordSet.MoveNext()

                Loop

            End If

            lrecRecordSet.Close()

        Catch ex As Exception
            MDBFunInt_AtualizaPrmTabelaWMT305_Config_Auto_Limp = 0
        End Try


    End Function

    ''' <summary>
    ''' Shows or hides the calibration registers by setting Pertence on eight mnemonics, first in
    ''' _Config and then in _Modbus. With pblnStatus True they join the set that upload, download
    ''' and conversion process; with False they leave it. The result of each update is ignored.
    ''' </summary>
    Public Function fun_blnCtrlShowRegCalibWBT306(ByVal pblnStatus As Boolean)

        Dim lstrNomeTabela As String
        Dim lintTable As Short


        lstrNomeTabela = ""

        ' Two passes choose the table suffix: pass 0 uses _Config and pass 1 uses _Modbus.
        For lintTable = 0 To 1

            If (lintTable = 0) Then

                lstrNomeTabela = "_Config"

            ElseIf (lintTable = 1) Then

                lstrNomeTabela = "_Modbus"

            End If

            If (MDBFunInt_UpdatePrmTabelaWBT306(lstrNomeTabela, "TMASS", pblnStatus) <> 0) Then

            End If

            If (MDBFunInt_UpdatePrmTabelaWBT306(lstrNomeTabela, "MXS", pblnStatus) <> 0) Then

            End If

            If (MDBFunInt_UpdatePrmTabelaWBT306(lstrNomeTabela, "DA1", pblnStatus) <> 0) Then

            End If

            If (MDBFunInt_UpdatePrmTabelaWBT306(lstrNomeTabela, "DA2", pblnStatus) <> 0) Then

            End If

            If (MDBFunInt_UpdatePrmTabelaWBT306(lstrNomeTabela, "DA3", pblnStatus) <> 0) Then

            End If

            If (MDBFunInt_UpdatePrmTabelaWBT306(lstrNomeTabela, "DA4", pblnStatus) <> 0) Then

            End If

            If (MDBFunInt_UpdatePrmTabelaWBT306(lstrNomeTabela, "FILD", pblnStatus) <> 0) Then

            End If

            If (MDBFunInt_UpdatePrmTabelaWBT306(lstrNomeTabela, "ERRD", pblnStatus) <> 0) Then

            End If

        Next

    End Function

    ''' <summary>
    ''' Writes the writable configuration to the device. Rows of _Config with Escrita and Pertence
    ''' both -1 become 16-bit words, grouped into runs of consecutive Offset values and sent as
    ''' function 16 frames of up to 50 registers each. A closing frame then sends the configuration
    ''' code and date, followed by the _Config refresh. Returns True only when every step finishes;
    ''' each failure shows a message, closes the progress form and returns False.
    ''' </summary>
    Public Function MCM_FunBool_Download_WBT306() As Boolean

        Dim lstrResponse As String
        Dim lstrBufferReg As String
        Dim lintTotalPackages As Integer

        Dim lstrDestino As String

        Dim lintNumRetrans As Integer
        Dim lintNumBytesToread As Integer
        Dim intTamanhoPacote As Short
        Dim intAuxDataLen As Integer

        Dim lrecQuery As Recordset

        Dim lintComCode As Integer
        Dim lstrEquiNome As String


        Try

            ' False remains the result for every GoTo errror exit, since no later line on those
            ' paths assigns it.
            MCM_FunBool_Download_WBT306 = False

            System.Windows.Forms.Application.UseWaitCursor = True

            Dim lstrCodeInstr As String = ""
            Dim lstrDataTime As String = ""
            Dim strAuxConfig As String = ""

            lintComCode = 0
            lstrEquiNome = ""

            ' The code and the date are joined into strAuxConfig, which is the payload of the
            ' closing frame sent after the registers.
            Sub_GetConfigurationNameAndDataTime(lstrCodeInstr, lstrDataTime)

            strAuxConfig = lstrCodeInstr & lstrDataTime

            'pega o nome do equipamento
            Sub_GetIDandNomeEqui(lintComCode, lstrEquiNome)

            'monta a tabela de acordo com o equipamento

            lstrDestino = "SELECT * FROM " & lstrEquiNome & "_Config Where Escrita = -1 AND Pertence = -1; "

            ' This value only widens the progress range, adding six steps beyond the package
            ' count.
            lintNumBytesToread = 6

            intTamanhoPacote = 0

            lrecQuery = gdbTrab.OpenRecordset(lstrDestino, RecordsetTypeEnum.dbOpenDynaset)

            If (lrecQuery.EOF = False) Then
                lrecQuery.MoveLast(0)

                lintTotalPackages = lrecQuery.RecordCount

                lrecQuery.MoveFirst()
            End If

            lrecQuery.Close()

            System.Windows.Forms.Application.UseWaitCursor = True

            frmPrgBar.Show()

            Call sub_EnableImg(True)
            frmPrgBar.imgRXOff.BringToFront()

            lstrDestino = "SELECT * FROM [" & lstrEquiNome & "_Config] WHERE Mnemonico = 'PDMA' ;"

            ' PDMA is used as the decimal count for rows whose TemPontoDecimal is set; its value
            ' selects the multiplier below.
            Dim PotDec As Single = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", _
                lstrDestino, _
                "Mnemonico")

            Dim lintWBT306 As Integer
            ' strMuldata holds one entry per run of consecutive offsets. Entry 0 exists from the
            ' start, and further entries are added with ReDim Preserve.
            Dim strMuldata(0) As String

            lintWBT306 = 0


            ' Rows are ordered by Modbus_End while runs are split on Offset, so the grouping
            ' relies on both fields rising together.
            lstrDestino = "SELECT * FROM " & lstrEquiNome & "_Config Where Escrita = -1 AND Pertence = -1 ORDER BY Modbus_End ASC; "

            lrecQuery = gdbTrab.OpenRecordset(lstrDestino, RecordsetTypeEnum.dbOpenDynaset)

            Dim endControle As Boolean = True
            Dim intContPkg As Integer = 0
            Dim intEndIni As Integer = 0
            lstrBufferReg = ""

            Do While lrecQuery.EOF = False

                ' intEndIni keeps this row's offset so it can be compared with the next row's
                ' offset after MoveNext.
                intEndIni = lrecQuery.Fields("Offset").Value

                ' This first conversion survives only for values below 32768 that have
                ' TemPontoDecimal set and a PotDec outside 0 to 3. Every other path overwrites it
                ' below.
                If (IsDBNull(lrecQuery.Fields("Valor").Value) = False) Then
                    lintWBT306 = CInt(lrecQuery.Fields("Valor").Value)
                Else
                    lintWBT306 = 0
                End If

                '### definir conversões de acordo com o equipamento####
                If (IsDBNull(lrecQuery.Fields("Valor").Value) = True) Then
                    lintWBT306 = 0
                ElseIf lrecQuery.Fields("Valor").Value < 32768 Then
                    If CBool(lrecQuery.Fields("TemPontoDecimal").Value) = True Then

                        ' Below 32768 the value is positive and is multiplied by 10 to the power
                        ' of PotDec, e.g. 12.5 with PotDec 1 becomes 125. Assigning to an Integer
                        ' rounds any remaining fraction.
                        Select Case PotDec
                            Case 0
                                lintWBT306 = (lrecQuery.Fields("Valor").Value * 1)
                            Case 1
                                lintWBT306 = (lrecQuery.Fields("Valor").Value * 10)
                            Case 2
                                lintWBT306 = (lrecQuery.Fields("Valor").Value * 100)
                            Case 3
                                lintWBT306 = (lrecQuery.Fields("Valor").Value * 1000)
                        End Select
                    Else

                        lintWBT306 = (lrecQuery.Fields("Valor").Value)

                    End If


                Else

                    Dim valor As Decimal = 0
                    ' From 32768 up, the stored value is an unsigned word holding a negative
                    ' number, so valor becomes its signed form, e.g. 65356 gives -180.
                    valor = (65536 - lrecQuery.Fields("Valor").Value) * -1

                    If CBool(lrecQuery.Fields("TemPontoDecimal").Value) = True Then

                        Select Case PotDec
                            Case 0
                                lintWBT306 = CInt(valor * 1)
                            Case 1
                                lintWBT306 = CInt(valor * 10)
                            Case 2
                                lintWBT306 = CInt(valor * 100)
                            Case 3
                                lintWBT306 = CInt(valor * 1000)
                        End Select

                        ' Multiplication binds first, so this is 65536 minus the magnitude. With
                        ' PotDec 1, -180 becomes -1800 and then 63736, the unsigned word sent to
                        ' the device.
                        lintWBT306 = 65536 - lintWBT306 * -1
                    Else

                        lintWBT306 = CInt(valor * 1)

                        ' Without the decimal flag the word round-trips unchanged, e.g. 65356
                        ' gives -180 and then 65356 again.
                        lintWBT306 = 65536 - lintWBT306 * -1

                    End If
                End If

                ' The first row of a run starts the buffer with two big-endian offset bytes ahead
                ' of its value; later rows append only their two value bytes.
                If endControle = True Then
                    endControle = False
                    lstrBufferReg = Chr(intEndIni \ 256) & Chr(intEndIni Mod 256) & Chr(lintWBT306 \ 256) & Chr(lintWBT306 Mod 256)
                Else
                    lstrBufferReg = lstrBufferReg & Chr(lintWBT306 \ 256) & Chr(lintWBT306 Mod 256)
                End If

                '### montar os pacotes de download
                strMuldata(intContPkg) = lstrBufferReg

                ' The buffer was already copied into strMuldata above, so leaving at EOF loses
                ' nothing.
                lrecQuery.MoveNext()
                If lrecQuery.EOF Then

                    Exit Do

                End If

                ' A gap in Offset starts a new run. For example, offsets 10, 11, 12 and 20 give
                ' two entries: one starting at 10 with three words, and one starting at 20 with
                ' one word.
                If Not (intEndIni = (lrecQuery.Fields("Offset").Value - 1)) Then

                    ' limpa o buffer e inicia a formação de outro pacote
                    intContPkg = intContPkg + 1
                    ReDim Preserve strMuldata(intContPkg)
                    lstrBufferReg = Nothing
                    intEndIni = lrecQuery.Fields("Offset").Value

                    ' The new run holds only its offset bytes at first; the next pass appends its
                    ' first value after them.
                    lstrBufferReg = Chr(intEndIni \ 256) & Chr(intEndIni Mod 256)
                End If


            Loop

            ' All packages are built in memory before any frame is sent, which is why the
            ' recordset can be closed here.
            lrecQuery.Close()

            ' The progress counter below advances once per line, and a package can need several
            ' lines, so the count may pass this range.
            sub_SettingPartProg(1, intContPkg + lintNumBytesToread)

            frmMain.sbStatusBar_Panel3.Minimum = 0
            frmMain.sbStatusBar_Panel3.Maximum = (intContPkg + lintNumBytesToread)

            frmMain.sbStatusBar_Panel3.Visible = True

            Dim lintAuxBarCount As Long
            lintAuxBarCount = 0

            '### pacote de registros
            For i As Integer = 0 To intContPkg

                ' DoEvents keeps the window responsive between packages and again after each
                ' progress update.
                System.Windows.Forms.Application.DoEvents()

                lstrBufferReg = ""
                ' The first two characters of each entry are its big-endian start offset; they are
                ' decoded here and then cut off, so strMuldata(i) holds only value bytes. With no
                ' writable rows, entry 0 is still Nothing; Asc then fails on the empty first
                ' character and control goes to the outer catch.
                intEndIni = (Asc(Mid(strMuldata(i), 1, 1)) * 256) + (Asc(Mid(strMuldata(i), 2, 1)))
                intAuxDataLen = CInt((Len(strMuldata(i)) / 2) - 1) * 2
                strMuldata(i) = Mid(strMuldata(i), 3)

                'calculo da qtd de linhas de comunicação necessárias para passar todos os bytes
                Dim numCom As Integer = (Len(strMuldata(i)) \ 100) + 1
                Dim Resto As Integer = Len(strMuldata(i)) Mod 100
                Dim ContLinha As Integer = 0

                ' A line carries at most 100 bytes, i.e. 50 registers. numCom is Len \ 100 + 1,
                ' reduced by one when the length is an exact multiple of 100. So 230 bytes give
                ' three lines of 100, 100 and 30, and 200 bytes give two full lines.
                If Resto = 0 And Not numCom = 1 Then
                    numCom = numCom - 1
                End If

                For ContLinha = 1 To numCom

                    ' Any exception from the progress updates is swallowed, so it cannot stop the
                    ' transfer.
                    Try

                        Sub_RxTxImg(False)
                        lintAuxBarCount = lintAuxBarCount + 1

                        Sub_UpdatePrgBar(lintAuxBarCount, False)

                        frmMain.sbStatusBar_Panel3.Value = lintAuxBarCount

                    Catch ex As Exception

                    End Try

                    System.Windows.Forms.Application.DoEvents()

                    ' Each line starts 50 registers after the previous one, so line n writes from
                    ' intEndIni + (n - 1) * 50.
                    Dim Ofsset As Integer = 0
                    ' The three branches cover a full last line, a full middle line and a shorter
                    ' remainder. All of them build the same frame: gbytID, function 0x10, start
                    ' address, a two-byte register count, a byte count and the data. For a
                    ' 100-byte line the count is 0 and 50 and the byte count is 100.
                    If numCom = ContLinha And Resto = 0 Then


                        lstrBufferReg = Mid(strMuldata(i), (100 * (ContLinha - 1) + 1), 100)

                        Ofsset = CInt(intEndIni + ((ContLinha - 1) * 50))

                        ' Len / 2 \ 256 evaluates as (Len / 2) \ 256, the count's high byte,
                        ' because \ binds more loosely than /.
                        lstrBufferReg = Chr(gbytID) & Chr(&H10) & _
                          Chr(Ofsset \ 256) & Chr(Ofsset Mod 256) & _
                          Chr(Len(lstrBufferReg) / 2 \ 256) & _
                          Chr((Len(lstrBufferReg) / 2) Mod 256) & Chr(Len(lstrBufferReg)) & lstrBufferReg

                    ElseIf ContLinha <> numCom Then 'monta as linhas intermediarias

                        lstrBufferReg = Mid(strMuldata(i), (100 * (ContLinha - 1) + 1), 100)
                        Ofsset = CInt(intEndIni + ((ContLinha - 1) * 50))

                        lstrBufferReg = Chr(gbytID) & Chr(&H10) & _
                          Chr(Ofsset \ 256) & Chr(Ofsset Mod 256) & _
                          Chr(Len(lstrBufferReg) / 2 \ 256) & _
                          Chr((Len(lstrBufferReg) / 2) Mod 256) & Chr(Len(lstrBufferReg)) & lstrBufferReg

                    Else 'monta as linhas restantes

                        lstrBufferReg = Mid(strMuldata(i), (100 * (ContLinha - 1) + 1))

                        Ofsset = CInt(intEndIni + ((ContLinha - 1) * 50))
                        lstrBufferReg = Chr(gbytID) & Chr(&H10) & _
                           Chr(Ofsset \ 256) & Chr(Ofsset Mod 256) & _
                           Chr(Len(lstrBufferReg) / 2 \ 256) & _
                           Chr((Len(lstrBufferReg) / 2) Mod 256) & Chr(Len(lstrBufferReg)) & lstrBufferReg
                    End If

                    lstrResponse = ""

                    ' 8 is the reply length passed to MCO_FunboolEnvRecDado. It matches a Modbus
                    ' function 16 answer: address, function, two address bytes, two count bytes
                    ' and two CRC bytes.
                    intTamanhoPacote = 8

                    'aguardando o equipamento processar todos os registros.
                    System.Threading.Thread.Sleep(10)

                    lstrResponse = ""

                    ' Allows up to gbytNumRetrans + 1 attempts, but only a reply of two bytes or
                    ' fewer leads to another one. A send failure, a bad CRC or an exception reply
                    ' aborts the download. Any other CRC-valid reply jumps to herror and moves on
                    ' to the next line.
                    For lintNumRetrans = 1 To (gbytNumRetrans + 1)
                        If (MCO_FunboolEnvRecDado(CByte(lintNumRetrans), lstrBufferReg, lstrResponse, intTamanhoPacote, False, 200) = False) Then

                            MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                            frmPrgBar.Close()

                            System.Windows.Forms.Application.UseWaitCursor = False
                            frmMain.sbStatusBar_Panel3.Visible = False
                            GoTo errror

                        ElseIf (Len(lstrResponse) >= 4 AndAlso CBool(Asc(Mid(lstrResponse, 1, 1)) = 0 And _
                            Asc(Mid(lstrResponse, 2, 1)) = 0 And _
                            Asc(Mid(lstrResponse, 3, 1)) = 0 And _
                            Asc(Mid(lstrResponse, 4, 1)) = 0)) Then
                            ' A reply that starts with four zero bytes is discarded, and the frame
                            ' is sent once more with the last argument raised from 200 to 1000. If
                            ' this resend fails, the download aborts as on the first send.
                            lstrResponse = ""
                            System.Threading.Thread.Sleep(10)
                            If (MCO_FunboolEnvRecDado(CByte(lintNumRetrans), lstrBufferReg, lstrResponse, intTamanhoPacote, False, 1000) = False) Then

                                MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))

                                frmPrgBar.Close()

                                System.Windows.Forms.Application.UseWaitCursor = False
                                frmMain.sbStatusBar_Panel3.Visible = False
                                GoTo errror
                            End If
                        End If

                        ' Message pumping between attempts happens only for connection types below
                        ' 2.
                        If (gbytTipoConexao < 2) Then
                            System.Windows.Forms.Application.DoEvents()
                        End If

                        Call MCO_Sub_GeraCRC_TCP_Com(lstrResponse)

                        ' A reply of two bytes or fewer skips every check and falls through to the
                        ' retry test.
                        If (Len(lstrResponse) > 2) Then

                            ' compara o CRC, ele tendo que ser igual a ZERO
                            If (MCO_funbool_ComparaCRC(lstrResponse) = True) Then

                                ' Any CRC-valid reply other than the 144 exception reply counts as
                                ' success for this line; herror sits just before the line loop's
                                ' Next.
                                If ((Asc(Mid(lstrResponse, 2, 1)) <> 144)) Then
                                    GoTo herror
                                End If

                                If ((Asc(Mid(lstrResponse, 2, 1)) = 144)) Then

                                    ' When lintComCode is 11, exception code 6 in the third byte
                                    ' gets its own message; any other code is shown with its
                                    ' number.
                                    If (lintComCode = 11) Then
                                        If (CBool(Asc(Mid(lstrResponse, 3, 1)) = 6)) Then
                                            MsgBox("Não é possível validar a alteração, pois a configuração esta sendo editada por outro usuário.", MsgBoxStyle.Information)
                                        Else
                                            MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(lstrResponse, 3, 1)) & "", MsgBoxStyle.Information)
                                        End If
                                    Else
                                        MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(lstrResponse, 3, 1)) & "", MsgBoxStyle.Information)
                                    End If
                                    System.Windows.Forms.Application.UseWaitCursor = False

                                    frmPrgBar.Close()
                                    frmMain.sbStatusBar_Panel3.Visible = False


                                    GoTo errror

                                End If

                            Else

                                ' A reply that fails MCO_funbool_ComparaCRC ends the download at
                                ' once, with no further attempts.
                                MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                                System.Windows.Forms.Application.UseWaitCursor = False

                                frmPrgBar.Close()
                                frmMain.sbStatusBar_Panel3.Visible = False
                                GoTo errror

                            End If

                        End If

                        ' retransmissao
                        If ((lintNumRetrans > gbytNumRetrans)) Then

                            ' Reached on the last attempt when no usable reply has arrived, so the
                            ' retries are used up and the download stops.
                            MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                            System.Windows.Forms.Application.UseWaitCursor = False
                            frmPrgBar.Close()

                            frmMain.sbStatusBar_Panel3.Visible = False
                            GoTo errror

                        End If

                    Next

' This label sits inside the line loop, so jumping here skips the remaining attempts and continues
' with the next line or the next package.
herror:

                Next

            Next

            ' One more progress step marks the end of the register frames before the closing
            ' frame.
            lintAuxBarCount = lintAuxBarCount + 1

            Sub_UpdatePrgBar(lintAuxBarCount, False)
            frmMain.sbStatusBar_Panel3.Value = lintAuxBarCount

            Dim lintMajor As Integer
            Dim lintMinor As Integer
            Dim lintRevision As Integer

            lintMajor = 0
            lintMinor = 0
            lintRevision = 0

            ' The firmware version, returned through the three arguments, decides the format of
            ' the closing frame.
            FunGetFirmwareVersion(lintMajor, lintMinor, lintRevision)

            ' The test holds for major version 2 or above, or for major version 1 with any
            ' non-negative minor; otherwise the short form is used.
            If (lintMajor > 1 Or (lintMajor = 1 And lintMinor >= 0)) Then

                ' The newer form sends strAuxConfig as a function 16 write to address 0xAAAA, with
                ' the usual count and byte-count bytes, and expects a 6-byte reply.
                lstrBufferReg = Chr(gbytID) & Chr(&H10) & _
              Chr(&HAA) & Chr(&HAA) & _
             Chr(Len(strAuxConfig) / 2 / 256) & _
             Chr((Len(strAuxConfig) / 2) Mod 256) & Chr(Len(strAuxConfig)) & strAuxConfig

                intTamanhoPacote = 6

            Else
                ' The older form sends gbytID, the letter A and the payload, and expects a 4-byte
                ' reply.
                lstrBufferReg = Chr(gbytID) & "A" & strAuxConfig
                intTamanhoPacote = 4
            End If

            lstrResponse = ""

            ' The last argument is 0 here instead of 200; short replies are retried in the same
            ' way as in the register loop.
            For lintNumRetrans = 1 To (gbytNumRetrans + 1)

                If (MCO_FunboolEnvRecDado(CByte(lintNumRetrans), lstrBufferReg, lstrResponse, intTamanhoPacote, False, 0) = False) Then

                    MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                    frmPrgBar.Close()

                    System.Windows.Forms.Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False
                    GoTo errror

                End If

                If (gbytTipoConexao < 2) Then
                    System.Windows.Forms.Application.DoEvents()
                End If

                Call MCO_Sub_GeraCRC_TCP_Com(lstrResponse)

                If (Len(lstrResponse) > 2) Then

                    ' compara o CRC, ele tendo que ser igual a ZERO
                    If (MCO_funbool_ComparaCRC(lstrResponse) = True) Then


                        ' Any CRC-valid reply other than 193 or 144 ends the retries as accepted.
                        ' 193 is 0x80 plus the code of A (0x41), and it leads to another attempt;
                        ' 144 (0x90) shows its exception code and ends the download.
                        If ((Asc(Mid(lstrResponse, 2, 1)) <> 193) And (Asc(Mid(lstrResponse, 2, 1)) <> 144)) Then
                            Exit For
                        End If

                        If ((Asc(Mid(lstrResponse, 2, 1)) = 144)) Then

                            MsgBox(GetStrings(104 + gintLanguage) & " " & Asc(Mid(lstrResponse, 3, 1)) & "", MsgBoxStyle.Information)
                            System.Windows.Forms.Application.UseWaitCursor = False

                            frmPrgBar.Close()
                            frmMain.sbStatusBar_Panel3.Visible = False
                            GoTo errror

                        End If


                    Else

                        MsgBox(GetStrings(106 + gintLanguage), MsgBoxStyle.Information)
                        System.Windows.Forms.Application.UseWaitCursor = False

                        frmPrgBar.Close()
                        frmMain.sbStatusBar_Panel3.Visible = False
                        GoTo errror

                    End If

                End If

                ' retransmissao
                If ((lintNumRetrans > gbytNumRetrans)) Then

                    MsgBox(GetStrings(99 + gintLanguage), MsgBoxStyle.Information)
                    System.Windows.Forms.Application.UseWaitCursor = False
                    frmPrgBar.Close()

                    frmMain.sbStatusBar_Panel3.Visible = False
                    GoTo errror

                End If

            Next

            Dim nBytesWriteAfterDwl As Integer = 0

            ' A False result from Funbln_UpdateTabelaModbusCmd03 only skips the _Config refresh,
            ' and the download still returns True. CInt rounds a fractional PDMA to the nearest
            ' integer.
            If Funbln_UpdateTabelaModbusCmd03(nBytesWriteAfterDwl) Then
                Mod_Funbool_UpdateConfigAposDownloadWBT306(CInt(PotDec))
            End If


            frmPrgBar.Close()
            frmMain.sbStatusBar_Panel3.Visible = False

            MCM_FunBool_Download_WBT306 = True
            System.Windows.Forms.Application.UseWaitCursor = False


        Catch exErro As Exception 'generic catch block
            ' lrecQuery may already be closed when the exception occurs; the quiet close handles
            ' that.
            Sub_CloseRecordsetQuiet(lrecQuery)
            MsgBox(GetStrings(99 + gintLanguage))
            frmPrgBar.Close()
            frmMain.sbStatusBar_Panel3.Visible = False
            System.Windows.Forms.Application.UseWaitCursor = False

        End Try

' Every GoTo errror lands here with the result still False. The normal path also passes through
' here, after setting the result to True.
errror:

    End Function

    ''' <summary>
    ''' Saves the configuration form's data when a form named frmWBT306_Config is open; under Option
    ''' Compare Text the name test ignores case. While online, it either sets
    ''' gblnShowfrmWBT306_Dwl_Up when frmWBT306_Dwl_Up is not open, or closes that form and shows it
    ''' again. The With block uses the default frmWBT306_Config instance, not objForm.
    ''' </summary>
    Public Sub Mod_AtualizaDBCanalWBT306()
        Dim objForm As Form
        For Each objForm In My.Application.OpenForms
            If objForm.Name = "frmWBT306_Config" Then
                With frmWBT306_Config
                    If gintOnLineStatus <> 0 Then
                        If Not MGE_CheckIsFormOpened("frmWBT306_Dwl_Up") Then
                            gblnShowfrmWBT306_Dwl_Up = True
                        Else
                            frmWBT306_Dwl_Up.Close()
                            frmWBT306_Dwl_Up.Show()
                        End If
                    End If
                    Call .FunBlnSalvarConfigDB_WBT306()
                End With
                ' Only the first matching form is handled.
                Exit Sub     'ok, é este
            End If
        Next

    End Sub

    ''' <summary>
    ''' Reads the stored STS word from the _Modbus table and sets the calibration controls from it,
    ''' both on the form and through fun_blnCtrlShowRegCalibWBT306. Returns True when a word was
    ''' read. Returns False when the lookup gave -1 or the configuration form is not open.
    ''' </summary>
    Public Function Funbln_CheckStatusAfterCmdCalibWBT306() As Boolean

        If (MGE_CheckIsFormOpened("frmWBT306_Config") = True) Then

            Dim lstrEquiNome As String
            Dim lintComCode As Integer

            Dim lstrQuery As String
            Dim lintValorSTS As Integer

            lintComCode = 0
            lstrEquiNome = ""

            Sub_GetIDandNomeEqui(lintComCode, lstrEquiNome)

            lstrQuery = "SELECT * FROM [" & lstrEquiNome & "_Modbus] WHERE Mnemonico = 'STS' ;"

            ' The lookup returns a Single, and CInt rounds any fraction; -1 is treated below as no
            ' usable value.
            lintValorSTS = CInt(MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrQuery, "Mnemonico"))

            If (lintValorSTS <> -1) Then

                ' 0x200 is bit 9, e.g. STS 0x0201 has it set and 0x01FF does not. With it clear
                ' the calibration registers are hidden, as in Funbln_CheckStatusCalibWBT306.
                If ((lintValorSTS And &H200) = 0) Then

                    frmWBT306_Config.gbPrmControle.Visible = False
                    frmWBT306_Config.cmdPassword.Text = "Habilita Ajustes"

                    fun_blnCtrlShowRegCalibWBT306(False)

                Else

                    frmWBT306_Config.gbPrmControle.Visible = True
                    frmWBT306_Config.cmdPassword.Text = "Desabilita Ajustes"

                    fun_blnCtrlShowRegCalibWBT306(True)

                End If
                Return True
            Else
                Return False
            End If

        End If

    End Function

    ''' <summary>
    ''' Like Funbln_CheckStatusAfterCmdCalibWBT306, this reads STS from the _Modbus table, but it
    ''' reports the bit through pblnIsRegShow. When the bit is clear it changes only the button text
    ''' and the register flags, leaving gbPrmControle as it was. pblnIsRegShow is left untouched
    ''' when the form is not open or STS is -1.
    ''' </summary>
    Public Function Funbln_CheckStatusCalibWBT306(Optional ByRef pblnIsRegShow As Boolean = False) As Boolean

        If (MGE_CheckIsFormOpened("frmWBT306_Config") = True) Then

            Dim lstrEquiNome As String
            Dim lintComCode As Integer

            Dim lstrQuery As String
            Dim lintValorSTS As Integer

            lintComCode = 0
            lstrEquiNome = ""

            Sub_GetIDandNomeEqui(lintComCode, lstrEquiNome)

            lstrQuery = "SELECT * FROM [" & lstrEquiNome & "_Modbus] WHERE Mnemonico = 'STS' ;"

            lintValorSTS = CInt(MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", lstrQuery, "Mnemonico"))

            If (lintValorSTS <> -1) Then

                If ((lintValorSTS And &H200) = &H200) Then

                    frmWBT306_Config.gbPrmControle.Visible = True
                    frmWBT306_Config.cmdPassword.Text = "Desabilita Ajustes"
                    fun_blnCtrlShowRegCalibWBT306(True)
                    pblnIsRegShow = True

                Else
                    frmWBT306_Config.cmdPassword.Text = "Habilita Ajustes"
                    fun_blnCtrlShowRegCalibWBT306(False)
                    pblnIsRegShow = False

                End If
            Else
                Return False
            End If

        End If

    End Function

    ''' <summary>
    ''' Asks the device for the status word instead of reading the table: FunBlnSendGenericCmd03
    ''' receives 11 and is expected to fill lintStatusBar. pblnIsRegShow is reset first, so it stays
    ''' False when the form is not open. Because lintStatusBar starts at 0, a call that leaves it
    ''' unchanged hides the calibration controls.
    ''' </summary>
    Public Function Funbl_GetValueToCheckStatusCalibWBT306(ByRef pblnIsRegShow As Boolean) As Boolean

        Dim lintStatusBar As Integer

        lintStatusBar = 0

        pblnIsRegShow = False

        If (MGE_CheckIsFormOpened("frmWBT306_Config") = True) Then

            FunBlnSendGenericCmd03(11, lintStatusBar)

            ' With bit 0x200 set, the calibration group is shown and its registers are flagged;
            ' with the bit clear, both are hidden.
            If ((lintStatusBar And &H200) = &H200) Then

                frmWBT306_Config.gbPrmControle.Visible = True
                frmWBT306_Config.cmdPassword.Text = "Desabilita Ajustes"
                fun_blnCtrlShowRegCalibWBT306(True)
                pblnIsRegShow = True

            Else

                frmWBT306_Config.gbPrmControle.Visible = False
                frmWBT306_Config.cmdPassword.Text = "Habilita Ajustes"
                fun_blnCtrlShowRegCalibWBT306(False)
                pblnIsRegShow = False

            End If

        End If

    End Function

    ''' <summary>
    ''' Reads every flagged register (Pertence = -1 in _Modbus) from the device, stores the words in
    ''' _Modbus and then converts them into _Config. It prepares the port, counts the registers, and
    ''' requests them with function 3 in blocks of 100, starting from address 0. Each reply is
    ''' written into the rows whose Offset falls within that block. Returns True once all blocks are
    ''' stored, even if the final conversion fails and shows its message; a communication error
    ''' returns False.
    ''' </summary>
    Public Function FunBlnUploadConfigWBT306() As Boolean

        Dim lblnTemPorta As Boolean = False
        Dim lintTotalPackages As Integer
        Dim lintLoopPackages As Integer
        Dim lintLastPackage As Integer
        Dim lintLastPackageNumBytes As Integer
        Dim lintInitOffset As Integer
        Dim lintEndOffset As Integer

        Dim lintNumRetrans As Integer
        Dim lintDataRead As Integer

        Dim lintNumBytesToread As Integer
        Dim lstrResponse As String
        Dim lstrBufferReg As String
        Dim lstrErrorDesc As String

        Dim lrecQuery As Recordset
        Dim lstrQuery As String
        Dim lintTotalRecOK As Integer
        Dim lintWBT306 As Integer
        Dim lintWBT306Temp As Integer

        Dim lintPDMATemp As Integer
        Dim lintPDMA As Integer
        Dim intTamanhoPacote As Short

        Dim lintComCode As Integer
        Dim lstrEquiNome As String
        Dim lintCntLoop As Integer

        FunBlnUploadConfigWBT306 = False

        gblnUpload = True

        ' The parity text chooses the port setting, compared without regard to case. Anything
        ' other than EVEN or ODD falls back to no parity, always with 8 data bits and 1 stop bit.
        If StrComp(gstrParidade, "EVEN", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "E,8,1"
        ElseIf StrComp(gstrParidade, "ODD", CompareMethod.Text) = 0 Then
            gstrConfigPorta = "O,8,1"
        Else
            gstrConfigPorta = "N,8,1"
        End If

        lblnTemPorta = False
        lstrErrorDesc = Nothing
        ' A True lblnTemPorta is handled as a port problem: its description is shown, and the
        ' upload ends with False.
        MCO_SubChecaPortaCom(lblnTemPorta, lstrErrorDesc)

        If (lblnTemPorta = True) Then

            Call MsgBox(lstrErrorDesc, MsgBoxStyle.Critical, gcstPrgExcp)
            System.Windows.Forms.Application.UseWaitCursor = False

            gblnIsCommPolling.IsCommPoll = False

            Exit Function

        End If

        ' Values below 2 take the port path, where a bad port number ends the upload. A value of 2
        ' calls sub_ConnectEneth, and any other value sets up nothing here.
        If (gbytTipoConexao < 2) Then

            MCO_AjustaPorta(gstrBaudRate, gstrConfigPorta, Val(gstrNumPortaCom))
            If (gblnErrorPortNumber = True) Then

                gblnIsCommPolling.IsCommPoll = False

                Exit Function

            End If

        ElseIf (gbytTipoConexao = 2) Then

            sub_ConnectEneth()

        End If

        'muda o cursor
        System.Windows.Forms.Application.UseWaitCursor = True

        frmPrgBar.Show()

        If (MGE_CheckIsFormOpened("frmWBT306_Config") = True) Then
            frmWBT306_Config.Close()
        End If

        Call sub_EnableImg(True)

        frmPrgBar.Show()

        frmPrgBar.imgRXOff.BringToFront()


        frmMain.sbStatusBar_Panel3.Visible = True

        lintComCode = 0
        lstrEquiNome = ""

        Sub_GetIDandNomeEqui(lintComCode, lstrEquiNome)

        lstrQuery = "SELECT * FROM [" & lstrEquiNome & "_Modbus] WHERE Pertence = -1; "

        ' Only the number of flagged rows is taken here; it sets how many 100-register blocks are
        ' requested. An empty result leaves lintTotalPackages at 0, which still produces one
        ' request for zero registers.
        lrecQuery = gdbTrab.OpenRecordset(lstrQuery, RecordsetTypeEnum.dbOpenDynaset)

        If (lrecQuery.EOF = False) Then
            lrecQuery.MoveFirst()

            lrecQuery.MoveLast(0)

            lintTotalPackages = lrecQuery.RecordCount

            lrecQuery.MoveFirst()
        End If

        ' The recordset is closed right after counting; each block reply later opens its own range
        ' query.
        lrecQuery.Close()

        '## setar o total de registro no menu principal
        lstrBufferReg = Nothing

        ' Blocks hold 100 registers each: 250 rows give 3 blocks, with 50 in the last one. The
        ' progress range is set from this count before the adjustment below.
        lintLastPackage = (CInt(lintTotalPackages \ 100) + 1)
        lintLastPackageNumBytes = (lintTotalPackages Mod 100)

        Sub_SettingPartProg(2, lintLastPackage)

        frmMain.sbStatusBar_Panel3.Minimum = 0
        frmMain.sbStatusBar_Panel3.Maximum = lintLastPackage

        frmPrgBar.lblStatus.Text = GetStrings(108 + gintLanguage)


        ' An exact multiple of 100 drops the empty trailing block: 200 rows give 2 blocks of 100
        ' instead of 3.
        If (lintLastPackageNumBytes = 0 And (lintLastPackage <> 1)) Then
            lintLastPackage = lintLastPackage - 1
            lintLastPackageNumBytes = 100
        End If


        For lintLoopPackages = 1 To lintLastPackage

            '== Calculo do offset inicial e final ==============================================================
            If (lintLoopPackages <= (lintLastPackage - 1)) Then

                ' Mensagem a transmitir e seus respectivos cálculos

                lintDataRead = (((lintLoopPackages - 1) * 100) \ 256)
                ' lintDataRead and lintNumBytesToread take the high and low byte of the start
                ' address (block - 1) * 100; block 4 gives 300, split into 1 and 44.
                lintNumBytesToread = (((lintLoopPackages - 1) * 100) Mod 256)
                ' lintInitOffset and lintEndOffset are the high and low byte of the register
                ' count, which is 0 and 100 for every full block.
                lintInitOffset = 0

                lintEndOffset = 100

                ' The frame is gbytID, function 3, then the start address and the count, each as
                ' high and low byte. The expected reply length set below is count * 2 + 5, e.g.
                ' 205 for 100 registers: address, function, byte count, data and two CRC bytes.
                lstrBufferReg = Chr(gbytID) & Chr(&H3) & Chr(lintDataRead) & Chr(lintNumBytesToread) & Chr(lintInitOffset) & Chr(lintEndOffset)

            Else


                ' Both branches compute the same start address; the last block differs only in its
                ' count, lintLastPackageNumBytes.
                If (lintLastPackage = 1 And lintLastPackageNumBytes <> 0) Then

                    '## Mensagem a transmitir e seus respectivos cálculos

                    lintDataRead = (((lintLoopPackages - 1) * 100) \ 256)
                    lintNumBytesToread = (((lintLoopPackages - 1) * 100) Mod 256)

                Else

                    lintDataRead = (((lintLoopPackages - 1) * 100) \ 256)
                    lintNumBytesToread = (((lintLoopPackages - 1) * 100) Mod 256)

                End If

                lintInitOffset = 0

                lintEndOffset = lintLastPackageNumBytes

                lstrBufferReg = Chr(gbytID) & Chr(&H3) & Chr(lintDataRead) & Chr(lintNumBytesToread) & Chr(lintInitOffset) & Chr(lintEndOffset)

            End If


            ' Esse calculo é o numero de bytes que eu aguardo receber de resposta do equipamento
            intTamanhoPacote = ((((lintInitOffset * 256) + lintEndOffset) * 2) + 5)

            'numero total de bytes transmitido
            lintTotalRecOK = lintTotalRecOK + 1

            ' lintTotalRecOK starts at 0 and counts requested blocks, which drives both progress
            ' displays.
            Sub_UpdatePrgBar(lintTotalRecOK, False)
            frmMain.sbStatusBar_Panel3.Value = lintTotalRecOK

            ' Allows up to gbytNumRetrans + 1 attempts, but only replies of two bytes or fewer are
            ' retried; a stored block leaves the loop through Exit For.
            For lintNumRetrans = 1 To (gbytNumRetrans + 1)
                lstrResponse = Nothing
                Call sub_RxTxImg(False)

                If (MCO_FunboolEnvRecDado(CByte(lintNumRetrans), lstrBufferReg, lstrResponse, intTamanhoPacote, False, 100) = False) Then

                    Call MsgBox(GetStrings(102 + gintLanguage), MsgBoxStyle.Critical, GetStrings(103 + gintLanguage))
                    frmPrgBar.Close()

                    frmMain.sbStatusBar_Panel3.Visible = False
                    System.Windows.Forms.Application.UseWaitCursor = False


                    GoTo errorRec

                End If

                Call MCO_Sub_GeraCRC_TCP_Com(lstrResponse)


                If (Len(lstrResponse) > 2) Then

                    ' compara o CRC, ele tendo que ser igual a ZERO
                    If (MCO_funbool_ComparaCRC(lstrResponse) = True) Then

                        ' 131 is 0x83, function 3 with its high bit set, which is the Modbus
                        ' exception reply; any other CRC-valid reply is taken as data.
                        If (Asc(Mid(lstrResponse, 2, 1)) <> 131) Then

                            ' The reply's third byte is the data byte count. Rows from the block
                            ' start through start + count / 2 - 1 receive the words; for example,
                            ' 200 bytes in block 1 cover offsets 0 to 99.
                            lintPDMATemp = ((lintLoopPackages - 1) * 100)
                            lintDataRead = Asc(Mid(lstrResponse, 3, 1))

                            lstrResponse = Mid(lstrResponse, 4, lintDataRead)

                            lintWBT306Temp = CInt(lintPDMATemp + (lintDataRead / 2) - 1)

                            ' This range query is not filtered by Pertence, so every row in the
                            ' offset range gets a word, matched by position in Offset order. Each
                            ' offset in the range therefore needs exactly one row for words and
                            ' rows to line up.
                            lstrQuery = "SELECT * FROM [" & lstrEquiNome & "_Modbus] WHERE Offset >= " & lintPDMATemp & " AND Offset <= " & lintWBT306Temp & " ORDER BY Offset ASC ;"

                            lrecQuery = gdbTrab.OpenRecordset(lstrQuery, RecordsetTypeEnum.dbOpenDynaset)
                            If (lrecQuery.EOF = False) Then

                                lintCntLoop = 1

                                Do While (lrecQuery.EOF = False)

                                    lrecQuery.Edit()


                                    ' The PDMA word is captured while storing so that the
                                    ' conversion step can use it as the decimal count. If no block
                                    ' contains PDMA, lintPDMA stays 0.
                                    If (StrComp(CStr(lrecQuery.Fields("Mnemonico").Value), "PDMA", CompareMethod.Text) = 0) Then
                                        lintPDMA = (Asc(Mid(lstrResponse, lintCntLoop, 1)) * 256) + (Asc(Mid(lstrResponse, lintCntLoop + 1, 1)))
                                    End If

                                    ' Words are big-endian, so bytes 0x01 and 0x2C give 300.
                                    lintWBT306 = (Asc(Mid(lstrResponse, lintCntLoop, 1)) * 256) + (Asc(Mid(lstrResponse, lintCntLoop + 1, 1)))
                                    lrecQuery.Fields("Valor").Value = lintWBT306
                                    lintCntLoop = lintCntLoop + 2

                                    lrecQuery.Update(1, 0)

                                    lrecQuery.MoveNext()

                                Loop
                            End If

                            lrecQuery.Close()
                            ' Once a block is stored, the retries for that block end.
                            Exit For


                        ElseIf (Asc(Mid(lstrResponse, 2, 1)) = 131) Then

                            ' verificar o codigo de erro
                            lstrErrorDesc = GetStrings(104 + gintLanguage) & " " & Asc(Mid(lstrResponse, 3, 1)) & vbLf & vbCr & "Upload de configuração cancelado!"
                            MsgBox(lstrErrorDesc, MsgBoxStyle.Critical)
                            frmPrgBar.Close()

                            System.Windows.Forms.Application.UseWaitCursor = False
                            frmMain.sbStatusBar_Panel3.Visible = False

                            ' Both buffers are logged through DebugBin before leaving with the
                            ' result False.
                            Mod_SubRegistraLogError("BufferOut: " & DebugBin(lstrBufferReg))
                            Mod_SubRegistraLogError("BufferIn: " & DebugBin(lstrResponse))
                            GoTo errorRec

                        End If

                    Else
                        ' A CRC mismatch aborts the upload without retrying.
                        MsgBox(GetStrings(106 + gintLanguage) & vbLf & vbCr & GetStrings(109 + gintLanguage), MsgBoxStyle.Critical)
                        frmPrgBar.Close()

                        System.Windows.Forms.Application.UseWaitCursor = False
                        frmMain.sbStatusBar_Panel3.Visible = False

                        Mod_SubRegistraLogError("BufferOut: " & DebugBin(lstrBufferReg))
                        Mod_SubRegistraLogError("BufferIn: " & DebugBin(lstrResponse))
                        GoTo errorRec

                    End If

                End If

                ' Reached on the last attempt without a usable reply.
                If ((lintNumRetrans > gbytNumRetrans)) Then
                    ' retransmitiu e nao obteve resposta

                    lstrErrorDesc = GetStrings(99 + gintLanguage) & vbLf & vbCr & GetStrings(109 + gintLanguage)
                    MsgBox(lstrErrorDesc, MsgBoxStyle.Critical)
                    frmPrgBar.Close()

                    System.Windows.Forms.Application.UseWaitCursor = False
                    frmMain.sbStatusBar_Panel3.Visible = False

                    Mod_SubRegistraLogError("BufferOut: " & DebugBin(lstrBufferReg))
                    Mod_SubRegistraLogError("BufferIn: " & DebugBin(lstrResponse))
                    GoTo errorRec

                End If

            Next

        Next

        ' The PDMA word read during the blocks is passed as the decimal count. A failed conversion
        ' shows a message but does not change the True result.
        If (Not (Mod_Funbool_UpdateUploadWBT306(lintPDMA, lstrEquiNome))) Then

            MsgBox(GetStrings(110 + gintLanguage), MsgBoxStyle.Critical)
            frmMain.sbStatusBar_Panel3.Visible = False

        End If

        ' The status bar shows Offline after every completed upload.
        frmMain.stBarLblOnOff.Text = "Offline"
        frmPrgBar.Close()
        System.Windows.Forms.Application.UseWaitCursor = False
        frmMain.sbStatusBar_Panel3.Visible = False

        FunBlnUploadConfigWBT306 = True

errorRec:

    End Function

    Public Function MDBFunInt_GetOffsetWBT306(ByVal pstrMnemonico As String) As Integer

        Dim objConnectMDB As New System.Data.OleDb.OleDbConnection
        Dim objCommandMDB As System.Data.OleDb.OleDbCommand = Nothing
        Dim objReaderMDB As System.Data.OleDb.OleDbDataReader = Nothing

        Try

            Dim lintComCode As Integer
            Dim lstrEquiNome As String


            ' The file is the program's database folder plus Trab.mdb, the same path passed to
            ' MDBFunSng_GetValueFromConfig elsewhere in this module.
            objConnectMDB.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Trab.mdb"

            If (objConnectMDB.State = ConnectionState.Closed) Then
                Call objConnectMDB.Open()
            End If


            objCommandMDB = New System.Data.OleDb.OleDbCommand()

            lintComCode = 0
            lstrEquiNome = ""

            Sub_GetIDandNomeEqui(lintComCode, lstrEquiNome)

            objCommandMDB.Connection = objConnectMDB
            objCommandMDB.CommandText = "SELECT * FROM [" & lstrEquiNome & "_Config] WHERE Mnemonico = ?; "
            ' A Nothing mnemonic is sent as an empty string, which matches only rows whose
            ' Mnemonico is empty.
            objCommandMDB.Parameters.AddWithValue("@Mnemonico", If(pstrMnemonico, ""))

            objReaderMDB = objCommandMDB.ExecuteReader()

            ' With no matching row Read returns False, the Offset access below throws, and the
            ' catch returns -1.
            objReaderMDB.Read()

            If (IsDBNull(objReaderMDB("Offset"))) = False Then
                ' Only the first matching row is read.
                MDBFunInt_GetOffsetWBT306 = CInt(objReaderMDB("Offset"))
            Else
                MDBFunInt_GetOffsetWBT306 = -1
            End If

            ' Resources are released on both the normal and the error path; disposing the
            ' connection also closes it.
            objReaderMDB.Close()
            objCommandMDB.Dispose()
            objConnectMDB.Dispose()


        Catch ex As Exception
            MDBFunInt_GetOffsetWBT306 = -1
            If (objReaderMDB IsNot Nothing) Then objReaderMDB.Close()
            If (objCommandMDB IsNot Nothing) Then objCommandMDB.Dispose()
            objConnectMDB.Dispose()
        End Try

    End Function

#End Region

End Module
