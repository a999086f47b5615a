' Reads and writes the application's Jet/Access databases through DAO and, for a few single-value
' lookups, through OLE DB. gdbConst is only read here, either for lookups or as the source of
' table copies. gdbTrab is the working database, and its per-device _Config, _Alarm, _Print,
' _AlarmeReport and Equipamento tables are rewritten here. Per-device table names are the name
' returned by Sub_GetIDandNomeEqui plus a suffix. The global arrays gStrParamCanal and
' gStrParamAlarm mirror _Config and _Alarm: Mod_Sub_AtualizarArrayConfigAlarm loads them,
' Mod_Sub_AtualizaDataBaseConfig writes them back, and the report builders read the tables
' afterwards. Option Compare Text makes every string = and <> in this module ignore case.
Option Compare Text
Option Strict Off
Option Explicit On

Imports DAO
Imports System.Data
Imports System.Data.OleDb

Module Mod_DataBase
    '
    'Cópia de tebela de um database para outro banco de dados.
    Public Sub ModSub_CopiaTabela(ByVal pstrTableNameSource As String, ByRef pdbDBSource As DAO.Database, ByRef pdbDBDest As DAO.Database, ByVal pstrPathDest As String, ByVal pstrDBNameDest As String, ByVal pstrTableNameDest As String)

        'PARAMETROS:
        'pstrTableNameSource -> Tabela principal a ser copiada
        'pdbDBSource -> Define o banco de dados principal dentro da conexão ou caminho de origem.
        'pdbDBDest -> Define o banco de dados a ser copiado dentro da conexão ou caminho de destino.
        'pstrPathDest -> Define o caminho de destino.
        'pstrDBNameDest -> Define o nome do banco de dados.
        'pstrTableNameDest -> Definefo nome da tabela de destino. 

        Try

            ' Refresh first so TableDefs sees tables created or dropped through other objects
            ' since the database was opened. The copy itself is a Jet SELECT ... INTO ... IN
            ' statement run on the source database. It writes into the file whose path is
            ' pstrPathDest joined directly to pstrDBNameDest, so the path must end in a separator.
            ' pdbDBDest is only used to find and drop an older copy. Any error is swallowed by the
            ' empty Catch, so the caller gets no sign that the copy failed.
            pdbDBDest.TableDefs.Refresh()
            '
            'Checa se a tabela existe no database
            If Mod_FunBool_TabelaExiste(pdbDBDest, pstrTableNameDest) Then
                '
                'Deleta a tabela por existência da mesma.
                ModSub_DeletaTabela(pdbDBDest, pstrTableNameDest)
            End If
            '
            Dim strSQL As String
            '
            strSQL = "SELECT * INTO [" & pstrTableNameDest & "] IN '" & pstrPathDest & _
                pstrDBNameDest & "' FROM [" & pstrTableNameSource & "];"
            '
            pdbDBSource.Execute(strSQL)
            '
        Catch ex As Exception
        End Try
        '
    End Sub

    ''' <summary>
    ''' Reads the text file line by line and returns True at the first line that contains
    ''' pstrSearchText. An empty file, or a file with no matching line, leaves the function's
    ''' default of False. The search uses CompareMethod.Binary, so it is case-sensitive even though
    ''' the module's Option Compare Text makes its other string comparisons ignore case.
    ''' </summary>
    Function Funbln_IsTextExist(ByVal pstrSearchText As String, ByVal pstrFile As String) As Boolean

        Dim strResult As String = ""
        Dim intCount As Integer = 0

        ' File number 1 is hard-wired, so this must not run while another FileOpen holds number 1.
        ' If the open fails, the exception reaches the caller before FileClose runs.
        FileOpen(1, pstrFile, OpenMode.Input)
        If EOF(1) = False Then
            While EOF(1) = False
                strResult = LineInput(1)
                intCount = intCount + 1

                ' InStr returns the 1-based position of the match, or 0 when there is none. For
                ' example, searching "AB" in "xxABx" gives 3, which ends the loop with True; each
                ' non-matching line keeps the result False.
                If InStr(1, strResult, pstrSearchText, CompareMethod.Binary) <> 0 Then
                    Funbln_IsTextExist = True
                    Exit While
                Else
                    Funbln_IsTextExist = False
                End If
            End While
        End If

        'fecha o arquivo e sai da funcao
        FileClose(1)
    End Function

    ''' <summary>
    ''' Creates an empty Jet database named pstrPath &amp; pstrDatabaseName, so pstrPath must
    ''' already end in a separator. CreateDatabase is given no extension, so DAO appends .mdb to the
    ''' file name. pblnCheckDBExist is an output here: it reports whether the .mdb was found, and is
    ''' not an input switch.
    ''' </summary>
    Public Sub ModSub_CriaBancoDeDados(ByVal pstrPath As String, ByVal pstrDatabaseName As String, ByVal pblnDeleteDatabase As Boolean, ByRef pblnCheckDBExist As Boolean)

        'PARAMETROS:
        'pstrPath -> Indica o caminho onde o banco de dados será criado
        'pstrDatabaseName -> Indica o nome do banco de dados
        'pblnDeleteDatabase -> Indica se deleta o banco de dados quando encontrá-lo
        'pblnCheckDBExist -> Indica se checar a existência do mesmo

        'RETORNO
        'Não há retorno
        '
        Dim dbs As Database
        Dim strResult As String

        ' Dir returns the bare file name when the file exists and an empty string otherwise, so
        ' comparing its result with the expected name is the existence test.
        strResult = Dir(pstrPath & pstrDatabaseName & ".mdb", FileAttribute.Normal)


        ' StrComp with CompareMethod.Text makes "TRAB.MDB" match "Trab.mdb", as Windows file names
        ' do.
        If StrComp(strResult, pstrDatabaseName & ".mdb", CompareMethod.Text) = 0 Then
            ' When the file exists there are two outcomes. If pblnDeleteDatabase is True, the file
            ' is killed and a fresh database is created below. Otherwise the routine returns
            ' without creating anything.
            pblnCheckDBExist = True
            If pblnDeleteDatabase Then
                Call Kill(pstrPath & pstrDatabaseName & ".mdb")
            Else
                ' Leaves the existing database untouched; the caller can tell this case apart
                ' because pblnCheckDBExist is True.
                Exit Sub
            End If
        Else
            pblnCheckDBExist = False
        End If
        '
        'Cria o banco de dados.
        '
        dbs = DAODBEngine_definst.CreateDatabase(pstrPath & pstrDatabaseName, ";LANGID=0x0809;CP=1252;COUNTRY=0")
        '
        'Verifica se o DATABASE está NULO, ou seja, nao foi criado.
        If dbs Is Nothing Then
            ' If creation yields Nothing, the message from GetStrings(385 + gintLanguage) is shown
            ' and nothing is returned to the caller.
            Call MsgBox(GetStrings(385 + gintLanguage), MsgBoxStyle.Critical)
            Exit Sub
        Else
            'Fecha database paradepois abrir em outro momento
            dbs.Close()
            ' The new database is closed at once, so no handle is kept; later code reopens it by
            ' path.
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Follows the same steps as the overload above. The difference is that the existence test and
    ''' the deletion use pstrDatabaseName joined with pblnExtension, for example ".mdb", instead of
    ''' a fixed ".mdb".
    ''' </summary>
    Public Sub ModSub_CriaBancoDeDados(ByVal pstrPath As String, ByVal pstrDatabaseName As String, ByVal pblnDeleteDatabase As Boolean, ByVal pblnCheckDBExist As Boolean, ByVal pblnExtension As String)

        'PARAMETROS:
        'pstrPath -> Indica o caminho onde o banco de dados será criado
        'pstrDatabaseName -> Indica o nome do banco de dados
        'pblnDeleteDatabase -> Indica se deleta o banco de dados quando encontrá-lo
        'pblnCheckDBExist -> Indica se checar a existência do mesmo
        'pblnExtension -> Indica o tipo de extensao do database.
        'RETORNO
        'Não há retorno
        '
        Dim dbs As DAO.Database
        Dim strResult As String
        '
        strResult = Dir(pstrPath & pstrDatabaseName & pblnExtension, FileAttribute.Normal)
        ' The comparison ignores case, so an extension passed as ".MDB" still matches a file found
        ' as ".mdb".
        If StrComp(strResult, pstrDatabaseName & pblnExtension, CompareMethod.Text) = 0 Then
            '
            pblnCheckDBExist = True
            '
            If pblnDeleteDatabase Then
                '
                Call Kill(pstrPath & pstrDatabaseName & pblnExtension)
            Else
                ' An existing file with deletion not requested ends the call without creating
                ' anything.
                Exit Sub
                '
            End If
            '
        Else
            pblnCheckDBExist = False
        End If
        '
        'Cria o banco de dados.
        '
        dbs = DAODBEngine_definst.CreateDatabase(pstrPath & pstrDatabaseName, ";LANGID=0x0809;CP=1252;COUNTRY=0")
        '
        'Verifica se o DATABASE está NULO, ou seja, nao foi criado.
        If dbs Is Nothing Then
            Call MsgBox(GetStrings(385 + gintLanguage), MsgBoxStyle.Critical)
            Exit Sub
        Else
            'Fecha database paradepois abrir em outro momento
            dbs.Close()
            Exit Sub
        End If

    End Sub

    'Verifica se a tabela passada exista em um determinado DATABASE.
    Public Function Mod_FunBool_TabelaExiste(ByRef pdbDatabase As DAO.Database, ByVal pstrTableName As String) As Boolean
        '
        'PARAMETROS:
        'pdbDatabase -> Indica o DATABASE onde será feita a busca
        'pstrTableName -> Indica o nome da tabela a ser localizada
        '
        Dim objTableDef As TableDef
        '
        pdbDatabase.TableDefs.Refresh()
        '
        Mod_FunBool_TabelaExiste = False
        '
        'Busca e faz um laco, até encontrar uma determinada tabela por NOME.
        For Each objTableDef In pdbDatabase.TableDefs
            ' Because of Option Compare Text, this name match ignores case, so "config" finds a
            ' table named "Config". TableDefs also lists system tables, so their names match too.
            ' The loop stops at the first hit and returns False when nothing matches.
            If objTableDef.Name = pstrTableName Then
                Mod_FunBool_TabelaExiste = True
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Appends a new field to an existing table. The table must exist, since TableDefs.Item raises
    ''' an error for an unknown name. When pblnFieldIndex is True, an index named "PrimaryKey" is
    ''' built on that field with the given unique and primary flags, so a table can take only one
    ''' indexed field through this routine; a second indexed call fails on the duplicate index name.
    ''' For dbText fields, AllowZeroLength is set on the field after it has been appended, so empty
    ''' strings can be stored.
    ''' </summary>
    Public Sub Mod_SubAdicionaCampo(ByVal pdbDatabase As DAO.Database, ByVal pstrTableName As String, ByVal pstrFieldName As String, ByVal pvarFieldType As Object, ByVal pvarFieldSize As Object, ByVal pblnFieldIndex As Boolean, ByVal pblnFieldPrimary As Boolean, ByVal pblnFieldUnique As Boolean)
        '
        'PARAMETROS:
        'pdbDatabase -> Indica qual é o database onde será feito o procedimento
        'pstrTableName -> Indica o nome da tabela
        'pstrFieldName -> Indica o nome do campo a ser incluído na tabela.
        'pvarFieldType -> Indica o tipo do campo(Ex.: DAO.dbText)
        'pvarFieldSize -> Indica o tamanho do campo
        'pblnFieldIndex -> Indica se cria um índice para o campo.
        'pblnFieldPrimary -> Indica se o campo é primário.
        'pblnFieldUnique -> Indica se o campo é único.
        '
        'RETORNO:
        'Não há retorno
        '
        Dim objField As DAO.Field
        Dim objTableDef As DAO.TableDef
        Dim objIndex As DAO.Index

        ' Refresh so a table created earlier through another object is found by name.
        pdbDatabase.TableDefs.Refresh()
        '
        'Armazena a variável objTableDef na tabela passada em pstrTableName
        objTableDef = pdbDatabase.TableDefs.Item(pstrTableName)

        'Cria um campo de acordo com as variáveis passadas por parâmetro.
        objField = objTableDef.CreateField(pstrFieldName, pvarFieldType, pvarFieldSize)
        'Adiciona o campo criado aos campos da tabela
        objTableDef.Fields.Append(objField)
        '
        'Verificar se é necessário criar o índice
        If pblnFieldIndex = True Then
            'cria um índice
            objIndex = pdbDatabase.TableDefs.Item(pstrTableName).CreateIndex("PrimaryKey")
            'Armazena o nome do índice
            objIndex.Name = "PrimaryKey"
            'Armazena a informação sobre uma tabela possuir ou não uma chave única.
            objIndex.Unique = pblnFieldUnique
            'Indica se a chave é primária ou não.
            objIndex.Primary = pblnFieldPrimary
            'Define o campo do índice
            objIndex.Fields = pstrFieldName
            'Anexa o índice aos índices da tabela.
            pdbDatabase.TableDefs.Item(pstrTableName).Indexes.Append(objIndex)
        End If

        'Verifica se o field é do tipo DBText
        If pvarFieldType = DataTypeEnum.dbText Then
            'Indica que o campo pode ter tamanho zero.
            objTableDef.Fields.Item(pstrFieldName).AllowZeroLength = True
        End If
    End Sub

    ''' <summary>
    ''' Drops the table only when Mod_FunBool_TabelaExiste finds it, so a missing table is a silent
    ''' no-op instead of a Jet error. The name is bracketed so names containing spaces work.
    ''' </summary>
    Public Sub ModSub_DeletaTabela(ByRef pdbDatabase As DAO.Database, ByVal pstrTableName As String)
        '
        'PARAMETROS:
        'pdbDatabase -> Indica o database onde o procedimento será executado
        'pstrTableName -> Indica o nome da tabela a ser deletada.
        '
        'RETORNO:
        'Não há retorno
        '
        Dim strSQL As String
        '
        'Verifica se a tabela existe.
        If Mod_FunBool_TabelaExiste(pdbDatabase, pstrTableName) Then
            'Instrução de  query para deletar uma tabela.
            strSQL = "DROP TABLE [" & pstrTableName & "];"
            'Executa a query
            pdbDatabase.Execute(strSQL)
        End If

    End Sub

    ''' <summary>
    ''' Returns the id of the Equipamento row in gdbConst that matches both name and version, or 0
    ''' when there is none. Single quotes in the name are doubled, so "Tank'A" is sent as 'Tank''A'
    ''' and the SQL string stays intact.
    ''' </summary>
    Public Function MDB_FunIntGetIDDevice(ByVal pstrNameDevice As String, ByVal pintVersao As Integer) As Integer

        Dim strSQL As String
        Dim rstEquip As DAO.Recordset
        '
        strSQL = "SELECT * FROM Equipamento WHERE [Nome] = '" & Replace(pstrNameDevice, "'", "''") & "' AND Versao = " & pintVersao & " ;"
        '
        rstEquip = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        '
        If rstEquip.EOF = False Then
            ' If several rows share the same name and version, only the first one is used.
            MDB_FunIntGetIDDevice = rstEquip.Fields("id").Value
        Else
            MDB_FunIntGetIDDevice = 0
        End If
        rstEquip.Close()
    End Function


    ''' <summary>
    ''' Maps a Paridade Index to its text from gdbConst. When no row matches, nothing is assigned
    ''' and the function returns Nothing.
    ''' </summary>
    Public Function MDB_FunStrParidade(ByVal Index As Short) As String

        Dim strSQL As String
        Dim rstParidade As DAO.Recordset


        strSQL = "SELECT * FROM Paridade WHERE Index = " & Index & " ; "
        rstParidade = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If rstParidade.EOF = False Then
            MDB_FunStrParidade = rstParidade.Fields("Paridade").Value
        End If
        rstParidade.Close()

    End Function

    ''' <summary>
    ''' Maps a BaudRate Index to its Taxa value, converted to String. When no row matches, the
    ''' function returns Nothing.
    ''' </summary>
    Public Function MDB_FunStrBaudRate(ByVal Index As Short) As String

        Dim strSQL As String
        Dim rstBaudRate As DAO.Recordset

        strSQL = "SELECT * FROM BaudRate WHERE Index = " & Index & " ; "
        rstBaudRate = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If rstBaudRate.EOF = False Then
            MDB_FunStrBaudRate = rstBaudRate.Fields("Taxa").Value
        End If
        rstBaudRate.Close()
    End Function

    ''' <summary>
    ''' Reverse lookup from parity text to its Index; quotes are doubled as in
    ''' MDB_FunIntGetIDDevice. When no row matches, the Integer default of 0 is returned.
    ''' </summary>
    Public Function MDB_FunIntParidade(ByVal pstrPar As String) As Integer

        Dim strSQL As String
        Dim rstParidade As DAO.Recordset
        '
        strSQL = "SELECT * FROM Paridade WHERE Paridade = '" & Replace(pstrPar, "'", "''") & "' ; "
        rstParidade = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        '
        If rstParidade.EOF = False Then
            MDB_FunIntParidade = rstParidade.Fields.Item("Index").Value
        End If
        rstParidade.Close()
        '
    End Function

    ''' <summary>
    ''' Reverse lookup from a rate such as 9600 to its Index. When no row matches, the Integer
    ''' default of 0 is returned.
    ''' </summary>
    Public Function MDB_FunIntBaudRate(ByVal Taxa As Integer) As Integer

        Dim strSQL As String
        Dim rstBaudRate As DAO.Recordset
        '
        strSQL = "SELECT * FROM BaudRate WHERE Taxa = " & Taxa & " ; "
        rstBaudRate = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        '
        If rstBaudRate.EOF = False Then
            MDB_FunIntBaudRate = rstBaudRate.Fields.Item("Index").Value
        End If
        rstBaudRate.Close()
    End Function

    ''' <summary>
    ''' Reads the Offset of a mnemonic from the device's own register table in gdbConst, named
    ''' pstrEquip plus "_Modbus"; for example, "ABC" reads [ABC_Modbus].
    ''' </summary>
    Public Function MDB_FunGetOffsetFromMnemonico(ByVal pstrMne As String, ByVal pstrEquip As String) As Integer
        '
        Dim strSQL As String
        Dim rstModbus As DAO.Recordset
        '
        strSQL = "SELECT * FROM [" & pstrEquip & "_Modbus] WHERE Mnemonico = '" & Replace(pstrMne, "'", "''") & "';"

        rstModbus = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        If rstModbus.EOF = False Then
            ' Only the first row carrying this mnemonic is used.
            MDB_FunGetOffsetFromMnemonico = rstModbus.Fields.Item("Offset").Value
        Else
            ' -1 marks an absent mnemonic, because 0 can be a valid offset.
            MDB_FunGetOffsetFromMnemonico = -1
        End If
        rstModbus.Close()
        '
    End Function
    '
    Public Sub Mod_Sub_PreparaWUI211Report()
        '
        Dim rstConfig As DAO.Recordset
        Dim i As Integer
        ' Fills the report tables in gdbTrab for the current device in three stages. First, one
        ' _Print row per _Config row, with codes turned into display text. Second, one
        ' _AlarmeReport row per _Alarm row. Third, the Equipamento description in the current
        ' language. The global arrays are written into _Config and _Alarm first, so the report
        ' matches what is currently being edited.
        Dim intId As Integer = 0
        Dim strNameEquip As String = ""
        '

        Call Mod_Sub_AtualizaDataBaseConfig()

        ' Sub_GetIDandNomeEqui fills intId and strNameEquip by reference. The name is the prefix
        ' of every per-device table below; for example, "X" gives X_Config, X_Print and X_Alarm.
        Call Sub_GetIDandNomeEqui(intId, strNameEquip)

        rstConfig = gdbTrab.OpenRecordset(strNameEquip & "_Config", DAO.RecordsetTypeEnum.dbOpenDynaset)

        If Mod_FunBool_TabelaExiste(gdbTrab, strNameEquip & "_Print") Then

            '
            Call ModSub_DeletaTabela(gdbTrab, strNameEquip & "_Print")

        End If

        ' _Print is recreated from the gdbConst table of the same name with SELECT INTO, which
        ' brings over the template's columns and any rows it holds. One row per channel is
        ' appended after that. gstrAppPathDB must end in a separator because it is joined directly
        ' to "Trab.mdb".
        Call ModSub_CopiaTabela(strNameEquip & "_Print", gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNameEquip & "_Print")

        If rstConfig.EOF = False Then
            While rstConfig.EOF = False
                Dim rstPrint As DAO.Recordset

                ' The _Print recordset is opened and closed again for every channel row, and each
                ' pass appends exactly one row.
                rstPrint = gdbTrab.OpenRecordset(strNameEquip & "_Print", DAO.RecordsetTypeEnum.dbOpenDynaset)
                rstPrint.AddNew()
                rstPrint.Fields("IndexCanal").Value = rstConfig.Fields("IndexCanal").Value
                ' The sensor code becomes the sensor name in the current language, looked up in
                ' Equip_Detail. An unknown code yields an empty string.
                rstPrint.Fields("TipoSensor").Value = Mod_FunStrGetNameOfSensor(rstConfig.Fields("TipoSensor").Value)
                rstPrint.Fields("Offset").Value = rstConfig.Fields("Offset").Value
                ' The decimal-point code becomes its Formato text from Ponto_Decimal, or an empty
                ' string if the code is not listed.
                rstPrint.Fields("PDecimal").Value = Mod_FunstrGetCasaDecimal(rstConfig.Fields("PDecimal").Value)
                '
                '
                If ((rstConfig.Fields("Ind_Min").Value And 32768) = 32768) Then
                    '
                    rstPrint.Fields("Ind_Min").Value = (-1 * (65536 - rstConfig.Fields("Ind_Min").Value))
                Else
                    ' Ind_Min is held as an unsigned 16-bit word. When bit 32768 is set, the
                    ' branch above turns it into its negative two's-complement value; for example,
                    ' 65526 gives -1 * (65536 - 65526) = -10. Values from 0 to 32767 are copied
                    ' unchanged, as here.
                    rstPrint.Fields("Ind_Min").Value = rstConfig.Fields("Ind_Min").Value
                End If
                '
                If ((rstConfig.Fields("Ind_Max").Value And 32768) = 32768) Then
                    '
                    rstPrint.Fields("Ind_Max").Value = (-1 * (65536 - rstConfig.Fields("Ind_Max").Value))
                Else
                    ' Ind_Max gets the same 16-bit sign handling. The two alarm blocks that follow
                    ' map code 0 to GetStrings(89 + gintLanguage), code 1 to 90, and any other
                    ' code to 91.
                    rstPrint.Fields("Ind_Max").Value = rstConfig.Fields("Ind_Max").Value
                End If
                '
                If rstConfig.Fields("Alarme_1").Value = 0 Then
                    '
                    rstPrint.Fields("Alarme_1").Value = GetStrings(89 + gintLanguage)
                ElseIf rstConfig.Fields("Alarme_1").Value = 1 Then
                    '
                    rstPrint.Fields("Alarme_1").Value = GetStrings(90 + gintLanguage)
                Else
                    '
                    rstPrint.Fields("Alarme_1").Value = GetStrings(91 + gintLanguage)
                End If
                '
                If rstConfig.Fields("Alarme_2").Value = 0 Then
                    '
                    rstPrint.Fields("Alarme_2").Value = GetStrings(89 + gintLanguage)
                ElseIf rstConfig.Fields("Alarme_2").Value = 1 Then
                    '
                    rstPrint.Fields("Alarme_2").Value = GetStrings(90 + gintLanguage)
                Else
                    '
                    rstPrint.Fields("Alarme_2").Value = GetStrings(91 + gintLanguage)
                End If
                '
                If rstConfig.Fields("Tipo_Retrans_PV").Value = 0 Then
                    '
                    'Típo = 0-20mA
                    'Fator de divisão = Sob demanda.
                    rstPrint.Fields("Tipo_Retrans_PV").Value = 0
                    ' Retransmission codes 0 and 1 show "0-20mA", and codes 2 and 3 show "4-20mA".
                    ' Within each pair, the first code uses text 18 and the second uses text 19
                    ' for the Fator2 column. A code outside 0 to 3 leaves all three retransmission
                    ' columns unset.
                    rstPrint.Fields("Tipo_Retrans_PV_Fator1").Value = "0-20mA"
                    rstPrint.Fields("Tipo_Retrans_PV_Fator2").Value = GetStrings(18 + gintLanguage)
                ElseIf rstConfig.Fields("Tipo_Retrans_PV").Value = 1 Then
                    '
                    'Típo = 0-20mA
                    'Fator de divisão = 100%
                    rstPrint.Fields("Tipo_Retrans_PV").Value = 1
                    rstPrint.Fields("Tipo_Retrans_PV_Fator1").Value = "0-20mA"
                    rstPrint.Fields("Tipo_Retrans_PV_Fator2").Value = GetStrings(19 + gintLanguage)
                ElseIf rstConfig.Fields("Tipo_Retrans_PV").Value = 2 Then
                    '
                    'Típo = 4-20mA
                    'Fator de divisão = Sob demanda.
                    rstPrint.Fields("Tipo_Retrans_PV").Value = 1
                    ' Code 2: the 4-20mA range with text 18.
                    rstPrint.Fields("Tipo_Retrans_PV_Fator1").Value = "4-20mA"
                    rstPrint.Fields("Tipo_Retrans_PV_Fator2").Value = GetStrings(18 + gintLanguage)
                ElseIf rstConfig.Fields("Tipo_Retrans_PV").Value = 3 Then
                    '
                    'Típo = 4-20mA
                    'Fator de divisão = 100%
                    rstPrint.Fields("Tipo_Retrans_PV").Value = 1
                    rstPrint.Fields("Tipo_Retrans_PV_Fator1").Value = "4-20mA"
                    rstPrint.Fields("Tipo_Retrans_PV_Fator2").Value = GetStrings(19 + gintLanguage)
                End If
                '
                rstPrint.Fields("Tipo_Retrans_LHigh").Value = rstConfig.Fields("Tipo_Retrans_LHigh").Value
                '
                rstPrint.Fields("Tipo_Retrans_LLow").Value = rstConfig.Fields("Tipo_Retrans_LLow").Value
                '
                rstPrint.Fields("Retrans_AutoOuLocal").Value = rstConfig.Fields("Retrans_AutoOuLocal").Value
                '
                rstPrint.Fields("Config_Modo_Reles").Value = rstConfig.Fields("Config_Modo_Reles").Value
                '
                rstPrint.Update()
                ' Update commits the AddNew row before the recordset closes; closing without
                ' Update would drop the new row.
                rstPrint.Close()
                '
                rstConfig.MoveNext()
                '
            End While
        End If
        ' The source rows are only read here, so closing _Config after the loop loses nothing.
        rstConfig.Close()

        '
        'Preparando a table AlarmeReport
        Dim rstAlarm As DAO.Recordset
        Dim rstAlarmeReport As DAO.Recordset
        '
        rstAlarm = gdbTrab.OpenRecordset(strNameEquip & "_Alarm", DAO.RecordsetTypeEnum.dbOpenDynaset)
        '
        'Limpando a tabela de relatório
        gdbTrab.Execute("DELETE * FROM [" & strNameEquip & "_AlarmeReport];")
        '
        If rstAlarm.EOF = False Then
            ' _AlarmeReport was emptied with DELETE just above. After this loop it therefore holds
            ' exactly one row per _Alarm row, with Cond_Alarme turned from its code into text by
            ' Mod_FunstrGetAlarme.
            While rstAlarm.EOF = False
                '
                rstAlarmeReport = gdbTrab.OpenRecordset(strNameEquip & "_AlarmeReport", DAO.RecordsetTypeEnum.dbOpenDynaset)
                '
                rstAlarmeReport.AddNew()
                '
                rstAlarmeReport.Fields("IndexCanal").Value = rstAlarm.Fields("IndexCanal").Value
                '
                rstAlarmeReport.Fields("Alarme").Value = rstAlarm.Fields("Alarme").Value
                '
                rstAlarmeReport.Fields("Histerese").Value = rstAlarm.Fields("Histerese").Value
                '
                rstAlarmeReport.Fields("Cond_Alarme").Value = Mod_FunstrGetAlarme(rstAlarm.Fields("Cond_Alarme").Value)
                '
                rstAlarmeReport.Fields("Espera").Value = rstAlarm.Fields("Espera").Value
                '
                rstAlarmeReport.Fields("SetPoint").Value = rstAlarm.Fields("SetPoint").Value
                '
                rstAlarmeReport.Update()
                ' As with _Print, the report recordset is reopened and closed for each alarm row.
                rstAlarmeReport.Close()
                '
                rstAlarm.MoveNext()
            End While
        End If
        '
        rstAlarm.Close()
        '
        'Gravando as informações na tabela Equipamento
        Dim strSQL As String
        Dim rstEquip As DAO.Recordset
        Dim rstEquipTrab As DAO.Recordset
        Dim strLang As String
        '
        strSQL = String.Empty
        ' GetStrings(392 + gintLanguage) supplies the suffix that picks the language column.
        ' Descricao in Trab is filled from the gdbConst column "Descricao" plus that suffix.
        strLang = GetStrings(392 + gintLanguage)
        '
        'Equipamento
        strSQL = "SELECT * FROM Equipamento WHERE Id = " & intId & " ;"
        '
        rstEquip = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        '
        If rstEquip.EOF = False Then
            '
        Else
            ' If the device id has no Equipamento row in gdbConst, a warning is shown and the
            ' routine stops. The _Print and _AlarmeReport tables already rebuilt above stay as
            ' they are.
            rstEquip.Close()
            MsgBox(GetStrings(544 + gintLanguage), MsgBoxStyle.Critical)
            Exit Sub
        End If
        '
        rstEquipTrab = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' Trab holds a single Equipamento row for the report. The first row is edited if one
        ' exists; otherwise a row is added. Only Descricao is written.
        If rstEquipTrab.EOF = False Then
            '
            rstEquipTrab.Edit()
        Else
            '
            Call rstEquipTrab.AddNew()
            '
        End If
        '
        rstEquipTrab.Fields.Item("Descricao").Value = rstEquip.Fields.Item("Descricao" & strLang).Value
        '
        rstEquipTrab.Update()
        '
        rstEquipTrab.Close()
        ' Both recordsets are closed only on this path; the early exit above has already closed
        ' rstEquip itself.
        rstEquip.Close()
        '
    End Sub

    ''' <summary>
    ''' Builds the same _Print, _AlarmeReport and Equipamento report data as
    ''' Mod_Sub_PreparaWUI211Report, with two differences. First, instead of writing the global
    ''' arrays back, it saves the channel shown in an open frmWUC711AlarmeConfig when that form's
    ''' channel panel is visible. Second, its _Print rows carry no retransmission or relay columns.
    ''' </summary>
    Public Sub Mod_Sub_PreparaWUC711Report()

        Dim rstConfig As DAO.Recordset
        Dim i As Integer
        Dim intId As Integer = 0
        Dim strNameEquip As String = ""
        '
        Call Sub_GetIDandNomeEqui(intId, strNameEquip)
        '
        If MGE_CheckIsFormOpened("frmWUC711AlarmeConfig") Then
            '
            Dim intCanal As Integer
            '
            intCanal = frmWUC711AlarmeConfig.fintCanal
            ' Saving the visible channel first pushes on-screen values into _Config, so the rows
            ' read below include them.
            If frmWUC711AlarmeConfig.panelConfigCanal.Visible Then
                '
                Dim blnRet As Boolean = frmWUC711AlarmeConfig.FunBlnSalvarBDDadosCanal(intCanal)
                '
            End If
        End If
        '
        rstConfig = gdbTrab.OpenRecordset(strNameEquip & "_Config", DAO.RecordsetTypeEnum.dbOpenDynaset)
        '
        If Mod_FunBool_TabelaExiste(gdbTrab, strNameEquip & "_Print") Then
            '
            Call ModSub_DeletaTabela(gdbTrab, strNameEquip & "_Print")
            '
        End If
        '
        Call ModSub_CopiaTabela(strNameEquip & "_Print", gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNameEquip & "_Print")
        '
        If rstConfig.EOF = False Then
            Dim rstPrint As DAO.Recordset
            While rstConfig.EOF = False
                ' rstPrint is declared once outside the loop, but it is still reopened and closed
                ' for every channel row.
                rstPrint = gdbTrab.OpenRecordset(strNameEquip & "_Print", DAO.RecordsetTypeEnum.dbOpenDynaset)
                rstPrint.AddNew()
                rstPrint.Fields("IndexCanal").Value = rstConfig.Fields("IndexCanal").Value
                rstPrint.Fields("TipoSensor").Value = Mod_FunStrGetNameOfSensor(rstConfig.Fields("TipoSensor").Value)
                rstPrint.Fields("Offset").Value = rstConfig.Fields("Offset").Value
                rstPrint.Fields("PDecimal").Value = Mod_FunstrGetCasaDecimal(rstConfig.Fields("PDecimal").Value)
                '
                '
                If ((rstConfig.Fields("Ind_Min").Value And 32768) = 32768) Then
                    '
                    rstPrint.Fields("Ind_Min").Value = (-1 * (65536 - rstConfig.Fields("Ind_Min").Value))
                Else
                    ' The same 16-bit sign handling as in the WUI211 report applies; for example,
                    ' 65535 becomes -1 * (65536 - 65535) = -1.
                    rstPrint.Fields("Ind_Min").Value = rstConfig.Fields("Ind_Min").Value
                End If
                '
                If ((rstConfig.Fields("Ind_Max").Value And 32768) = 32768) Then
                    '
                    rstPrint.Fields("Ind_Max").Value = (-1 * (65536 - rstConfig.Fields("Ind_Max").Value))
                Else
                    rstPrint.Fields("Ind_Max").Value = rstConfig.Fields("Ind_Max").Value
                End If
                '
                If rstConfig.Fields("Alarme_1").Value = 0 Then
                    '
                    rstPrint.Fields("Alarme_1").Value = GetStrings(89 + gintLanguage)
                ElseIf rstConfig.Fields("Alarme_1").Value = 1 Then
                    '
                    rstPrint.Fields("Alarme_1").Value = GetStrings(90 + gintLanguage)
                Else
                    '
                    rstPrint.Fields("Alarme_1").Value = GetStrings(91 + gintLanguage)
                End If
                '
                If rstConfig.Fields("Alarme_2").Value = 0 Then
                    '
                    rstPrint.Fields("Alarme_2").Value = GetStrings(89 + gintLanguage)
                ElseIf rstConfig.Fields("Alarme_2").Value = 1 Then
                    '
                    rstPrint.Fields("Alarme_2").Value = GetStrings(90 + gintLanguage)
                Else
                    '
                    rstPrint.Fields("Alarme_2").Value = GetStrings(91 + gintLanguage)
                End If
                '
                rstPrint.Update()
                ' Update must come before Close, or the appended row is lost.
                rstPrint.Close()
                '
                rstConfig.MoveNext()
                '
            End While
        End If
        rstConfig.Close()

        '
        'Preparando a table AlarmeReport
        Dim rstAlarm As DAO.Recordset
        Dim rstAlarmeReport As DAO.Recordset
        '
        rstAlarm = gdbTrab.OpenRecordset(strNameEquip & "_Alarm", DAO.RecordsetTypeEnum.dbOpenDynaset)
        '
        'Limpando a tabela de relatório
        gdbTrab.Execute("DELETE * FROM [" & strNameEquip & "_AlarmeReport];")
        '
        If rstAlarm.EOF = False Then
            ' The table was emptied just above, so the report ends with one row per _Alarm row.
            While rstAlarm.EOF = False
                '
                rstAlarmeReport = gdbTrab.OpenRecordset(strNameEquip & "_AlarmeReport", DAO.RecordsetTypeEnum.dbOpenDynaset)
                '
                rstAlarmeReport.AddNew()
                '
                rstAlarmeReport.Fields("IndexCanal").Value = rstAlarm.Fields("IndexCanal").Value
                '
                rstAlarmeReport.Fields("Alarme").Value = rstAlarm.Fields("Alarme").Value
                '
                rstAlarmeReport.Fields("Histerese").Value = rstAlarm.Fields("Histerese").Value
                '
                rstAlarmeReport.Fields("Cond_Alarme").Value = Mod_FunstrGetAlarme(rstAlarm.Fields("Cond_Alarme").Value)
                '
                rstAlarmeReport.Fields("Espera").Value = rstAlarm.Fields("Espera").Value
                '
                rstAlarmeReport.Fields("SetPoint").Value = rstAlarm.Fields("SetPoint").Value
                '
                rstAlarmeReport.Update()
                rstAlarmeReport.Close()
                '
                rstAlarm.MoveNext()
            End While
        End If
        '
        rstAlarm.Close()
        '
        'Gravando as informações na tabela Equipamento
        Dim strSQL As String
        Dim rstEquip As DAO.Recordset
        Dim rstEquipTrab As DAO.Recordset
        Dim strLang As String
        '
        strSQL = String.Empty
        ' The language suffix chooses which Descricao column of gdbConst is copied.
        strLang = GetStrings(392 + gintLanguage)
        '
        'Equipamento
        strSQL = "SELECT * FROM Equipamento WHERE Id = " & intId & " ;"
        '
        rstEquip = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        '
        If rstEquip.EOF = False Then
            '
        Else
            rstEquip.Close()
            MsgBox(GetStrings(544 + gintLanguage), MsgBoxStyle.Critical)
            Exit Sub
        End If
        '
        rstEquipTrab = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' The first row is edited if present, otherwise a new one is added, so Trab keeps a single
        ' description row.
        If rstEquipTrab.EOF = False Then
            '
            rstEquipTrab.Edit()
        Else
            '
            rstEquipTrab.AddNew()
            '
        End If
        '
        rstEquipTrab.Fields.Item("Descricao").Value = rstEquip.Fields.Item("Descricao" & strLang).Value
        '
        rstEquipTrab.Update()
        '
        rstEquipTrab.Close()
        rstEquip.Close()
        '
    End Sub

    ''' <summary>
    ''' Copies the language-specific description of each register from the device's _Modbus table in
    ''' gdbConst into the table of the same name in gdbTrab, matching rows by Offset. Both databases
    ''' must hold that table. Only the first Trab row with a given Offset is edited.
    ''' </summary>
    Public Sub Mdb_UpdateFieldDescription()
        Dim rstModbus As DAO.Recordset
        Dim rstTrab As DAO.Recordset
        Dim strSQL As String
        Dim strLang As String
        Dim intID As Integer
        Dim strNameEquip As String
        '
        strSQL = String.Empty
        strLang = GetStrings(392 + gintLanguage)
        intID = 0
        strNameEquip = ""
        '
        Call Sub_GetIDandNomeEqui(intID, strNameEquip)
        '
        strSQL = "SELECT * From [" & strNameEquip & "_Modbus] ;"
        '
        rstModbus = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' An empty gdbConst table skips the loop and closes the recordset.
        If rstModbus.EOF = False Then
            While rstModbus.EOF = False
                '
                strSQL = "SELECT * From [" & strNameEquip & "_Modbus] WHERE Offset = " & rstModbus.Fields("Offset").Value & " ;"
                '
                rstTrab = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                ' If Trab lacks an Offset that gdbConst has, the loop stops with a message. Rows
                ' handled before that point keep their new descriptions, and later rows are not
                ' updated.
                If rstTrab.EOF = False Then
                    rstTrab.Edit()
                    rstTrab.Fields("Descricao").Value = rstModbus.Fields("Descricao" & strLang).Value
                Else
                    rstTrab.Close()
                    MsgBox(GetStrings(233 + gintLanguage), MsgBoxStyle.Critical)
                    ' Exit While skips Update and MoveNext; rstModbus is still closed after the
                    ' loop.
                    Exit While
                End If
                rstTrab.Update()
                rstTrab.Close()
                rstModbus.MoveNext()
            End While
        End If
        rstModbus.Close()
        '
    End Sub

    ''' <summary>
    ''' Writes a compacted copy of pstrFileName to pstrBackupFileName. On any error it shows a
    ''' message, clears the wait cursor and returns normally, so callers cannot see that the backup
    ''' failed.
    ''' </summary>
    Public Sub MdbSub_GenerateBackUpDB(ByVal pstrFileName As String, ByVal pstrBackupFileName As String)

        Dim strResult As String = ""
        Dim strFileBackup As String = ""

        On Error GoTo Local_Error

        'verifica se já existe arquivo de backup com o nome. se existir, apaga antes de gerar
        strFileBackup = pstrBackupFileName

        ' Dir returns a non-empty name only when the backup path already exists. That file is
        ' deleted first because CompactDatabase will not write over an existing destination.
        strResult = Dir(strFileBackup)
        If Len(strResult) <> 0 Then
            Kill(strFileBackup)
        End If

        ' CompactDatabase reads the source and writes a new compacted file; the source file itself
        ' is left as it was.
        DAODBEngine_definst.CompactDatabase(pstrFileName, strFileBackup)
        Exit Sub

