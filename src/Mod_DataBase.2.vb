' Data access over DAO and OLE DB for .mdb files, mainly two global databases: gdbConst, which
' holds reference tables such as parity, baud rates, sensor names, decimal formats, alarm
' conditions and per-equipment Modbus maps, and gdbTrab, the working file with the current
' equipment's _Config, _Alarm, _Print and _AlarmeReport tables. The equipment-specific routines
' first ask Mod_Comm.Sub_GetIDandNomeEqui for the current equipment id and name, and build table
' names by adding suffixes to that name. Channel and alarm settings move between the global arrays
' gStrParamCanal and gStrParamAlarm and the working tables. Mod_Sub_AtualizarArrayConfigAlarm
' sizes and loads the arrays, Mod_Sub_AtualizaDataBaseConfig writes them back, and the report
' builders turn the stored codes into readable text. Localized text and column-name suffixes come
' from GetStrings, with gintLanguage added to a base index. Option Compare Text makes plain string
' comparisons in this module ignore case.
Option Compare Text
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Module Mod_DataBase


    ''' <summary>
    ''' Copies a table from the source database into another .mdb file with a make-table query,
    ''' first replacing any table of the same name there. The existence check and the drop use
    ''' pdbDBDest, while the copy targets the file pstrPathDest &amp; pstrDBNameDest, so both must
    ''' refer to the same file. pstrPathDest must end with a path separator because the two parts
    ''' are joined directly. Any exception is caught and discarded, so the caller gets no sign that
    ''' the copy failed.
    ''' </summary>
    Public Sub ModSub_CopiaTabela(ByVal pstrTableNameSource As String, ByRef pdbDBSource As DAO.Database, ByRef pdbDBDest As DAO.Database, ByVal pstrPathDest As String, ByVal pstrDBNameDest As String, ByVal pstrTableNameDest As String)
        Dim strSQL As String

        Try
            pdbDBDest.TableDefs.Refresh()
            ' SELECT INTO creates its target table and cannot write into an existing one, so the
            ' old destination table is dropped first.
            If Mod_FunBool_TabelaExiste(pdbDBDest, pstrTableNameDest) Then
                ModSub_DeletaTabela(pdbDBDest, pstrTableNameDest)
            End If

            ' Example: source "X_Print", path "C:\App\", file "Trab.mdb" and destination "X_Print"
            ' give SELECT * INTO [X_Print] IN 'C:\App\Trab.mdb' FROM [X_Print]; the brackets allow
            ' table names that contain spaces.
            strSQL = "SELECT * INTO [" & pstrTableNameDest & "] IN '" & pstrPathDest & pstrDBNameDest & "'" & " FROM [" & pstrTableNameSource & "];"

            ' The query runs on the source database, so FROM resolves there while the IN clause
            ' sends the new table to the external file.
            pdbDBSource.Execute(strSQL)
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Reports whether any line of a text file contains the search text. It reads line by line and
    ''' stops at the first hit. The match is case-sensitive because CompareMethod.Binary overrides
    ''' the module's Option Compare Text. File number 1 is used directly, so no other file may be
    ''' open under that number while this runs. An empty file or no match returns False.
    ''' </summary>
    Public Function Funbln_IsTextExist(ByVal pstrSearchText As String, ByVal pstrFile As String) As Boolean
        Dim strLinha As String
        Dim intLinha As Integer

        strLinha = ""

        intLinha = 0

        ' There is no error handler, so a missing file makes FileOpen raise and the error goes
        ' straight to the caller.
        FileOpen(1, pstrFile, OpenMode.Input)

        If Not EOF(1) Then

            Do While Not EOF(1)
                strLinha = LineInput(1)
                intLinha = intLinha + 1

                ' InStr returns the 1-based position, or 0 when the text is absent, so any nonzero
                ' position counts as a hit; for example, searching "AB" in "xxAB" gives 3.
                If InStr(1, strLinha, pstrSearchText, CompareMethod.Binary) Then
                    Funbln_IsTextExist = True
                    Exit Do
                Else
                    Funbln_IsTextExist = False
                End If

            Loop

        End If

        ' Reached on both the match and the no-match path, which releases file number 1 for later
        ' calls.
        FileClose(1)

    End Function

    ''' <summary>
    ''' Creates an empty .mdb named pstrDatabaseName in pstrPath and closes it, setting
    ''' pblnCheckDBExist to show whether a file of that name already existed. If the file exists and
    ''' pblnDeleteDatabase is False, the routine stops and leaves the existing file untouched. If it
    ''' is True, the old file is deleted and a new empty one is created. pstrPath must end with a
    ''' separator because it is joined directly to the name.
    ''' </summary>
    Public Sub ModSub_CriaBancoDeDados(ByVal pstrPath As String, ByVal pstrDatabaseName As String, ByVal pblnDeleteDatabase As Boolean, ByRef pblnCheckDBExist As Boolean)
        Dim dbNewDatabase As DAO.Database

        ' Dir returns just the file name when the file exists and an empty string when it does
        ' not, so a case-insensitive comparison with name & ".mdb" tests for existence; for
        ' example, "Trab" in "C:\App\" compares Dir("C:\App\Trab.mdb") with "Trab.mdb".
        If StrComp(Dir(pstrPath & pstrDatabaseName & ".mdb"), pstrDatabaseName & ".mdb", CompareMethod.Text) = 0 Then
            'se o database já existir
            pblnCheckDBExist = True
            If pblnDeleteDatabase = True Then
                'deleta o banco de dados, se já existir
                Kill(pstrPath & pstrDatabaseName & ".mdb")
            Else
                Exit Sub
            End If
        Else
            pblnCheckDBExist = False
        End If

        ' The connect string fixes the language, code page and country settings of the new file.
        ' The database object is closed right after creation, so callers must reopen the file by
        ' path when they need it.
        dbNewDatabase = DAODBEngine_definst.CreateDatabase(pstrPath & pstrDatabaseName, ";LANGID=0x0809;CP=1252;COUNTRY=0")

        ' If the engine returns no object, a localized error text is shown and nothing more is
        ' done.
        If dbNewDatabase Is Nothing Then
            MsgBox(GetStrings(385 + gintLanguage), MsgBoxStyle.Critical)
            Exit Sub
        Else
            dbNewDatabase.Close()
        End If

    End Sub

    ''' <summary>
    ''' Works like the other overload, except that the caller supplies the file extension. That
    ''' extension is used for the existence test and the deletion, while the create call receives
    ''' the path and name just as in the other overload.
    ''' </summary>
    Public Sub ModSub_CriaBancoDeDados(ByVal pstrPath As String, ByVal pstrDatabaseName As String, ByVal pblnDeleteDatabase As Boolean, ByVal pblnCheckDBExist As Boolean, ByVal pblnExtension As String)
        Dim dbNewDatabase As DAO.Database

        ' The extension must include its leading dot; for example, path "C:\App\", name "Cfg" and
        ' extension ".bak" compare Dir("C:\App\Cfg.bak") with "Cfg.bak".
        If StrComp(Dir(pstrPath & pstrDatabaseName & pblnExtension), pstrDatabaseName & pblnExtension, CompareMethod.Text) = 0 Then
            'se o database já existir
            pblnCheckDBExist = True
            If pblnDeleteDatabase = True Then
                'deleta o banco de dados, se já existir
                Kill(pstrPath & pstrDatabaseName & pblnExtension)
            Else
                Exit Sub
            End If
        Else
            pblnCheckDBExist = False
        End If

        dbNewDatabase = DAODBEngine_definst.CreateDatabase(pstrPath & pstrDatabaseName, ";LANGID=0x0809;CP=1252;COUNTRY=0")

        If dbNewDatabase Is Nothing Then
            MsgBox(GetStrings(385 + gintLanguage), MsgBoxStyle.Critical)
            Exit Sub
        Else
            dbNewDatabase.Close()
        End If

    End Sub

    ''' <summary>
    ''' Returns True when the database has a table named pstrTableName. The collection is refreshed
    ''' first, so tables created or dropped since it was last read are seen. Under Option Compare
    ''' Text the match ignores case, so "abc" finds "ABC". TableDefs also lists the engine's system
    ''' tables, so their names can match too.
    ''' </summary>
    Public Function Mod_FunBool_TabelaExiste(ByRef pdbDatabase As DAO.Database, ByVal pstrTableName As String) As Boolean
        Dim tdefTable As DAO.TableDef

        pdbDatabase.TableDefs.Refresh()

        Mod_FunBool_TabelaExiste = False
        For Each tdefTable In pdbDatabase.TableDefs
            If tdefTable.Name = pstrTableName Then
                Mod_FunBool_TabelaExiste = True
                Exit For
            End If
        Next

    End Function


    ''' <summary>
    ''' Appends a field of the given DAO type and size to an existing table and can also add an
    ''' index on it. Type and size are passed as Object, so callers can hand in DAO enum values or
    ''' plain numbers. The table must exist, because Item raises an error for an unknown name.
    ''' </summary>
    Public Sub Mod_SubAdicionaCampo(ByVal pdbDatabase As DAO.Database, ByVal pstrTableName As String, ByVal pstrFieldName As String, ByVal pvarFieldType As Object, ByVal pvarFieldSize As Object, ByVal pblnFieldIndex As Boolean, ByVal pblnFieldPrimary As Boolean, ByVal pblnFieldUnique As Boolean)
        Dim fldNewField As DAO.Field
        Dim tdfCurrent As DAO.TableDef
        Dim idxNew As DAO.Index

        pdbDatabase.TableDefs.Refresh()

        tdfCurrent = pdbDatabase.TableDefs.Item(pstrTableName)

        With tdfCurrent
            ' CreateField only builds the field object; the field becomes part of the table only
            ' when Fields.Append runs.
            fldNewField = .CreateField(pstrFieldName, pvarFieldType, pvarFieldSize)
            .Fields.Append(fldNewField)

            If pblnFieldIndex Then
                ' The index is always named "PrimaryKey", whatever pblnFieldPrimary says. Index
                ' names must be unique within a table, so this routine can add only one index per
                ' table. Unique and Primary come straight from the flags, and the index covers
                ' only this field.
                idxNew = pdbDatabase.TableDefs.Item(pstrTableName).CreateIndex("PrimaryKey")
                idxNew.Name = "PrimaryKey"
                idxNew.Unique = pblnFieldUnique
                idxNew.Primary = pblnFieldPrimary
                ' Assigning a field name string to Fields is the DAO shorthand for a single-field
                ' index.
                idxNew.Fields = pstrFieldName

                ' Append new index to TableDef
                pdbDatabase.TableDefs.Item(pstrTableName).Indexes.Append(idxNew)
            End If

            ' Text fields get AllowZeroLength after they are appended, so empty strings can be
            ' stored instead of Null. With Option Strict Off, the Object type value is compared
            ' with dbText late-bound.
            If pvarFieldType = DAO.DataTypeEnum.dbText Then
                tdfCurrent.Fields.Item(pstrFieldName).AllowZeroLength = True
            End If
        End With

    End Sub

    ''' <summary>
    ''' Drops a table only if it exists, so asking to delete a missing table does nothing instead of
    ''' raising an error; the brackets let the name contain spaces.
    ''' </summary>
    Public Sub ModSub_DeletaTabela(ByRef pdbDatabase As DAO.Database, ByVal pstrTableName As String)

        If Mod_FunBool_TabelaExiste(pdbDatabase, pstrTableName) Then
            pdbDatabase.Execute("DROP TABLE [" & pstrTableName & "];")
        End If

    End Sub

    ''' <summary>
    ''' Looks up the Equipamento row with this name and version in the constant database and returns
    ''' its id, or 0 when no row matches. The name goes in through a query parameter, while the
    ''' Integer version is written into the SQL text; for example, ("X", 2) runs ... WHERE [Nome] =
    ''' pNome AND Versao = 2 with pNome set to "X".
    ''' </summary>
    Public Function MDB_FunIntGetIDDevice(ByVal pstrNameDevice As String, ByVal pintVersao As Integer) As Integer
        Dim rstRecordset As DAO.Recordset
        Dim qdfQuery As DAO.QueryDef
        Dim strSQL As String

        strSQL = "PARAMETERS pNome Text ( 255 ); SELECT * FROM Equipamento WHERE [Nome] = pNome AND Versao = " & pintVersao & " ;"

        ' A QueryDef created with an empty name is temporary and is not saved in the database.
        qdfQuery = gdbConst.CreateQueryDef("", strSQL)
        qdfQuery.Parameters("pNome").Value = pstrNameDevice
        rstRecordset = qdfQuery.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)

        If Not rstRecordset.EOF Then
            ' Only the current row is read, so if several rows share the same name and version,
            ' the first one in snapshot order wins.
            MDB_FunIntGetIDDevice = rstRecordset.Fields("id").Value
        Else
            MDB_FunIntGetIDDevice = 0
        End If

        rstRecordset.Close()

    End Function

    ''' <summary>
    ''' Turns a parity index into its stored label from Paridade; MDB_FunIntParidade does the
    ''' reverse. When no row matches, the result is never assigned, so the caller gets Nothing.
    ''' </summary>
    Public Function MDB_FunStrParidade(ByVal Index As Short) As String
        Dim rstRecordset As DAO.Recordset
        Dim strSQL As String

        strSQL = "SELECT * FROM Paridade WHERE Index = " & Index & " ; "

        rstRecordset = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot)

        If Not rstRecordset.EOF Then
            MDB_FunStrParidade = rstRecordset.Fields("Paridade").Value
        End If

        rstRecordset.Close()
    End Function
    ''' <summary>
    ''' Turns a baud-rate index into its Taxa value as text; MDB_FunIntBaudRate does the reverse.
    ''' When no row matches, the result stays Nothing.
    ''' </summary>
    Public Function MDB_FunStrBaudRate(ByVal Index As Short) As String
        Dim rstRecordset As DAO.Recordset
        Dim strSQL As String

        strSQL = "SELECT * FROM BaudRate WHERE Index = " & Index & " ; "

        rstRecordset = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot)

        If Not rstRecordset.EOF Then
            MDB_FunStrBaudRate = rstRecordset.Fields("Taxa").Value
        End If

        rstRecordset.Close()
    End Function

    ''' <summary>
    ''' Returns the Index of the Paridade row whose label equals pstrPar, which is passed as a query
    ''' parameter. When nothing matches, the Integer result keeps its default of 0.
    ''' </summary>
    Public Function MDB_FunIntParidade(ByVal pstrPar As String) As Integer
        Dim rstRecordset As DAO.Recordset
        Dim qdfQuery As DAO.QueryDef
        Dim strSQL As String

        strSQL = "PARAMETERS pPar Text ( 255 ); SELECT * FROM Paridade WHERE Paridade = pPar ; "

        qdfQuery = gdbConst.CreateQueryDef("", strSQL)
        qdfQuery.Parameters("pPar").Value = pstrPar
        rstRecordset = qdfQuery.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)

        If Not rstRecordset.EOF Then
            MDB_FunIntParidade = rstRecordset.Fields("Index").Value
        End If

        rstRecordset.Close()
    End Function
    ''' <summary>
    ''' Returns the Index of the BaudRate row with this Taxa, or 0 when none matches; for example, a
    ''' Taxa of 9600 runs WHERE Taxa = 9600 with the number written into the SQL.
    ''' </summary>
    Public Function MDB_FunIntBaudRate(ByVal Taxa As Integer) As Integer
        Dim rstRecordset As DAO.Recordset
        Dim strSQL As String

        strSQL = "SELECT * FROM BaudRate WHERE Taxa = " & Taxa & " ; "

        rstRecordset = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot)

        If Not rstRecordset.EOF Then
            MDB_FunIntBaudRate = rstRecordset.Fields("Index").Value
        End If

        rstRecordset.Close()
    End Function


    ''' <summary>
    ''' Finds a register's Offset by its mnemonic in the "&lt;equip&gt;_Modbus" table of the
    ''' constant database, returning -1 when the mnemonic is absent. The equipment name is placed in
    ''' the SQL text inside brackets, while the mnemonic goes in through a parameter.
    ''' </summary>
    Public Function MDB_FunGetOffsetFromMnemonico(ByVal pstrMne As String, ByVal pstrEquip As String) As Integer
        Dim rstRecordset As DAO.Recordset
        Dim qdfQuery As DAO.QueryDef
        Dim strSQL As String

        strSQL = "PARAMETERS pMne Text ( 255 ); SELECT * FROM [" & pstrEquip & "_Modbus] WHERE Mnemonico = pMne;"

        qdfQuery = gdbConst.CreateQueryDef("", strSQL)
        qdfQuery.Parameters("pMne").Value = pstrMne
        rstRecordset = qdfQuery.OpenRecordset(DAO.RecordsetTypeEnum.dbOpenSnapshot)

        If Not rstRecordset.EOF Then
            MDB_FunGetOffsetFromMnemonico = rstRecordset.Fields("Offset").Value
        Else
            MDB_FunGetOffsetFromMnemonico = -1
        End If

        rstRecordset.Close()
        qdfQuery.Close()

    End Function
    ''' <summary>
    ''' Builds the print and alarm-report tables for the current equipment in the working database.
    ''' It first writes the in-memory channel and alarm arrays back to _Config and _Alarm, then
    ''' recreates _Print from the constant database's copy. Next it adds one _Print row per _Config
    ''' row, with codes replaced by readable text. It then empties _AlarmeReport and refills it from
    ''' _Alarm. Finally it copies the localized equipment description into the working Equipamento
    ''' table.
    ''' </summary>
    Public Sub Mod_Sub_PreparaWUI211Report()
        Dim rstConfig As DAO.Recordset
        Dim rstPrint As DAO.Recordset
        Dim rstAlarm As DAO.Recordset
        Dim rstArme As DAO.Recordset
        Dim rstEquip As DAO.Recordset
        Dim strSQL As String
        Dim strDesc As String
        Dim intIdEquipamento As Integer
        Dim strNomeEquipamento As String

        ' Runs before the tables are read, so the report shows the values currently held in
        ' gStrParamCanal and gStrParamAlarm rather than the last stored ones.
        Mod_Sub_AtualizaDataBaseConfig()

        intIdEquipamento = 0
        strNomeEquipamento = ""

        ' Both arguments are filled ByRef with the current equipment's id and name; the name
        ' becomes the prefix of every table name used below.
        Mod_Comm.Sub_GetIDandNomeEqui(intIdEquipamento, strNomeEquipamento)

        rstConfig = gdbTrab.OpenRecordset(strNomeEquipamento & "_Config", DAO.RecordsetTypeEnum.dbOpenDynaset)

        ' ModSub_CopiaTabela also drops its destination, so this repeats that step. The copy then
        ' brings over the structure, plus any rows stored in the constant _Print table.
        If Mod_FunBool_TabelaExiste(gdbTrab, strNomeEquipamento & "_Print") = True Then
            ModSub_DeletaTabela(gdbTrab, strNomeEquipamento & "_Print")
        End If

        ' The copy writes to gstrAppPathDB & "Trab.mdb" while the drop checks use gdbTrab, so this
        ' only works when gdbTrab is that file.
        ModSub_CopiaTabela(strNomeEquipamento & "_Print", gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNomeEquipamento & "_Print")

        If Not rstConfig.EOF Then
            While Not rstConfig.EOF
                ' The _Print recordset is opened and closed once per config row, so each new row
                ' is written and saved on its own.
                rstPrint = gdbTrab.OpenRecordset(strNomeEquipamento & "_Print", DAO.RecordsetTypeEnum.dbOpenDynaset)
                rstPrint.AddNew()
                rstPrint.Fields("IndexCanal").Value = rstConfig.Fields("IndexCanal").Value

                ' The sensor code becomes the sensor name in the current language via
                ' Equip_Detail; an unknown code gives an empty string.
                rstPrint.Fields("TipoSensor").Value = Mod_FunStrGetNameOfSensor(rstConfig.Fields("TipoSensor").Value)

                rstPrint.Fields("Offset").Value = rstConfig.Fields("Offset").Value

                ' The decimal-point code becomes its format text from Ponto_Decimal.
                rstPrint.Fields("PDecimal").Value = Mod_FunstrGetCasaDecimal(rstConfig.Fields("PDecimal").Value)

                ' The stored value is a 16-bit word; when bit 15 (32768) is set, it is turned into
                ' the matching negative two's-complement number. For example, 65535 gives
                ' -(65536-65535) = -1, 32768 gives -32768, and 100 stays 100.
                If (rstConfig.Fields("Ind_Min").Value And 32768) = 32768 Then
                    rstPrint.Fields("Ind_Min").Value = -1 * (65536 - rstConfig.Fields("Ind_Min").Value)
                Else
                    rstPrint.Fields("Ind_Min").Value = rstConfig.Fields("Ind_Min").Value
                End If

                ' Same conversion for the upper indication limit; for example, 65526 becomes -10.
                If (rstConfig.Fields("Ind_Max").Value And 32768) = 32768 Then
                    rstPrint.Fields("Ind_Max").Value = -1 * (65536 - rstConfig.Fields("Ind_Max").Value)
                Else
                    rstPrint.Fields("Ind_Max").Value = rstConfig.Fields("Ind_Max").Value
                End If

                ' Alarm mode 0 and 1 each get their own localized text, and every other value,
                ' including unexpected ones, shares the third text.
                If rstConfig.Fields("Alarme_1").Value = 0 Then
                    rstPrint.Fields("Alarme_1").Value = GetStrings(89 + gintLanguage)
                ElseIf rstConfig.Fields("Alarme_1").Value = 1 Then
                    rstPrint.Fields("Alarme_1").Value = GetStrings(90 + gintLanguage)
                Else
                    rstPrint.Fields("Alarme_1").Value = GetStrings(91 + gintLanguage)
                End If

                If rstConfig.Fields("Alarme_2").Value = 0 Then
                    rstPrint.Fields("Alarme_2").Value = GetStrings(89 + gintLanguage)
                ElseIf rstConfig.Fields("Alarme_2").Value = 1 Then
                    rstPrint.Fields("Alarme_2").Value = GetStrings(90 + gintLanguage)
                Else
                    rstPrint.Fields("Alarme_2").Value = GetStrings(91 + gintLanguage)
                End If

                ' Retransmission code 0 to 3 is split into a flag, a current range and a localized
                ' text (string base 18 or 19). Code 0 gives flag 0, "0-20mA", 18; code 1 gives 1,
                ' "0-20mA", 19; code 2 gives 1, "4-20mA", 18; code 3 gives 1, "4-20mA", 19. Any
                ' other code leaves all three print fields unset for that row.
                If rstConfig.Fields("Tipo_Retrans_PV").Value = 0 Then
                    rstPrint.Fields("Tipo_Retrans_PV").Value = 0
                    rstPrint.Fields("Tipo_Retrans_PV_Fator1").Value = "0-20mA"
                    rstPrint.Fields("Tipo_Retrans_PV_Fator2").Value = GetStrings(18 + gintLanguage)
                ElseIf rstConfig.Fields("Tipo_Retrans_PV").Value = 1 Then
                    rstPrint.Fields("Tipo_Retrans_PV").Value = 1
                    rstPrint.Fields("Tipo_Retrans_PV_Fator1").Value = "0-20mA"
                    rstPrint.Fields("Tipo_Retrans_PV_Fator2").Value = GetStrings(19 + gintLanguage)
                ElseIf rstConfig.Fields("Tipo_Retrans_PV").Value = 2 Then
                    rstPrint.Fields("Tipo_Retrans_PV").Value = 1
                    rstPrint.Fields("Tipo_Retrans_PV_Fator1").Value = "4-20mA"
                    rstPrint.Fields("Tipo_Retrans_PV_Fator2").Value = GetStrings(18 + gintLanguage)
                ElseIf rstConfig.Fields("Tipo_Retrans_PV").Value = 3 Then
                    rstPrint.Fields("Tipo_Retrans_PV").Value = 1
                    rstPrint.Fields("Tipo_Retrans_PV_Fator1").Value = "4-20mA"
                    rstPrint.Fields("Tipo_Retrans_PV_Fator2").Value = GetStrings(19 + gintLanguage)
                End If

                rstPrint.Fields("Tipo_Retrans_LHigh").Value = rstConfig.Fields("Tipo_Retrans_LHigh").Value
                rstPrint.Fields("Tipo_Retrans_LLow").Value = rstConfig.Fields("Tipo_Retrans_LLow").Value


                rstPrint.Fields("Retrans_AutoOuLocal").Value = rstConfig.Fields("Retrans_AutoOuLocal").Value
                rstPrint.Fields("Config_Modo_Reles").Value = rstConfig.Fields("Config_Modo_Reles").Value

                ' Update commits the new row; closing here means the next loop pass opens a fresh
                ' recordset.
                rstPrint.Update()
                rstPrint.Close()
                rstConfig.MoveNext()
            End While
        End If

        ' Closed here because rstConfig is reused below for the working Equipamento table.
        rstConfig.Close()

        rstAlarm = gdbTrab.OpenRecordset(strNomeEquipamento & "_Alarm", DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' Only the rows are deleted, so the _AlarmeReport table must already exist in the working
        ' database; clearing it first stops rows from earlier reports piling up.
        gdbTrab.Execute("DELETE * FROM [" & strNomeEquipamento & "_AlarmeReport];")

        If Not rstAlarm.EOF Then
            While Not rstAlarm.EOF
                rstArme = gdbTrab.OpenRecordset(strNomeEquipamento & "_AlarmeReport", DAO.RecordsetTypeEnum.dbOpenDynaset)
                rstArme.AddNew()
                rstArme.Fields("IndexCanal").Value = rstAlarm.Fields("IndexCanal").Value
                rstArme.Fields("Alarme").Value = rstAlarm.Fields("Alarme").Value
                rstArme.Fields("Histerese").Value = rstAlarm.Fields("Histerese").Value

                ' The condition code becomes its localized text from CAlarme; an unknown code
                ' gives an empty string.
                rstArme.Fields("Cond_Alarme").Value = Mod_FunstrGetAlarme(rstAlarm.Fields("Cond_Alarme").Value)
                rstArme.Fields("Espera").Value = rstAlarm.Fields("Espera").Value
                rstArme.Fields("SetPoint").Value = rstAlarm.Fields("SetPoint").Value
                rstArme.Update()
                rstArme.Close()
                rstAlarm.MoveNext()
            End While
        End If

        rstAlarm.Close()

        strSQL = String.Empty

        ' The text returned here is a column-name suffix for the current language, so "Descricao"
        ' & strDesc picks the matching description column in the constant Equipamento table.
        strDesc = GetStrings(392 + gintLanguage)

        strSQL = "SELECT * FROM Equipamento WHERE Id = " & intIdEquipamento & " ;"
        rstEquip = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot)

        ' When the current id has no Equipamento row, an error text is shown and the working
        ' description is left as it was.
        If rstEquip.EOF Then
            MsgBox(GetStrings(544 + gintLanguage), MsgBoxStyle.Critical)
            rstEquip.Close()
        Else
            rstConfig = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)

            ' The working Equipamento table keeps a single description: its first row is edited,
            ' or a row is added when the table is empty.
            If Not rstConfig.EOF Then
                rstConfig.Edit()
            Else
                rstConfig.AddNew()
            End If

            rstConfig.Fields("Descricao").Value = rstEquip.Fields("Descricao" & strDesc).Value
            rstConfig.Update()
            rstConfig.Close()
            rstEquip.Close()
        End If

    End Sub


    ''' <summary>
    ''' Builds the same print and alarm-report tables as Mod_Sub_PreparaWUI211Report, with two
    ''' differences. It does not write the in-memory arrays back first. Instead, if the alarm
    ''' configuration form is open with its channel panel visible, that channel is saved through the
    ''' form before the tables are read. Its _Print rows also leave out the retransmission and relay
    ''' fields.
    ''' </summary>
    Public Sub Mod_Sub_PreparaWUC711Report()
        Dim rstConfig As DAO.Recordset
        Dim rstPrint As DAO.Recordset
        Dim rstAlarm As DAO.Recordset
        Dim rstArme As DAO.Recordset
        Dim rstEquip As DAO.Recordset
        Dim strSQL As String
        Dim strDesc As String
        Dim intIdEquipamento As Integer
        Dim strNomeEquipamento As String

        intIdEquipamento = 0
        strNomeEquipamento = ""

        Mod_Comm.Sub_GetIDandNomeEqui(intIdEquipamento, strNomeEquipamento)

        'Must do the update here
        If Mod_General.MGE_CheckIsFormOpened("frmWUC711AlarmeConfig") = True Then
            Dim intIndexCanal As Integer

            ' The form's current channel is read first, so the save goes to the channel being
            ' edited.
            intIndexCanal = frmWUC711AlarmeConfig.fintCanal

            If frmWUC711AlarmeConfig.panelConfigCanal.Visible = True Then
                frmWUC711AlarmeConfig.FunBlnSalvarBDDadosCanal(intIndexCanal)
            End If
        End If

        ' From here on the steps match the WUI211 routine: recreate _Print, add one row per
        ' channel, rebuild _AlarmeReport, then copy the description.
        rstConfig = gdbTrab.OpenRecordset(strNomeEquipamento & "_Config", DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Mod_FunBool_TabelaExiste(gdbTrab, strNomeEquipamento & "_Print") = True Then
            ModSub_DeletaTabela(gdbTrab, strNomeEquipamento & "_Print")
        End If

        ModSub_CopiaTabela(strNomeEquipamento & "_Print", gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNomeEquipamento & "_Print")

        If Not rstConfig.EOF Then
            While Not rstConfig.EOF
                rstPrint = gdbTrab.OpenRecordset(strNomeEquipamento & "_Print", DAO.RecordsetTypeEnum.dbOpenDynaset)
                rstPrint.AddNew()
                rstPrint.Fields("IndexCanal").Value = rstConfig.Fields("IndexCanal").Value

                rstPrint.Fields("TipoSensor").Value = Mod_FunStrGetNameOfSensor(rstConfig.Fields("TipoSensor").Value)

                rstPrint.Fields("Offset").Value = rstConfig.Fields("Offset").Value

                rstPrint.Fields("PDecimal").Value = Mod_FunstrGetCasaDecimal(rstConfig.Fields("PDecimal").Value)

                ' Same 16-bit sign conversion as the WUI211 report: 65535 becomes -1, while 32767
                ' stays 32767.
                If (rstConfig.Fields("Ind_Min").Value And 32768) = 32768 Then
                    rstPrint.Fields("Ind_Min").Value = -1 * (65536 - rstConfig.Fields("Ind_Min").Value)
                Else
                    rstPrint.Fields("Ind_Min").Value = rstConfig.Fields("Ind_Min").Value
                End If

                If (rstConfig.Fields("Ind_Max").Value And 32768) = 32768 Then
                    rstPrint.Fields("Ind_Max").Value = -1 * (65536 - rstConfig.Fields("Ind_Max").Value)
                Else
                    rstPrint.Fields("Ind_Max").Value = rstConfig.Fields("Ind_Max").Value
                End If

                If rstConfig.Fields("Alarme_1").Value = 0 Then
                    rstPrint.Fields("Alarme_1").Value = GetStrings(89 + gintLanguage)
                ElseIf rstConfig.Fields("Alarme_1").Value = 1 Then
                    rstPrint.Fields("Alarme_1").Value = GetStrings(90 + gintLanguage)
                Else
                    rstPrint.Fields("Alarme_1").Value = GetStrings(91 + gintLanguage)
                End If

                If rstConfig.Fields("Alarme_2").Value = 0 Then
                    rstPrint.Fields("Alarme_2").Value = GetStrings(89 + gintLanguage)
                ElseIf rstConfig.Fields("Alarme_2").Value = 1 Then
                    rstPrint.Fields("Alarme_2").Value = GetStrings(90 + gintLanguage)
                Else
                    rstPrint.Fields("Alarme_2").Value = GetStrings(91 + gintLanguage)
                End If
                rstPrint.Update()
                rstPrint.Close()
                rstConfig.MoveNext()
            End While
        End If

        rstConfig.Close()

        rstAlarm = gdbTrab.OpenRecordset(strNomeEquipamento & "_Alarm", DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' Rows are deleted rather than the table dropped, so the rows added below go into the
        ' table's existing structure.
        gdbTrab.Execute("DELETE * FROM [" & strNomeEquipamento & "_AlarmeReport];")

        If Not rstAlarm.EOF Then
            While Not rstAlarm.EOF
                rstArme = gdbTrab.OpenRecordset(strNomeEquipamento & "_AlarmeReport", DAO.RecordsetTypeEnum.dbOpenDynaset)
                rstArme.AddNew()
                rstArme.Fields("IndexCanal").Value = rstAlarm.Fields("IndexCanal").Value
                rstArme.Fields("Alarme").Value = rstAlarm.Fields("Alarme").Value
                rstArme.Fields("Histerese").Value = rstAlarm.Fields("Histerese").Value

                rstArme.Fields("Cond_Alarme").Value = Mod_FunstrGetAlarme(rstAlarm.Fields("Cond_Alarme").Value)
                rstArme.Fields("Espera").Value = rstAlarm.Fields("Espera").Value
                rstArme.Fields("SetPoint").Value = rstAlarm.Fields("SetPoint").Value
                rstArme.Update()
                rstArme.Close()
                rstAlarm.MoveNext()
            End While
        End If

        rstAlarm.Close()

        strSQL = String.Empty

        strDesc = GetStrings(392 + gintLanguage)

        ' The equipment id is numeric and is written into the SQL text directly.
        strSQL = "SELECT * FROM Equipamento WHERE Id = " & intIdEquipamento & " ;"
        rstEquip = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot)

        If rstEquip.EOF Then
            MsgBox(GetStrings(544 + gintLanguage), MsgBoxStyle.Critical)
            rstEquip.Close()
        Else
            rstConfig = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rstConfig.EOF Then
                rstConfig.Edit()
            Else
                rstConfig.AddNew()
            End If

            rstConfig.Fields("Descricao").Value = rstEquip.Fields("Descricao" & strDesc).Value
            rstConfig.Update()
            rstConfig.Close()
            rstEquip.Close()
        End If

    End Sub


    ''' <summary>
    ''' Copies the description column for the current language from the constant database's
    ''' &lt;equip&gt;_Modbus table into the working database's table of the same name, matching rows
    ''' by Offset. At the first constant row whose Offset has no working row, it shows an error and
    ''' stops. Rows already updated before that point keep their new text.
    ''' </summary>
    Public Sub Mdb_UpdateFieldDescription()
        Dim rstModbusConnst As DAO.Recordset
        Dim rstModbusTrab As DAO.Recordset
        Dim strSQL As String
        Dim strDesc As String
        Dim intIdEquipamento As Integer
        Dim strNomeEquipamento As String

        strSQL = String.Empty

        strDesc = GetStrings(392 + gintLanguage)

        intIdEquipamento = 0
        strNomeEquipamento = ""

        Mod_Comm.Sub_GetIDandNomeEqui(intIdEquipamento, strNomeEquipamento)

        strSQL = "SELECT * From [" & strNomeEquipamento & "_Modbus] ;"

        rstModbusConnst = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot)

        If Not rstModbusConnst.EOF Then
            While Not rstModbusConnst.EOF
                ' One query runs per constant row, and if several working rows share an Offset,
                ' only the first of them is updated.
                strSQL = "SELECT * From [" & strNomeEquipamento & "_Modbus] WHERE Offset = " & rstModbusConnst.Fields("Offset").Value & " ;"

                rstModbusTrab = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

                If Not rstModbusTrab.EOF Then
                    rstModbusTrab.Edit()
                    ' The source column is "Descricao" plus the language suffix; the target is the
                    ' plain "Descricao" column.
                    rstModbusTrab.Fields("Descricao").Value = rstModbusConnst.Fields("Descricao" & strDesc).Value
                    rstModbusTrab.Update()
                Else
                    MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Critical)
                    rstModbusTrab.Close()
                    Exit While
                End If

                rstModbusTrab.Close()
                rstModbusConnst.MoveNext()
            End While
        End If

        rstModbusConnst.Close()

    End Sub

    ''' <summary>
    ''' Writes a compacted copy of a database file to pstrBackupFileName. Any error shows a
    ''' localized message and turns off the wait cursor, so a caller that set the cursor before
    ''' calling gets it cleared on failure.
    ''' </summary>
    Public Sub MdbSub_GenerateBackUpDB(ByVal pstrFileName As String, ByVal pstrBackupFileName As String)
        Dim strBackFileName As String

        strBackFileName = ""

        On Error GoTo ErrorHandler

        strBackFileName = pstrBackupFileName

        ' CompactDatabase fails when the destination file already exists, so an old backup with
        ' that name is deleted first.
        If Len(Dir(strBackFileName)) > 0 Then
            Kill(strBackFileName)
        End If

        DAODBEngine_definst.CompactDatabase(pstrFileName, strBackFileName)

        ' Leaves here on success, so the error text below appears only on failure.
        Exit Sub
ErrorHandler:
        MsgBox(GetStrings(386 + gintLanguage), MsgBoxStyle.Critical)
        Application.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Drops a column with ALTER TABLE. The names are inserted without brackets, so the table and
    ''' field names must be plain identifiers with no spaces and no reserved words. The statement
    ''' raises an error when the table or field does not exist; MOD_FunBool_CampoExistente can check
    ''' first.
    ''' </summary>
    Public Sub ModSub_DeletaCampo(ByVal pdbDatabase As DAO.Database, ByVal pstrTableName As String, ByVal pstrFieldName As String)

        pdbDatabase.Execute("ALTER TABLE " & pstrTableName & " DROP COLUMN " & pstrFieldName & ";")

    End Sub


    ''' <summary>
    ''' Opens the table as a recordset only to read its field list, and returns True when a field of
    ''' this name exists. Under Option Compare Text the match ignores case. A missing table makes
    ''' OpenRecordset raise an error.
    ''' </summary>
    Public Function MOD_FunBool_CampoExistente(ByRef pdbDatabase As DAO.Database, ByVal pstrTableName As String, ByVal pstrFieldName As String) As Boolean
        Dim recTable As DAO.Recordset
        Dim intCont As Integer

        recTable = pdbDatabase.OpenRecordset(pstrTableName)

        MOD_FunBool_CampoExistente = False

        For intCont = 0 To recTable.Fields.Count - 1
            If recTable.Fields.Item(intCont).Name = pstrFieldName Then
                MOD_FunBool_CampoExistente = True
                Exit For
            End If
        Next

        recTable.Close()

    End Function

    ''' <summary>
    ''' Returns True when some row whose Mnemonico equals one of the register names passed in has an
    ''' Escrita value equal to pintValorChecado. The scan stops at the first such row. Rows whose
    ''' name matches but whose Escrita differs do not count.
    ''' </summary>
    Public Function MOD_PrecisaAlterarValor(ByRef pdbDatabase As DAO.Database, ByVal pstrTableName As String, ByVal pstrFieldName As String, ByVal pstrRegDA1 As String, ByVal pstrRegDA2 As String, ByVal pstrRegMXS As String, ByVal pstrRegDA3 As String, ByVal pstrRegDA4 As String, ByVal pstrRegFILD As String, ByVal pstrRegERRD As String, ByVal pintValorChecado As Boolean) As Boolean
        Dim rstTable As DAO.Recordset

        rstTable = pdbDatabase.OpenRecordset(pstrTableName)

        MOD_PrecisaAlterarValor = False

        ' MoveFirst runs before the EOF check, so an empty table raises an error instead of
        ' returning False.
        rstTable.MoveFirst()

        If Not rstTable.EOF Then
            While Not rstTable.EOF
                ' Example: with pstrRegMXS = "MXS" and pintValorChecado = True, a row with
                ' Mnemonico "MXS" and Escrita True ends the scan with True, while the same row
                ' with Escrita False is skipped.
                If (rstTable.Fields("Mnemonico").Value = pstrRegDA1 Or rstTable.Fields("Mnemonico").Value = pstrRegDA2 Or rstTable.Fields("Mnemonico").Value = pstrRegDA2 Or rstTable.Fields("Mnemonico").Value = pstrRegMXS Or rstTable.Fields("Mnemonico").Value = pstrRegDA3 Or rstTable.Fields("Mnemonico").Value = pstrRegDA4 Or rstTable.Fields("Mnemonico").Value = pstrRegFILD Or rstTable.Fields("Mnemonico").Value = pstrRegERRD) AndAlso (rstTable.Fields("Escrita").Value = pintValorChecado) Then
                    MOD_PrecisaAlterarValor = True
                    Exit While
                End If
                rstTable.MoveNext()
            End While
        End If

        rstTable.Close()

    End Function

    ''' <summary>
    ''' Returns True when any row's Mnemonico equals pstrFieldValue, stopping at the first match.
    ''' The function has no declared type, so the Boolean comes back as Object. An empty table
    ''' raises at MoveFirst.
    ''' </summary>
    Public Function MOD_PrecisaAlterarValorCampo(ByRef pdbDatabase As DAO.Database, ByVal pstrTableName As String, ByVal pstrFieldName As String, ByVal pstrFieldValue As String)
        Dim rstTable As DAO.Recordset

        rstTable = pdbDatabase.OpenRecordset(pstrTableName)

        MOD_PrecisaAlterarValorCampo = False

        rstTable.MoveFirst()

        If Not rstTable.EOF Then
            While Not rstTable.EOF
                If (rstTable.Fields("Mnemonico").Value = pstrFieldValue) Then
                    MOD_PrecisaAlterarValorCampo = True
                    Exit While
                End If
                rstTable.MoveNext()
            End While
        End If

        rstTable.Close()

    End Function

    ''' <summary>
    ''' Finds the first row whose Mnemonico equals pstrFieldValue and returns True only if that
    ''' row's Valor equals pintValue. The scan stops at that row even when its value differs, so
    ''' later rows with the same mnemonic are never checked. If no row matches the mnemonic, the
    ''' result is False.
    ''' </summary>
    Public Function MOD_PrecisaAlterarValorCampo(ByRef pdbDatabase As DAO.Database, ByVal pstrTableName As String, ByVal pstrFieldName As String, ByVal pstrFieldValue As String, ByVal pintValue As Integer)
        Dim rstTable As DAO.Recordset

        rstTable = pdbDatabase.OpenRecordset(pstrTableName)

        MOD_PrecisaAlterarValorCampo = False

        rstTable.MoveFirst()

        If Not rstTable.EOF Then
            While Not rstTable.EOF
                If (rstTable.Fields("Mnemonico").Value = pstrFieldValue) Then
                    ' Example: rows ("A", 3) then ("A", 5) with pintValue 5 return False, because
                    ' the first "A" row decides.
                    If (rstTable.Fields("Valor").Value = pintValue) Then
                        MOD_PrecisaAlterarValorCampo = True
                    End If
                    Exit While
                End If
                rstTable.MoveNext()
            End While
        End If

        rstTable.Close()

    End Function

    ''' <summary>
    ''' Runs the same test as the four-argument MOD_PrecisaAlterarValorCampo: True when some row's
    ''' Mnemonico equals pstrFieldValue, returned as Object. An empty table raises at MoveFirst.
    ''' </summary>
    Public Function MOD_NeedToUpdateAllConfigTable(ByRef pdbDatabase As DAO.Database, ByVal pstrTableName As String, ByVal pstrFieldName As String, ByVal pstrFieldValue As String)
        Dim rstTable As DAO.Recordset

        rstTable = pdbDatabase.OpenRecordset(pstrTableName)

        MOD_NeedToUpdateAllConfigTable = False

        rstTable.MoveFirst()

        If Not rstTable.EOF Then
            While Not rstTable.EOF
                If (rstTable.Fields("Mnemonico").Value = pstrFieldValue) Then
                    MOD_NeedToUpdateAllConfigTable = True
                    Exit While
                End If
                rstTable.MoveNext()
            End While
        End If

        rstTable.Close()

    End Function

    ''' <summary>
    ''' Picks the name for the next numbered backup in pstrPath, from pstrFileName &amp; ".B01" up
    ''' to ".B20", and returns the full path. It takes the first number with no existing file. When
    ''' all twenty exist, it deletes .B01, moves each remaining file down one number and returns
    ''' .B20, so the oldest backup is discarded. The caller still has to write the file itself.
    ''' </summary>
    Public Function MDO_FunStr_GeraBackUpFile(ByVal pstrPath As String, ByVal pstrFileName As String) As String
        Dim strFile As String
        Dim strFileName As String
        Dim strTempFile As String
        Dim intFileNumber As Integer
        Dim intCont As Integer
        Dim intMaxBackupFiles As Integer

        intFileNumber = 0
        intMaxBackupFiles = 20

        ' The loop goes on while the candidate file exists and the limit is not reached; for
        ' example, with .B01 and .B02 present it stops at 3, because Dir returns an empty string
        ' for .B03.
        Do
            intFileNumber = intFileNumber + 1

            ' VB6.Format with "00" pads the number to two digits, so 3 gives "Cfg.B03" for a base
            ' name of "Cfg".
            strFileName = pstrFileName & ".B" & VB6.Format(intFileNumber, "00")
            strFile = Dir(pstrPath & strFileName)

        Loop While (StrComp(strFile, strFileName, CompareMethod.Text) = 0) And (intFileNumber < intMaxBackupFiles)

        ' Both conditions are needed, because reaching number 20 with .B20 missing means that slot
        ' is free and is returned as is, with no shifting.
        If (StrComp(strFile, strFileName, CompareMethod.Text) = 0) And (intFileNumber = intMaxBackupFiles) Then
            strFileName = pstrFileName & ".B" & "01"

            strTempFile = pstrPath & strFileName
            strFile = Dir(strTempFile)

            If Len(strFile) > 0 Then
                Kill(strTempFile)
            End If

            If intMaxBackupFiles > 1 Then
                ' .B02 becomes .B01, .B03 becomes .B02, and so on until .B20 becomes .B19, which
                ' frees .B20. Each rename needs its source file, and the loop above found every
                ' number present.
                For intCont = 2 To intMaxBackupFiles
                    strTempFile = pstrPath & pstrFileName & ".B" & VB6.Format(intCont - 1, "00")
                    Rename(pstrPath & pstrFileName & ".B" & VB6.Format(intCont, "00"), strTempFile)
                Next intCont
                strFileName = pstrFileName & ".B" & VB6.Format(intMaxBackupFiles, "00")
            End If

        End If

        MDO_FunStr_GeraBackUpFile = pstrPath & strFileName

    End Function

    ''' <summary>
    ''' Returns the PDecimal code stored for a channel in the working _Config table. It returns -1
    ''' when the channel has no row, or when the query fails, in which case the error text is also
    ''' shown. The error handler is set only after the equipment lookup, so failures in that lookup
    ''' are not caught here.
    ''' </summary>
    Public Function Mod_FunIntCanalDecimalCasas(ByVal pintCanal As Integer) As Integer
        Dim rstTable As DAO.Recordset
        Dim strSQL As String
        Dim intIdEquipamento As Integer
        Dim strNomeEquipamento As String

        strSQL = ""

        intIdEquipamento = 0
        strNomeEquipamento = ""

        Mod_Comm.Sub_GetIDandNomeEqui(intIdEquipamento, strNomeEquipamento)

        On Error GoTo NaoDeuCerto

        strSQL = "SELECT * FROM [" & strNomeEquipamento & "_Config] WHERE IndexCanal = " & pintCanal & ";"
        rstTable = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot)

        If Not rstTable.EOF Then
            ' The value is the same decimal-point code that Mod_FunstrGetCasaDecimal turns into
            ' format text.
            Mod_FunIntCanalDecimalCasas = rstTable.Fields("PDecimal").Value
        Else
            Mod_FunIntCanalDecimalCasas = -1
        End If

        rstTable.Close()

        Exit Function
NaoDeuCerto:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Mod_FunIntCanalDecimalCasas = -1
    End Function

    ''' <summary>
    ''' Returns the alarm-condition text for an index from CAlarme in the current language, reading
    ''' the column "CondAlarme" plus the language suffix. An unknown index gives an empty string.
    ''' </summary>
    Public Function Mod_FunstrGetAlarme(ByVal pintIndex As Integer) As String
        Dim rstTable As DAO.Recordset
        Dim strSQL As String
        Dim strDesc As String

        strSQL = ""
        strDesc = GetStrings(392 + gintLanguage)

        strSQL = "SELECT * FROM [CAlarme] WHERE Index = " & pintIndex & "  "
        rstTable = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot)

        If Not rstTable.EOF Then
            Mod_FunstrGetAlarme = rstTable.Fields("CondAlarme" & strDesc).Value
        Else
            Mod_FunstrGetAlarme = ""
        End If

        rstTable.Close()

    End Function

    ''' <summary>
    ''' Returns the Formato text for a decimal-point code from Ponto_Decimal, or an empty string
    ''' when the code is unknown; this text does not depend on the language.
    ''' </summary>
    Public Function Mod_FunstrGetCasaDecimal(ByVal pintCasaDecimal As Integer) As String
        Dim rstTable As DAO.Recordset
        Dim strSQL As String

        strSQL = ""

        strSQL = "SELECT * FROM [Ponto_Decimal] WHERE Index = " & pintCasaDecimal & "  "
        rstTable = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot)

        If Not rstTable.EOF Then
            Mod_FunstrGetCasaDecimal = rstTable.Fields("Formato").Value
        Else
            Mod_FunstrGetCasaDecimal = ""
        End If

        rstTable.Close()

    End Function

    ''' <summary>
    ''' Returns the sensor name for a sensor type code from Equip_Detail, using the "NomeSensor"
    ''' column for the current language, or an empty string when the code is unknown. Only the first
    ''' matching row is used.
    ''' </summary>
    Public Function Mod_FunStrGetNameOfSensor(ByVal pintTypeOf As Integer) As String
        Dim rstTable As DAO.Recordset
        Dim strSQL As String
        Dim strDesc As String

        strSQL = ""

        strDesc = GetStrings(392 + gintLanguage)

        strSQL = "SELECT * FROM [Equip_Detail] WHERE TipoSensor = " & pintTypeOf & "  "
        rstTable = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenSnapshot)

        If Not rstTable.EOF Then
            Mod_FunStrGetNameOfSensor = rstTable.Fields("NomeSensor" & strDesc).Value
        Else
            Mod_FunStrGetNameOfSensor = ""
        End If

        rstTable.Close()

    End Function

    ''' <summary>
    ''' Writes the channel settings in gStrParamCanal and the alarm settings in gStrParamAlarm into
    ''' every row of the working _Config and _Alarm tables. It then flags the main form as changed
    ''' when a file is open or has been saved. Each row's IndexCanal, and for alarms also its
    ''' Alarme, selects the array element, so those values must lie within the bounds set by
    ''' Mod_Sub_AtualizarArrayConfigAlarm.
    ''' </summary>
    Public Sub Mod_Sub_AtualizaDataBaseConfig()
        Dim rstConfig As DAO.Recordset
        Dim rstAlarm As DAO.Recordset
        Dim intIdEquipamento As Integer
        Dim strNomeEquipamento As String

        intIdEquipamento = 0
        strNomeEquipamento = ""

        Mod_Comm.Sub_GetIDandNomeEqui(intIdEquipamento, strNomeEquipamento)

        rstConfig = gdbTrab.OpenRecordset(strNomeEquipamento & "_Config", DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rstConfig.EOF Then
            While Not rstConfig.EOF
                rstConfig.Edit()

                ' Example: a row with IndexCanal 3 takes all its values from gStrParamCanal(3).
                ' Some names differ between table and structure, such as Ind_Min from IndicMin and
                ' Config_Modo_Reles from Modo_Rele.
                rstConfig.Fields("TipoSensor").Value = gStrParamCanal(rstConfig.Fields("IndexCanal").Value).TipoSensor
                rstConfig.Fields("Offset").Value = gStrParamCanal(rstConfig.Fields("IndexCanal").Value).Offset
                rstConfig.Fields("PDecimal").Value = gStrParamCanal(rstConfig.Fields("IndexCanal").Value).PDecimal
                rstConfig.Fields("Ind_Min").Value = gStrParamCanal(rstConfig.Fields("IndexCanal").Value).IndicMin
                rstConfig.Fields("Ind_Max").Value = gStrParamCanal(rstConfig.Fields("IndexCanal").Value).IndicMax
                rstConfig.Fields("Alarme_1").Value = gStrParamCanal(rstConfig.Fields("IndexCanal").Value).Alarme_1
                rstConfig.Fields("Alarme_2").Value = gStrParamCanal(rstConfig.Fields("IndexCanal").Value).Alarme_2
                rstConfig.Fields("Tipo_Retrans_PV").Value = gStrParamCanal(rstConfig.Fields("IndexCanal").Value).Tipo_Retrans_PV

                rstConfig.Fields("Tipo_Retrans_LHigh").Value = gStrParamCanal(rstConfig.Fields("IndexCanal").Value).Tipo_Retrans_LHigh
                rstConfig.Fields("Tipo_Retrans_LLow").Value = gStrParamCanal(rstConfig.Fields("IndexCanal").Value).Tipo_Retrans_LLow

                rstConfig.Fields("Retrans_AutoOuLocal").Value = gStrParamCanal(rstConfig.Fields("IndexCanal").Value).Retrans_AutoOuLocal
                rstConfig.Fields("Config_Modo_Reles").Value = gStrParamCanal(rstConfig.Fields("IndexCanal").Value).Modo_Rele

                rstConfig.Fields("Tempo_Varredura").Value = gStrParamCanal(rstConfig.Fields("IndexCanal").Value).Tempo_Varredura
                rstConfig.Fields("Canal_Inicial").Value = gStrParamCanal(rstConfig.Fields("IndexCanal").Value).Canal_Inicial

                rstConfig.Update()

                rstConfig.MoveNext()
            End While
        End If

        rstConfig.Close()

        rstAlarm = gdbTrab.OpenRecordset(strNomeEquipamento & "_Alarm", DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Not rstAlarm.EOF Then
            While Not rstAlarm.EOF
                rstAlarm.Edit()

                ' The element is addressed by channel and alarm number; for example, IndexCanal 4
                ' with Alarme 2 reads gStrParamAlarm(4, 2).
                rstAlarm.Fields("Histerese").Value = gStrParamAlarm(rstAlarm.Fields("IndexCanal").Value, rstAlarm.Fields("Alarme").Value).Histerese
                rstAlarm.Fields("Cond_Alarme").Value = gStrParamAlarm(rstAlarm.Fields("IndexCanal").Value, rstAlarm.Fields("Alarme").Value).CondAlarme
                rstAlarm.Fields("Espera").Value = gStrParamAlarm(rstAlarm.Fields("IndexCanal").Value, rstAlarm.Fields("Alarme").Value).Espera
                rstAlarm.Fields("SetPoint").Value = gStrParamAlarm(rstAlarm.Fields("IndexCanal").Value, rstAlarm.Fields("Alarme").Value).SetPoint

                rstAlarm.Update()
                rstAlarm.MoveNext()
            End While
        End If

        rstAlarm.Close()

        ' Changes are marked only after a file has been opened or saved, so a session with neither
        ' state set is not flagged.
        If gobjFileStatus.FileOpened = True Or gobjFileStatus.FileSaved = True Then
            frmMain.Sub_IndicarMudanca(True)
        End If

    End Sub

    ''' <summary>
    ''' Sizes the global channel and alarm arrays for the current equipment. When gintFlagControl is
    ''' 1, it also fills them from the working _Config and _Alarm tables. It is the counterpart of
    ''' Mod_Sub_AtualizaDataBaseConfig, which writes the arrays back.
    ''' </summary>
    Public Sub Mod_Sub_AtualizarArrayConfigAlarm()
        Dim rstConfig As DAO.Recordset
        Dim rstAlarm As DAO.Recordset
        Dim intIdEquipamento As Integer
        Dim strNomeEquipamento As String

        intIdEquipamento = 0
        strNomeEquipamento = ""

        Mod_Comm.Sub_GetIDandNomeEqui(intIdEquipamento, strNomeEquipamento)

        ' ReDim without Preserve throws away the old contents. Ids 1 and 6 give channel indexes 0
        ' to 10 and alarm indexes (0-10, 0-2); ids 2 and 5 give 0 to 16. Any other id leaves the
        ' arrays with whatever size and values they already had.
        Select Case intIdEquipamento
            Case 1, 6  '10 entradas x 2 Saidas
                ReDim gStrParamCanal(10)
                ReDim gStrParamAlarm(10, 2)
            Case 2
                ReDim gStrParamCanal(16)
                ReDim gStrParamAlarm(16, 2)
            Case 5
                ReDim gStrParamCanal(16)
                ReDim gStrParamAlarm(16, 2)
        End Select

        ' With any other flag value, the arrays stay as just resized, so for the listed ids every
        ' channel and alarm value is a default.
        If gintFlagControl = 1 Then

            rstConfig = gdbTrab.OpenRecordset(strNomeEquipamento & "_Config", DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rstConfig.EOF Then
                While Not rstConfig.EOF
                    ' Handles pending window messages between rows, so the interface keeps
                    ' responding during a long load.
                    Application.DoEvents()
                    ' Null columns are skipped, so that member keeps its default from the ReDim.
                    ' IndexCanal must fit the bounds above; for example, 11 against an array with
                    ' bound 10 raises an error.
                    If Not IsDBNull(rstConfig.Fields("TipoSensor").Value) Then gStrParamCanal(rstConfig.Fields("IndexCanal").Value).TipoSensor = rstConfig.Fields("TipoSensor").Value
                    If Not IsDBNull(rstConfig.Fields("Offset").Value) Then gStrParamCanal(rstConfig.Fields("IndexCanal").Value).Offset = rstConfig.Fields("Offset").Value
                    If Not IsDBNull(rstConfig.Fields("PDecimal").Value) Then gStrParamCanal(rstConfig.Fields("IndexCanal").Value).PDecimal = rstConfig.Fields("PDecimal").Value
                    If Not IsDBNull(rstConfig.Fields("Ind_Min").Value) Then gStrParamCanal(rstConfig.Fields("IndexCanal").Value).IndicMin = rstConfig.Fields("Ind_Min").Value
                    If Not IsDBNull(rstConfig.Fields("Ind_Max").Value) Then gStrParamCanal(rstConfig.Fields("IndexCanal").Value).IndicMax = rstConfig.Fields("Ind_Max").Value
                    If Not IsDBNull(rstConfig.Fields("Alarme_1").Value) Then gStrParamCanal(rstConfig.Fields("IndexCanal").Value).Alarme_1 = rstConfig.Fields("Alarme_1").Value
                    If Not IsDBNull(rstConfig.Fields("Alarme_2").Value) Then gStrParamCanal(rstConfig.Fields("IndexCanal").Value).Alarme_2 = rstConfig.Fields("Alarme_2").Value

                    If Not IsDBNull(rstConfig.Fields("Tipo_Retrans_PV").Value) Then gStrParamCanal(rstConfig.Fields("IndexCanal").Value).Tipo_Retrans_PV = rstConfig.Fields("Tipo_Retrans_PV").Value
                    If Not IsDBNull(rstConfig.Fields("Tipo_Retrans_LHigh").Value) Then gStrParamCanal(rstConfig.Fields("IndexCanal").Value).Tipo_Retrans_LHigh = rstConfig.Fields("Tipo_Retrans_LHigh").Value
                    If Not IsDBNull(rstConfig.Fields("Tipo_Retrans_LLow").Value) Then gStrParamCanal(rstConfig.Fields("IndexCanal").Value).Tipo_Retrans_LLow = rstConfig.Fields("Tipo_Retrans_LLow").Value

                    If Not IsDBNull(rstConfig.Fields("Retrans_AutoOuLocal").Value) Then gStrParamCanal(rstConfig.Fields("IndexCanal").Value).Retrans_AutoOuLocal = rstConfig.Fields("Retrans_AutoOuLocal").Value
                    If Not IsDBNull(rstConfig.Fields("Config_Modo_Reles").Value) Then gStrParamCanal(rstConfig.Fields("IndexCanal").Value).Modo_Rele = rstConfig.Fields("Config_Modo_Reles").Value

                    If Not IsDBNull(rstConfig.Fields("Canal_Inicial").Value) Then gStrParamCanal(rstConfig.Fields("IndexCanal").Value).Canal_Inicial = rstConfig.Fields("Canal_Inicial").Value


                    If Not IsDBNull(rstConfig.Fields("Tempo_Varredura").Value) Then gStrParamCanal(rstConfig.Fields("IndexCanal").Value).Tempo_Varredura = rstConfig.Fields("Tempo_Varredura").Value

                    rstConfig.MoveNext()
                End While
            End If

            rstConfig.Close()

            rstAlarm = gdbTrab.OpenRecordset(strNomeEquipamento & "_Alarm", DAO.RecordsetTypeEnum.dbOpenDynaset)

            If Not rstAlarm.EOF Then
                While Not rstAlarm.EOF
                    ' Alarm rows are stored by (IndexCanal, Alarme), so an Alarme value above 2
                    ' falls outside the array.
                    If Not IsDBNull(rstAlarm.Fields("Histerese").Value) Then gStrParamAlarm(rstAlarm.Fields("IndexCanal").Value, rstAlarm.Fields("Alarme").Value).Histerese = rstAlarm.Fields("Histerese").Value
                    If Not IsDBNull(rstAlarm.Fields("Cond_Alarme").Value) Then gStrParamAlarm(rstAlarm.Fields("IndexCanal").Value, rstAlarm.Fields("Alarme").Value).CondAlarme = rstAlarm.Fields("Cond_Alarme").Value
                    If Not IsDBNull(rstAlarm.Fields("Espera").Value) Then gStrParamAlarm(rstAlarm.Fields("IndexCanal").Value, rstAlarm.Fields("Alarme").Value).Espera = rstAlarm.Fields("Espera").Value
                    If Not IsDBNull(rstAlarm.Fields("SetPoint").Value) Then gStrParamAlarm(rstAlarm.Fields("IndexCanal").Value, rstAlarm.Fields("Alarme").Value).SetPoint = rstAlarm.Fields("SetPoint").Value
                    rstAlarm.MoveNext()
                End While
            End If

            rstAlarm.Close()

        End If

    End Sub

    ''' <summary>
    ''' Opens its own OLE DB connection to the .mdb at pstrDBPath, runs pstrSQL, and returns the
    ''' first row's "Valor" column as a Single. It returns -1 when the value is Null, when there are
    ''' no rows (reading a column with no current row raises an error, which is caught) or on any
    ''' other error. A stored -1 therefore looks the same as a failure. The SQL must return a column
    ''' named Valor.
    ''' </summary>
    Public Function MDBFunSng_GetValueFromConfig(ByVal pstrDBPath As String, ByVal pstrSQL As String, ByVal pstrField As String) As Single
        Dim ocnConection As New OleDb.OleDbConnection
        Dim ocmdCommand As New OleDb.OleDbCommand
        Dim orstReader As OleDb.OleDbDataReader

        ' Make exception handling catch any errors
        Try

            ' Build connection string and open connection
            ocnConection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & pstrDBPath

            If ocnConection.State = ConnectionState.Closed Then
                ocnConection.Open()
            End If

            ' Attach the command object to the connection
            ocmdCommand.Connection = ocnConection
            ' Specify the SQL command 
            ocmdCommand.CommandText = pstrSQL
            ' Get a DataReader with the successful Reader class
            orstReader = ocmdCommand.ExecuteReader

            ' Position the DataReader on the result row
            orstReader.Read()

            ' A Null value comes back as DBNull, which cannot be converted to Single, hence this
            ' test.
            If Not IsDBNull(orstReader("Valor")) Then
                MDBFunSng_GetValueFromConfig = orstReader("Valor")
            Else
                MDBFunSng_GetValueFromConfig = -1
            End If

            ' Clean up objects by .closing
            orstReader.Close()
            ocmdCommand.Dispose()
            ocnConection.Close()
            ocnConection.Dispose()

        Catch Err As Exception
            ' On error the connection is closed only if it is open, because the failure may have
            ' happened before Open succeeded.
            MDBFunSng_GetValueFromConfig = -1
            If ocnConection.State = ConnectionState.Open Then ocnConection.Close()
        End Try


    End Function


    ''' <summary>
    ''' Uses the same pattern as the Single version, but reads the "NOMEPROCESSO" column as a
    ''' string. It returns an empty string for Null, for no rows and for any error.
    ''' </summary>
    Public Function MDBFunStr_GetValueFromConfig(ByVal pstrDBPath As String, ByVal pstrSQL As String, ByVal pstrField As String) As String
        Dim ocnConection As New OleDb.OleDbConnection
        Dim ocmdCommand As New OleDb.OleDbCommand
        Dim orstReader As OleDb.OleDbDataReader

        Try

            ' Build connection string and open connection
            ocnConection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & pstrDBPath

            If ocnConection.State = ConnectionState.Closed Then
                ocnConection.Open()
            End If

            ' Attach the command object to the connection
            ocmdCommand.Connection = ocnConection
            ' Specify the SQL command 
            ocmdCommand.CommandText = pstrSQL
            ' Get a DataReader with the successful Reader class
            orstReader = ocmdCommand.ExecuteReader

            ' Position the DataReader on the result row
            orstReader.Read()

            If Not IsDBNull(orstReader("NOMEPROCESSO")) Then
                MDBFunStr_GetValueFromConfig = orstReader("NOMEPROCESSO")
            Else
                MDBFunStr_GetValueFromConfig = ""
            End If

            ' Clean up objects by .closing
            orstReader.Close()
            ocmdCommand.Dispose()
            ocnConection.Close()
            ocnConection.Dispose()

        Catch Err As Exception
            MDBFunStr_GetValueFromConfig = ""
            If ocnConection.State = ConnectionState.Open Then ocnConection.Close()
        End Try
    End Function

    ''' <summary>
    ''' Uses the same pattern again, but returns the first row's "Valor" column as an untyped
    ''' Object, so the caller gets the value in its database type, or the Integer -1 for Null, no
    ''' rows or an error. Dispose on the connection also closes it.
    ''' </summary>
    Public Function MDBFunObj_GetValueFromMBTable(ByVal pstrDBPath As String, ByVal pstrSQL As String, ByVal pstrField As String)
        Try
            Dim ocnConection As New OleDb.OleDbConnection
            Dim ocmdCommand As New OleDb.OleDbCommand
            Dim orstReader As OleDb.OleDbDataReader
            ' Build connection string and open connection
            ocnConection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & pstrDBPath

            If ocnConection.State = ConnectionState.Closed Then
                ocnConection.Open()
            End If

            ' Attach the command object to the connection
            ocmdCommand.Connection = ocnConection
            ' Specify the SQL command 
            ocmdCommand.CommandText = pstrSQL
            ' Get a DataReader with the successful Reader class
            orstReader = ocmdCommand.ExecuteReader

            ' Position the DataReader on the result row
            orstReader.Read()

            ' Example: a stored Valor of 12.5 comes back as that value, while a Null Valor comes
            ' back as -1.
            If Not IsDBNull(orstReader("Valor")) Then
                MDBFunObj_GetValueFromMBTable = orstReader("Valor")
            Else
                MDBFunObj_GetValueFromMBTable = -1
            End If

            ' Clean up objects by .closing
            orstReader.Close()
            ocmdCommand.Dispose()
            ocnConection.Dispose()

        Catch Err As Exception
            MDBFunObj_GetValueFromMBTable = -1
        End Try
    End Function

End Module