Local_Error:

        MsgBox(GetStrings(386 + gintLanguage), MsgBoxStyle.Critical)
        ' Resets Application.UseWaitCursor so the error path does not leave the busy cursor
        ' showing.
        Windows.Forms.Application.UseWaitCursor = False
        Exit Sub
    End Sub


    'function teste de copia de estrutura de table
    Public Function Mod_CopiaEstruturaTabela(ByRef pdbFrom_db As DAO.Database, ByRef pdbTo_db As DAO.Database, ByVal pstrFromTableName As String, ByVal pstrToTableName As String, ByVal pblnCreate_Idx As Boolean) As Boolean

        ' Recreates the structure of pstrFromTableName as pstrToTableName in pdbTo_db. Each field
        ' keeps its name, type, size and attributes. When pblnCreate_Idx is True, each index keeps
        ' its name, fields, unique flag and primary flag. No rows are copied. An existing target
        ' table is dropped first. A missing source table, or any error, returns False.
        Dim rsTemp As DAO.Recordset, mconObj As DAO.Connection
        Dim intCount As Integer, varFieldValue As Object, tddTo_tdx As DAO.TableDef, fldTo_fld As DAO.Field, idxTo_idx As DAO.Index
        Dim idxCurr_idx As DAO.Index, tddCurr_tdx As DAO.TableDef, fldCurr_fld As DAO.Field
        Dim intDel_idx As Integer, strDel_idx As String, strAux As String, strAuxiliar As String
        Dim strFixedText As String

        strAux = ""
        strAuxiliar = ""
        strFixedText = GetStrings(386 + gintLanguage)

        On Error GoTo Local_Error

        '
        pdbFrom_db.TableDefs.Refresh()
        ' Both collections are refreshed so the existence checks and the TableDefs.Item lookup see
        ' current tables.
        pdbTo_db.TableDefs.Refresh()
        '
        strAux = CStr(20)

        '
        'Checa se o database de origem tem a tabela passada.
        'somente se a tabela exissitr no banco de dados de origem realizará a "conversão"
        If Mod_FunBool_TabelaExiste(pdbFrom_db, pstrFromTableName) Then
            strAux = CStr(210)
            '
            If Mod_FunBool_TabelaExiste(pdbTo_db, pstrToTableName) Then
                '
                strAux = CStr(220)
                Call ModSub_DeletaTabela(pdbTo_db, pstrToTableName)
            End If
            '
        Else
            '
            strAux = CStr(230)
            ' A missing source table jumps straight to the error exit and returns False without
            ' touching the target.
            GoTo Local_Error
        End If
        '
        strAux = CStr(30)
        '
        'cria nova table com uma descricao gerada
        tddTo_tdx = New DAO.TableDef()
        tddTo_tdx.Name = pstrToTableName
        ' The new TableDef is built in memory from the source definition; nothing reaches pdbTo_db
        ' until the Append at the end.
        tddCurr_tdx = pdbFrom_db.TableDefs.Item(pstrFromTableName)

        '
        'cria campos que compoe a table
        strAux = CStr(40)
        '
        For Each fldCurr_fld In tddCurr_tdx.Fields
            '
            fldTo_fld = New DAO.Field()
            fldTo_fld.Name = fldCurr_fld.Name
            fldTo_fld.Type = fldCurr_fld.Type
            fldTo_fld.Size = fldCurr_fld.Size
            ' Attributes carries per-field flags such as auto-increment and fixed or variable
            ' length, so counter fields stay counters in the copy.
            fldTo_fld.Attributes = fldCurr_fld.Attributes
            tddTo_tdx.Fields.Append(fldTo_fld)
        Next
        '
        'cria os índices presentes no database ativo nova tabela
        If pblnCreate_Idx Then
            '
            For Each idxCurr_idx In tddCurr_tdx.Indexes
                idxTo_idx = New DAO.Index()
                idxTo_idx.Name = idxCurr_idx.Name
                idxTo_idx.Fields = idxCurr_idx.Fields
                idxTo_idx.Unique = idxCurr_idx.Unique
                idxTo_idx.Primary = idxCurr_idx.Primary
                tddTo_tdx.Indexes.Append(idxTo_idx)
            Next
        End If
        '
        strAux = CStr(60)
        ' The target receives the table only here. An error while the fields or indexes were being
        ' built therefore leaves the target without the table, because any old copy was already
        ' dropped.
        pdbTo_db.TableDefs.Append(tddTo_tdx)
        Return True

Local_Error:
        ' Both an explicit jump and a runtime error land here, reset the wait cursor, and return
        ' False.
        Windows.Forms.Application.UseWaitCursor = False
        Return False
    End Function

    ''' <summary>
    ''' Drops a column with Jet DDL. The table and field names are not bracketed, so they must be
    ''' plain identifiers without spaces.
    ''' </summary>
    Public Sub ModSub_DeletaCampo(ByVal pdbDatabase As DAO.Database, ByVal pstrTableName As String, ByVal pstrFieldName As String)

        pdbDatabase.Execute("ALTER TABLE " & pstrTableName & " DROP COLUMN " & pstrFieldName & ";")

    End Sub

    ''' <summary>
    ''' Opens the table as a recordset and compares each field name with pstrFieldName, ignoring
    ''' case under Option Compare Text. It returns False when no field matches. The table must
    ''' exist, or OpenRecordset raises an error.
    ''' </summary>
    Public Function MOD_FunBool_CampoExistente(ByRef pdbDatabase As DAO.Database, ByVal pstrTableName As String, ByVal pstrFieldName As String) As Boolean

        Dim rsTab As DAO.Recordset
        Dim i As Integer

        rsTab = pdbDatabase.OpenRecordset(pstrTableName)
        MOD_FunBool_CampoExistente = False

        For i = 0 To rsTab.Fields.Count - 1
            ' Fields are indexed from 0 to Count - 1, so every column is checked once before the
            ' result stays False.
            If rsTab.Fields(i).Name = pstrFieldName Then
                MOD_FunBool_CampoExistente = True
                Exit For
            End If
        Next
        rsTab.Close()
    End Function

    ''' <summary>
    ''' Scans every row of the table. It returns True at the first row whose Mnemonico equals one of
    ''' the listed register mnemonics and whose Escrita equals pintValorChecado; otherwise it
    ''' returns False. Under Option Strict Off, the stored Escrita value is compared with the
    ''' Boolean argument after conversion.
    ''' </summary>
    Public Function MOD_PrecisaAlterarValor(ByRef pdbDatabase As DAO.Database, ByVal pstrTableName As String, ByVal pstrFieldName As String, ByVal pstrRegDA1 As String, ByVal pstrRegDA2 As String, ByVal pstrRegMXS As String, ByVal pstrRegDA3 As String, ByVal pstrRegDA4 As String, ByVal pstrRegFILD As String, ByVal pstrRegERRD As String, ByVal pintValorChecado As Boolean) As Boolean

        Dim rsTab As DAO.Recordset
        Dim i As Integer

        rsTab = pdbDatabase.OpenRecordset(pstrTableName)
        MOD_PrecisaAlterarValor = False

        ' MoveFirst runs only on a non-empty recordset, because it raises an error when there are
        ' no rows.
        If rsTab.EOF = False Then rsTab.MoveFirst()

        If rsTab.EOF = False Then

            While rsTab.EOF = False

                If rsTab.Fields.Item("Mnemonico").Value = pstrRegDA1 Or _
                rsTab.Fields.Item("Mnemonico").Value = pstrRegDA2 Or _
                rsTab.Fields.Item("Mnemonico").Value = pstrRegDA2 Or _
                rsTab.Fields.Item("Mnemonico").Value = pstrRegMXS Or _
                rsTab.Fields.Item("Mnemonico").Value = pstrRegDA3 Or _
                rsTab.Fields.Item("Mnemonico").Value = pstrRegDA4 Or _
                rsTab.Fields.Item("Mnemonico").Value = pstrRegFILD Or _
                rsTab.Fields.Item("Mnemonico").Value = pstrRegERRD Then

                    ' A listed mnemonic whose Escrita differs does not end the scan; later rows
                    ' are still checked.
                    If rsTab.Fields.Item("Escrita").Value = pintValorChecado Then

                        MOD_PrecisaAlterarValor = True
                        Exit While
                    End If
                End If

                rsTab.MoveNext()

            End While

        End If

        rsTab.Close()

    End Function

    ''' <summary>
    ''' Returns True when any row's Mnemonico equals pstrFieldValue, and False when the table is
    ''' empty or no row matches. With no As clause, the result is an Object that holds a Boolean.
    ''' </summary>
    Public Function MOD_PrecisaAlterarValorCampo(ByRef pdbDatabase As DAO.Database, ByVal pstrTableName As String, ByVal pstrFieldName As String, ByVal pstrFieldValue As String)

        Dim rsTab As DAO.Recordset
        Dim i As Integer

        rsTab = pdbDatabase.OpenRecordset(pstrTableName)
        MOD_PrecisaAlterarValorCampo = False

        If rsTab.EOF = False Then rsTab.MoveFirst()

        If rsTab.EOF = False Then

            While rsTab.EOF = False


                If rsTab.Fields.Item("Mnemonico").Value = pstrFieldValue Then

                    MOD_PrecisaAlterarValorCampo = True

                    Exit While

                End If

                rsTab.MoveNext()

            End While

        End If

        rsTab.Close()

    End Function

    ''' <summary>
    ''' Finds the first row whose Mnemonico equals pstrFieldValue and returns True only if that
    ''' row's Valor equals pintValue. The scan stops at that first match either way. For example,
    ''' rows (X, 3) then (X, 5) with pintValue 5 return False.
    ''' </summary>
    Public Function MOD_PrecisaAlterarValorCampo(ByRef pdbDatabase As DAO.Database, ByVal pstrTableName As String, ByVal pstrFieldName As String, ByVal pstrFieldValue As String, ByVal pintValue As Integer)

        Dim rsTab As DAO.Recordset
        Dim i As Integer

        rsTab = pdbDatabase.OpenRecordset(pstrTableName)
        MOD_PrecisaAlterarValorCampo = False

        If rsTab.EOF = False Then rsTab.MoveFirst()

        If rsTab.EOF = False Then

            While rsTab.EOF = False


                If rsTab.Fields.Item("Mnemonico").Value = pstrFieldValue Then

                    ' Under Option Strict Off, Valor is converted before it is compared with the
                    ' Integer argument.
                    If rsTab.Fields.Item("Valor").Value = pintValue Then

                        MOD_PrecisaAlterarValorCampo = True

                    End If

                    ' Stopping here ends the search whether or not Valor matched.
                    Exit While

                End If

                rsTab.MoveNext()

            End While

        End If

        rsTab.Close()

    End Function

    ''' <summary>
    ''' Performs the same test as the four-argument MOD_PrecisaAlterarValorCampo: True as soon as
    ''' any row's Mnemonico equals pstrFieldValue.
    ''' </summary>
    Public Function MOD_NeedToUpdateAllConfigTable(ByRef pdbDatabase As DAO.Database, ByVal pstrTableName As String, ByVal pstrFieldName As String, ByVal pstrFieldValue As String)

        Dim rsTab As DAO.Recordset
        Dim i As Integer

        rsTab = pdbDatabase.OpenRecordset(pstrTableName)
        MOD_NeedToUpdateAllConfigTable = False

        If rsTab.EOF = False Then rsTab.MoveFirst()

        If rsTab.EOF = False Then

            While rsTab.EOF = False


                If rsTab.Fields.Item("Mnemonico").Value = pstrFieldValue Then

                    MOD_NeedToUpdateAllConfigTable = True

                    Exit While

                End If

                rsTab.MoveNext()

            End While

        End If

        rsTab.Close()

    End Function

    'cria arquivo de backup
    'pstrPath o caminho do arquivo de backup deve acompanhar a barra no final
    'ex c:\trab\Com711.B01
    Public Function MDO_FunStr_GeraBackUpFile(ByVal pstrPath As String, ByVal pstrFileName As String) As String

        ' Picks the next free backup name, pstrFileName.B01 to .B20, in pstrPath and returns the
        ' full path; it does not write the backup itself. When all twenty names exist, it deletes
        ' .B01, shifts .B02 to .B20 down one number each, and returns .B20, so the newest backup
        ' always has the highest number. For example, with .B01 to .B03 present, no .B04 is found
        ' and the result is pstrPath & name & ".B04".
        Dim strResult As String
        Dim intCount As Integer
        Dim strFromFile As String
        Dim strToFile As String
        Dim intX As Integer
        Dim strBackupName As String
        Dim intMax_BackupNum As Integer

        ' This cap sets both the search limit and the rotation range. Format with "00" pads to two
        ' digits, so 7 becomes "07".
        intMax_BackupNum = 20
        intX = 0

        Do
            intX = intX + 1
            'monta string para teste de arquivo
            strBackupName = pstrFileName & ".B" & Format(intX, "00")
            ' The loop continues while the candidate exists and the cap is not yet reached. It
            ' ends at the first missing number, or at 20 in any case.
            strResult = Dir(pstrPath & strBackupName)

        Loop While StrComp(strResult, strBackupName, CompareMethod.Text) = 0 And intX < intMax_BackupNum  'vai 20

        'total de arquivos de backup gerados ultrapassaram a capacidade enchendo o diretório. começa a apagar o primeiro arquivo e varrer o resto deixando o último livre para ser usado

        If StrComp(strResult, strBackupName, CompareMethod.Text) = 0 And intX = intMax_BackupNum Then

            'destroi o arquivo mais antigo  e faz a varredura destruído
            strBackupName = pstrFileName & ".B01"
            strToFile = pstrPath & strBackupName
            strResult = Dir(strToFile)
            ' Dir guards the Kill, which raises an error if the file is missing.
            If Len(strResult) > 0 Then
                Kill(strToFile)
            End If

            'varre
            If intMax_BackupNum > 1 Then
                For intCount = 2 To intMax_BackupNum
                    strToFile = pstrPath & pstrFileName & ".B" & Format(intCount - 1, "00")
                    strFromFile = pstrPath & pstrFileName & ".B" & Format(intCount, "00")
                    ' Rename fails if the target name exists, which is why .B01 is removed before
                    ' the shift. Each step frees the name the next step needs; for example, .B02
                    ' to .B01 frees .B02 for .B03.
                    Rename(strFromFile, strToFile)
                Next

                ' After the shift, .B20 is free and becomes the returned name.
                strBackupName = pstrFileName & ".B" & Format(intMax_BackupNum, "00")
            End If

        End If

        'retorna  o caminho completo + nome do arquivo de backup a ser utilizado em função
        MDO_FunStr_GeraBackUpFile = pstrPath & strBackupName

    End Function

    'retorna o numero decimal do parametro de um canal
    'Estrutura de Input:
    'pintCanal      ->  numero inteiro refere-se ao canal a ser consuletado
    'Estrutrura de retorno:
    'valor inteiro que retorna o numero de casas decimais do canal
    '-1             -> erro...
    Public Function Mod_FunIntCanalDecimalCasas(ByVal pintCanal As Integer) As Integer

        ' Returns the stored PDecimal code for a channel from the open device's _Config table in
        ' Trab. A missing channel gives -1, and an error shows its message and also gives -1.
        Dim rstResult As DAO.Recordset
        Dim strSQL As String
        Dim Local_Err As String
        Dim intIdEquip As Integer = 0
        Dim strNomeEquip As String = ""

        Local_Err = GetStrings(386 + gintLanguage)
        strSQL = ""

        On Error GoTo Local_Error

        Call Sub_GetIDandNomeEqui(intIdEquip, strNomeEquip)
        ' The channel number is embedded as a bare number, so IndexCanal must be numeric in
        ' _Config. Only the first matching row is read.
        strSQL = "SELECT * FROM [" & strNomeEquip & "_Config] WHERE IndexCanal = " & CStr(pintCanal) & ";"
        rstResult = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' An empty result means the channel has no row, which the caller sees as -1.
        If rstResult.EOF = False Then
            Mod_FunIntCanalDecimalCasas = rstResult.Fields.Item("PDecimal").Value
        Else
            Mod_FunIntCanalDecimalCasas = -1
        End If
        rstResult.Close()
        Exit Function


Local_Error:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Mod_FunIntCanalDecimalCasas = -1

    End Function

    ''' <summary>
    ''' Turns an alarm-condition code into its text from CAlarme in gdbConst, reading the column
    ''' CondAlarme plus the suffix from GetStrings(392 + gintLanguage). An unknown code gives an
    ''' empty string. Both report builders use this to fill Cond_Alarme.
    ''' </summary>
    Public Function Mod_FunstrGetAlarme(ByVal pintIndex As Integer) As String

        Dim rstAlarme As DAO.Recordset
        Dim strSQL As String
        Dim gstrNomeTabela As String

        strSQL = ""

        gstrNomeTabela = GetStrings(392 + gintLanguage)
        strSQL = "SELECT * FROM [CAlarme] WHERE Index = " & pintIndex & "  "
        rstAlarme = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If rstAlarme.EOF = False Then
            ' The column name is assembled at run time, so CAlarme must have one CondAlarme column
            ' per suffix that GetStrings can return.
            Mod_FunstrGetAlarme = rstAlarme.Fields.Item("CondAlarme" & gstrNomeTabela).Value
        Else
            Mod_FunstrGetAlarme = ""
        End If
        rstAlarme.Close()
    End Function


    ''' <summary>
    ''' Turns a decimal-point code into its Formato text from Ponto_Decimal in gdbConst. An unknown
    ''' code gives an empty string.
    ''' </summary>
    Public Function Mod_FunstrGetCasaDecimal(ByVal pintCasaDecimal As Integer) As String

        Dim rstCasaD As DAO.Recordset
        Dim strSQL As String

        strSQL = ""

        strSQL = "SELECT * FROM [Ponto_Decimal] WHERE Index = " & pintCasaDecimal & "  "
        rstCasaD = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If rstCasaD.EOF = False Then
            Mod_FunstrGetCasaDecimal = rstCasaD.Fields.Item("Formato").Value
        Else
            Mod_FunstrGetCasaDecimal = ""
        End If
        rstCasaD.Close()

    End Function

    ''' <summary>
    ''' Turns a sensor code into the sensor name from the first matching Equip_Detail row, reading
    ''' the column NomeSensor plus the language suffix. An unknown code gives an empty string.
    ''' </summary>
    Public Function Mod_FunStrGetNameOfSensor(ByVal pintTypeOf As Integer) As String

        Dim rstSensor As DAO.Recordset
        Dim strSQL As String
        Dim gstrNomeTabela As String

        strSQL = ""

        gstrNomeTabela = GetStrings(392 + gintLanguage)

        strSQL = "SELECT * FROM [Equip_Detail] WHERE TipoSensor = " & pintTypeOf & "  "
        rstSensor = gdbConst.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If rstSensor.EOF = False Then
            Mod_FunStrGetNameOfSensor = rstSensor.Fields.Item("NomeSensor" & gstrNomeTabela).Value
        Else
            Mod_FunStrGetNameOfSensor = ""
        End If
        rstSensor.Close()

    End Function

    'This function is used when call saving on alarm file....
    Public Sub Mod_Sub_AtualizaDataBaseConfig()
        ' Writes the global arrays back into the device's tables in gdbTrab. Each _Config row
        ' takes its values from gStrParamCanal(IndexCanal), and each _Alarm row from
        ' gStrParamAlarm(IndexCanal, Alarme). This is the reverse of
        ' Mod_Sub_AtualizarArrayConfigAlarm. An IndexCanal or Alarme outside the arrays' current
        ' bounds raises an IndexOutOfRangeException partway through the rows.
        Dim rstConfig As DAO.Recordset
        Dim rstAlarm As DAO.Recordset
        Dim intId As Integer = 0
        Dim strNomeEquip As String = ""


        'First update all informations on Config table acording TypeOf
        'Which firmware we are working.
        Call Sub_GetIDandNomeEqui(intId, strNomeEquip)

        rstConfig = gdbTrab.OpenRecordset(strNomeEquip & "_Config", DAO.RecordsetTypeEnum.dbOpenDynaset)
        If rstConfig.EOF = False Then
            While rstConfig.EOF = False

                rstConfig.Edit()
                ' IndexCanal is used directly as the array index; for example, channel 3 reads
                ' gStrParamCanal(3). Every column in this row is overwritten, so values held only
                ' in the table are replaced.
                rstConfig.Fields.Item("TipoSensor").Value = gStrParamCanal(rstConfig.Fields.Item("IndexCanal").Value).TipoSensor
                rstConfig.Fields.Item("Offset").Value = gStrParamCanal(rstConfig.Fields.Item("IndexCanal").Value).Offset
                rstConfig.Fields.Item("PDecimal").Value = gStrParamCanal(rstConfig.Fields.Item("IndexCanal").Value).PDecimal
                rstConfig.Fields.Item("Ind_Min").Value = gStrParamCanal(rstConfig.Fields.Item("IndexCanal").Value).IndicMin
                rstConfig.Fields.Item("Ind_Max").Value = gStrParamCanal(rstConfig.Fields.Item("IndexCanal").Value).IndicMax
                rstConfig.Fields.Item("Alarme_1").Value = gStrParamCanal(rstConfig.Fields.Item("IndexCanal").Value).Alarme_1
                rstConfig.Fields.Item("Alarme_2").Value = gStrParamCanal(rstConfig.Fields.Item("IndexCanal").Value).Alarme_2
                rstConfig.Fields.Item("Tipo_Retrans_PV").Value = gStrParamCanal(rstConfig.Fields.Item("IndexCanal").Value).Tipo_Retrans_PV
                rstConfig.Fields.Item("Tipo_Retrans_LHigh").Value = gStrParamCanal(rstConfig.Fields.Item("IndexCanal").Value).Tipo_Retrans_LHigh
                rstConfig.Fields.Item("Tipo_Retrans_LLow").Value = gStrParamCanal(rstConfig.Fields.Item("IndexCanal").Value).Tipo_Retrans_LLow
                rstConfig.Fields.Item("Retrans_AutoOuLocal").Value = gStrParamCanal(rstConfig.Fields.Item("IndexCanal").Value).Retrans_AutoOuLocal
                rstConfig.Fields.Item("Config_Modo_Reles").Value = gStrParamCanal(rstConfig.Fields.Item("IndexCanal").Value).Modo_Rele
                rstConfig.Fields.Item("Tempo_Varredura").Value = gStrParamCanal(rstConfig.Fields.Item("IndexCanal").Value).Tempo_Varredura
                rstConfig.Fields.Item("Canal_Inicial").Value = gStrParamCanal(rstConfig.Fields.Item("IndexCanal").Value).Canal_Inicial
                '
                rstConfig.Update()
                rstConfig.MoveNext()
            End While
        End If
        rstConfig.Close()


        rstAlarm = gdbTrab.OpenRecordset(strNomeEquip & "_Alarm", DAO.RecordsetTypeEnum.dbOpenDynaset)
        If rstAlarm.EOF = False Then
            While rstAlarm.EOF = False

                rstAlarm.Edit()
                ' Alarme is the second index. With arrays sized (n, 2), the alarm numbers in the
                ' table must fall between 0 and 2.
                rstAlarm.Fields.Item("Histerese").Value = gStrParamAlarm(rstAlarm.Fields.Item("IndexCanal").Value, rstAlarm.Fields.Item("Alarme").Value).Histerese
                rstAlarm.Fields.Item("Cond_Alarme").Value = gStrParamAlarm(rstAlarm.Fields.Item("IndexCanal").Value, rstAlarm.Fields.Item("Alarme").Value).CondAlarme
                rstAlarm.Fields.Item("Espera").Value = gStrParamAlarm(rstAlarm.Fields.Item("IndexCanal").Value, rstAlarm.Fields.Item("Alarme").Value).Espera
                rstAlarm.Fields.Item("SetPoint").Value = gStrParamAlarm(rstAlarm.Fields.Item("IndexCanal").Value, rstAlarm.Fields.Item("Alarme").Value).SetPoint
                rstAlarm.Update()
                rstAlarm.MoveNext()
            End While
        End If
        rstAlarm.Close()

        ' The change indicator on frmMain is set only when a file has been opened or saved, and is
        ' left alone while both flags are off.
        If gobjFileStatus.FileOpened Or gobjFileStatus.FileSaved Then
            frmMain.Sub_IndicarMudanca(True)
        End If

    End Sub

    ''' <summary>
    ''' Resizes gStrParamCanal and gStrParamAlarm for the current device. When gintFlagControl is 1,
    ''' it also fills them from _Config and _Alarm in gdbTrab.
    ''' </summary>
    Public Sub Mod_Sub_AtualizarArrayConfigAlarm()
        Dim rstConfig As DAO.Recordset
        Dim rstAlarm As DAO.Recordset
        Dim intId As Integer = 0
        Dim strNomeEquip As String = ""
        Dim intCount As Integer

        'First update all informations on Config table acording TypeOf
        'Which firmware we are working.
        Call Sub_GetIDandNomeEqui(intId, strNomeEquip)

        ' ReDim without Preserve clears the arrays. Device ids 1 and 6 get channels 0 to 10 and
        ' alarms (0 to 10, 0 to 2). Ids 2 and 5 get channels 0 to 16 and alarms (0 to 16, 0 to 2).
        ' Any other id keeps the arrays exactly as they were, contents included.
        Select Case intId
            Case 1, 6
                ReDim gStrParamCanal(10)
                ReDim gStrParamAlarm(10, 2)

            Case 2
                ReDim gStrParamCanal(16)
                ReDim gStrParamAlarm(16, 2)

            Case 5
                ReDim gStrParamCanal(16)
                ReDim gStrParamAlarm(16, 2)

        End Select


        ' With any other flag value, the tables are not read, and the arrays stay as left by the
        ' Select above.
        If gintFlagControl = 1 Then

            rstConfig = gdbTrab.OpenRecordset(strNomeEquip & "_Config", DAO.RecordsetTypeEnum.dbOpenDynaset)
            If rstConfig.EOF = False Then
                While rstConfig.EOF = False

                    ' DoEvents lets the form repaint and handle input between rows, so event
                    ' handlers can run while the arrays are only partly filled.
                    System.Windows.Forms.Application.DoEvents()
                    ' Each column is copied only when it is not DBNull. A null leaves that
                    ' element's previous value, which is the type's default right after the ReDim,
                    ' instead of failing the assignment.
                    If Not IsDBNull(rstConfig.Fields.Item("TipoSensor").Value) Then
                        gStrParamCanal(rstConfig.Fields.Item("IndexCanal").Value).TipoSensor = rstConfig.Fields.Item("TipoSensor").Value
                    End If
                    If Not IsDBNull(rstConfig.Fields.Item("Offset").Value) Then
                        gStrParamCanal(rstConfig.Fields.Item("IndexCanal").Value).Offset = rstConfig.Fields.Item("Offset").Value
                    End If
                    If Not IsDBNull(rstConfig.Fields.Item("PDecimal").Value) Then
                        gStrParamCanal(rstConfig.Fields.Item("IndexCanal").Value).PDecimal = rstConfig.Fields.Item("PDecimal").Value
                    End If
                    If Not IsDBNull(rstConfig.Fields.Item("Ind_Min").Value) Then
                        gStrParamCanal(rstConfig.Fields.Item("IndexCanal").Value).IndicMin = rstConfig.Fields.Item("Ind_Min").Value
                    End If
                    If Not IsDBNull(rstConfig.Fields.Item("Ind_Max").Value) Then
                        gStrParamCanal(rstConfig.Fields.Item("IndexCanal").Value).IndicMax = rstConfig.Fields.Item("Ind_Max").Value
                    End If
                    If Not IsDBNull(rstConfig.Fields.Item("Alarme_1").Value) Then
                        gStrParamCanal(rstConfig.Fields.Item("IndexCanal").Value).Alarme_1 = rstConfig.Fields.Item("Alarme_1").Value
                    End If
                    If Not IsDBNull(rstConfig.Fields.Item("Alarme_2").Value) Then
                        gStrParamCanal(rstConfig.Fields.Item("IndexCanal").Value).Alarme_2 = rstConfig.Fields.Item("Alarme_2").Value
                    End If
                    If Not IsDBNull(rstConfig.Fields.Item("Tipo_Retrans_PV").Value) Then
                        gStrParamCanal(rstConfig.Fields.Item("IndexCanal").Value).Tipo_Retrans_PV = rstConfig.Fields.Item("Tipo_Retrans_PV").Value
                    End If
                    If Not IsDBNull(rstConfig.Fields.Item("Tipo_Retrans_LHigh").Value) Then
                        gStrParamCanal(rstConfig.Fields.Item("IndexCanal").Value).Tipo_Retrans_LHigh = rstConfig.Fields.Item("Tipo_Retrans_LHigh").Value
                    End If
                    If Not IsDBNull(rstConfig.Fields.Item("Tipo_Retrans_LLow").Value) Then
                        gStrParamCanal(rstConfig.Fields.Item("IndexCanal").Value).Tipo_Retrans_LLow = rstConfig.Fields.Item("Tipo_Retrans_LLow").Value
                    End If
                    If Not IsDBNull(rstConfig.Fields.Item("Retrans_AutoOuLocal").Value) Then
                        gStrParamCanal(rstConfig.Fields.Item("IndexCanal").Value).Retrans_AutoOuLocal = rstConfig.Fields.Item("Retrans_AutoOuLocal").Value
                    End If
                    If Not IsDBNull(rstConfig.Fields.Item("Config_Modo_Reles").Value) Then
                        gStrParamCanal(rstConfig.Fields.Item("IndexCanal").Value).Modo_Rele = rstConfig.Fields.Item("Config_Modo_Reles").Value
                    End If
                    If Not IsDBNull(rstConfig.Fields.Item("Canal_Inicial").Value) Then
                        gStrParamCanal(rstConfig.Fields.Item("IndexCanal").Value).Canal_Inicial = rstConfig.Fields.Item("Canal_Inicial").Value
                    End If
                    If Not IsDBNull(rstConfig.Fields.Item("Tempo_Varredura").Value) Then
                        gStrParamCanal(rstConfig.Fields.Item("IndexCanal").Value).Tempo_Varredura = rstConfig.Fields.Item("Tempo_Varredura").Value
                    End If

                    rstConfig.MoveNext()
                End While
            End If
            rstConfig.Close()

            rstAlarm = gdbTrab.OpenRecordset(strNomeEquip & "_Alarm", DAO.RecordsetTypeEnum.dbOpenDynaset)
            If rstAlarm.EOF = False Then
                While rstAlarm.EOF = False
                    If Not IsDBNull(rstAlarm.Fields.Item("Histerese").Value) Then
                        gStrParamAlarm(rstAlarm.Fields.Item("IndexCanal").Value, rstAlarm.Fields.Item("Alarme").Value).Histerese = rstAlarm.Fields.Item("Histerese").Value
                    End If
                    If Not IsDBNull(rstAlarm.Fields.Item("Cond_Alarme").Value) Then
                        gStrParamAlarm(rstAlarm.Fields.Item("IndexCanal").Value, rstAlarm.Fields.Item("Alarme").Value).CondAlarme = rstAlarm.Fields.Item("Cond_Alarme").Value
                    End If
                    If Not IsDBNull(rstAlarm.Fields.Item("Espera").Value) Then
                        gStrParamAlarm(rstAlarm.Fields.Item("IndexCanal").Value, rstAlarm.Fields.Item("Alarme").Value).Espera = rstAlarm.Fields.Item("Espera").Value
                    End If
                    If Not IsDBNull(rstAlarm.Fields.Item("SetPoint").Value) Then
                        gStrParamAlarm(rstAlarm.Fields.Item("IndexCanal").Value, rstAlarm.Fields.Item("Alarme").Value).SetPoint = rstAlarm.Fields.Item("SetPoint").Value
                    End If
                    rstAlarm.MoveNext()
                End While
            End If
            rstAlarm.Close()

        End If

    End Sub

    'retorna um valor REAL do mdb pode ser utilizado para qualquer database modbus
    'Função genérica.
    'estrutura de input:
    'pstrDBPath             ->  Caminho do BD a ser executado por essa consulta
    'pstrSQL                ->  SQL do ponto a ser consultado no DB
    'estrutura de retorno - codigos de erro
    ' -1                        - valor invalido
    'valor                      - recuperação do valor real.
    Public Function MDBFunSng_GetValueFromConfig(ByVal pstrDBPath As String, ByVal pstrSQL As String, ByVal pstrField As String) As Single

        ' Opens its own Jet 4.0 OLE DB connection to the file at pstrDBPath, runs pstrSQL, and
        ' returns the Valor column of the first row as a Single. A null Valor, no row at all, a
        ' failed open, or a value that cannot convert to Single all end in -1.
        Dim cnConfig As OleDbConnection = New OleDbConnection
        Dim cmdConfig As OleDbCommand = New OleDbCommand
        Dim drConfig As OleDbDataReader
        Dim cnState As ConnectionState

        'comeco da função
        Try
            cnConfig.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & pstrDBPath
            cnState = cnConfig.State
            If cnConfig.State = ConnectionState.Closed Then
                cnConfig.Open()
            End If
            cmdConfig.Connection = cnConfig
            cmdConfig.CommandText = pstrSQL
            drConfig = cmdConfig.ExecuteReader
            ' Read is called once and its result is not checked. With no rows, the Item access
            ' below throws, and the Catch returns -1.
            drConfig.Read()
            ' Check if value is null or empty and return default
            If Not IsDBNull(drConfig.Item("Valor")) Then
                ' The assignment converts Valor to Single implicitly under Option Strict Off; a
                ' non-numeric value throws and is caught.
                MDBFunSng_GetValueFromConfig = drConfig.Item("Valor")
            Else
                MDBFunSng_GetValueFromConfig = -1
            End If
            drConfig.Close()
            cmdConfig.Dispose()
            cnConfig.Close()
            cnConfig.Dispose()
        Catch ex As Exception
            ' On failure, only the connection is closed, and only if it had reached the Open
            ' state.
            MDBFunSng_GetValueFromConfig = -1
            ' se a conexao está aberta fecha conexão.
            If cnConfig.State = ConnectionState.Open Then
                cnConfig.Close()
            End If
        End Try
    End Function

    'retorna um valor STRING do mdb pode ser utilizado para qualquer database modbus
    'Função genérica.
    'estrutura de input:
    'pstrDBPath             ->  Caminho do BD a ser executado por essa consulta
    'pstrSQL                ->  SQL do ponto a ser consultado no DB
    'estrutura de retorno - codigos de erro
    ' ""                        - valor invalido
    'valor                      - recuperação do valor string
    Public Function MDBFunStr_GetValueFromConfig(ByVal pstrDBPath As String, ByVal pstrSQL As String, ByVal pstrField As String) As String

        ' Follows the same pattern as MDBFunSng_GetValueFromConfig but returns the NOMEPROCESSO
        ' column as text. An empty string stands for a null value, no row, or any error.
        Dim cnConfig As OleDbConnection = New OleDbConnection
        Dim cmdConfig As OleDbCommand = New OleDbCommand
        Dim drConfig As OleDbDataReader
        Dim cnState As ConnectionState

        'comeco da função
        Try
            cnConfig.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & pstrDBPath
            cnState = cnConfig.State
            If cnConfig.State = ConnectionState.Closed Then
                cnConfig.Open()
            End If
            cmdConfig.Connection = cnConfig
            cmdConfig.CommandText = pstrSQL
            drConfig = cmdConfig.ExecuteReader
            drConfig.Read()
            'Check if value is null or empty and return default
            If Not IsDBNull(drConfig.Item("NOMEPROCESSO")) Then
                ' The value is converted to String implicitly; a DBNull never reaches this line
                ' because of the check above.
                MDBFunStr_GetValueFromConfig = drConfig.Item("NOMEPROCESSO")
            Else
                MDBFunStr_GetValueFromConfig = ""
            End If
            drConfig.Close()
            cmdConfig.Dispose()
            cnConfig.Close()
            cnConfig.Dispose()
        Catch ex As Exception
            MDBFunStr_GetValueFromConfig = ""
            ' se a conexao está aberta fecha conexão.
            If cnConfig.State = ConnectionState.Open Then
                cnConfig.Close()
            End If
        End Try
    End Function

    'retorna uma object do SQL para o banco de dados passado.
    '
    Public Function MDBFunObj_GetValueFromMBTable(ByVal pstrDBPath As String, ByVal pstrSQL As String, ByVal pstrField As String) As Object

        ' Follows the same pattern, but returns Valor as an Object that keeps the type the
        ' provider reported, with -1 as the fallback for a null value, no row, or any error.
        Dim cnConfig As OleDbConnection = New OleDbConnection
        'comeco da função
        Try
            Dim cmdConfig As OleDbCommand = New OleDbCommand
            Dim drConfig As OleDbDataReader
            Dim cnState As ConnectionState

            cnConfig.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & pstrDBPath
            cnState = cnConfig.State
            If cnConfig.State = ConnectionState.Closed Then
                cnConfig.Open()
            End If
            cmdConfig.Connection = cnConfig
            cmdConfig.CommandText = pstrSQL
            drConfig = cmdConfig.ExecuteReader
            drConfig.Read()
            'Check if value is null or empty and return default
            If Not IsDBNull(drConfig.Item("Valor")) Then
                ' No conversion happens here, so callers receive the value as the provider typed
                ' it.
                MDBFunObj_GetValueFromMBTable = drConfig.Item("Valor")
            Else
                MDBFunObj_GetValueFromMBTable = -1 'Default value if null or empty
            End If
            drConfig.Close()
            cmdConfig.Dispose()
            ' Dispose also closes the OleDbConnection, so both the success path and the Catch path
            ' release the connection.
            cnConfig.Dispose()
        Catch ex As Exception
            MDBFunObj_GetValueFromMBTable = -1
            cnConfig.Dispose()
        End Try
    End Function

End Module
