' Opens a saved equipment database file and brings its tables, fields and stored values up to what
' the current program expects. It also handles Save As of the working database and keeps the
' modified state shown in the window. FunBln_CorrigeArquivoAberto works in two passes. The first
' pass reads the equipment id from the first Equipamento row, builds a list of changes for that
' equipment family, and checks each change against the still-open file. The second pass runs after
' the file is closed: it makes one backup before the first pending change and reopens the file for
' each change. Sub_IndicarMudanca keeps the shared gobjFileStatus flags, the Save menu item, the
' toolbar button and the status label in step, and both the correction routine and CmdFileSaveAs
' call it.
Imports System.Threading
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility
Imports DevExpress.XtraEditors.Controls
Imports DAO
Imports System.Runtime.InteropServices
Imports System.Management

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when nothing needs correcting or every flagged change was applied. This
    ''' includes any EqId outside the listed cases, which leaves the file untouched. Returns False
    ''' through TratarErro for an empty Equipamento table, a file written by a newer program
    ''' version, an unhandled change type or any runtime error. pstrFileName is only read, never
    ''' assigned.
    ''' </summary>
    Public Function FunBln_CorrigeArquivoAberto(ByRef pstrFileName As String) As Boolean
        Dim lobjDataBase As DAO.Database
        Dim lstrVersionMajor As String = ""
        Dim lblnNeedUpdate As Boolean = False
        Dim lblnNeedCorrection As Boolean = False
        Dim lintcont As Integer
        Dim lstrLine As String = ""


        ' Any runtime error below, such as a failed open or a missing column, jumps to TratarErro,
        ' so callers get False instead of an exception.
        On Error GoTo TratarErro

        'abre o data base
        lobjDataBase = DAODBEngine_definst.OpenDatabase(pstrFileName)

        'Verifica se é um arquivo válido
        Dim lRec As Recordset
        Dim lintBidSubType As Integer = 0
        Dim lstrEquipName As String = ""

        'Aqui é interessante pegar o nome do equipamento, pois deve ser o primeiro da tabela
        lRec = lobjDataBase.OpenRecordset("Equipamento", RecordsetTypeEnum.dbOpenDynaset)
        ' An empty Equipamento table is treated as an invalid file: the recordset and database are
        ' closed and the function fails.
        If Not lRec.EOF Then
            lintBidSubType = lRec.Fields("EqId").Value
            lstrEquipName = lRec.Fields("Nome").Value.ToString
        Else
            lRec.Close()
            lobjDataBase.Close()
            GoTo TratarErro
        End If
        lRec.Close()

        ' From here on, lblnNeedCorrection also records whether the backup copy has already been
        ' made in the second pass.
        lblnNeedCorrection = False : lblnNeedUpdate = False

        ' lnumFieldsCount holds the upper bound, not the count: 10 means entries 0 to 10. A value
        ' of -1 makes ReDim give empty arrays, so both loops below run zero times.
        Dim lnumFieldsCount As Integer = 0
        ' Each entry describes one change: the target table, plus the field, DAO type and size for
        ' new fields, and TypeOfChange, which decides how the change is checked and applied.
        ' lblnCampoInserido holds, at the same index, whether that change must be applied.
        Dim lstFieldVersionWBT() As flstTabFieldList
        Dim lblnCampoInserido() As Boolean

        Select Case lintBidSubType
            Case 1, 5, 6
                'WBT306
                'Checar se existe o campo. Se não existir, adicionar o campo.
                lnumFieldsCount = 10
                ' Both arrays are sized with the same bound so one index addresses the change and
                ' its flag.
                ReDim lstFieldVersionWBT(lnumFieldsCount)
                ReDim lblnCampoInserido(lnumFieldsCount)

                ' Entry 0 doubles as a version guard: when Information already exists, the first
                ' pass compares its stored version with the running program.
                lstFieldVersionWBT(0).TabName = "Information"
                lstFieldVersionWBT(0).TypeOfChange = fenmChangesTypes.chgAddNewTable

                ' Entries 1, 2 and 7 to 10 add integer columns to the equipment _Config table. The
                ' second pass fills every existing row by entry index, so moving these entries
                ' changes which default each column receives.
                lstFieldVersionWBT(1).TabName = lstrEquipName & "_Config"
                lstFieldVersionWBT(1).FieldName = "Canal_Inicial"
                lstFieldVersionWBT(1).Type = DAO.DataTypeEnum.dbInteger
                lstFieldVersionWBT(1).SIZE = 2
                lstFieldVersionWBT(1).TypeOfChange = fenmChangesTypes.chgAddNewField
                lstFieldVersionWBT(1).HasIndex = False

                lstFieldVersionWBT(2).TabName = lstrEquipName & "_Config"
                lstFieldVersionWBT(2).FieldName = "Tempo_Varredura"
                lstFieldVersionWBT(2).Type = DAO.DataTypeEnum.dbInteger
                lstFieldVersionWBT(2).SIZE = 2
                lstFieldVersionWBT(2).TypeOfChange = fenmChangesTypes.chgAddNewField
                lstFieldVersionWBT(2).HasIndex = False


                ' Entries 3 to 5 add date columns and entry 6 a text column to Equipamento. In the
                ' second pass only index 3 (DataInicial) gets a value, the current time.
                lstFieldVersionWBT(3).TabName = "Equipamento"
                lstFieldVersionWBT(3).FieldName = "DataInicial"
                lstFieldVersionWBT(3).Type = DAO.DataTypeEnum.dbDate
                lstFieldVersionWBT(3).SIZE = 2
                lstFieldVersionWBT(3).TypeOfChange = fenmChangesTypes.chgAddNewField
                lstFieldVersionWBT(3).HasIndex = False

                lstFieldVersionWBT(4).TabName = "Equipamento"
                lstFieldVersionWBT(4).FieldName = "DataFinal"
                lstFieldVersionWBT(4).Type = DAO.DataTypeEnum.dbDate
                lstFieldVersionWBT(4).SIZE = 2
                lstFieldVersionWBT(4).TypeOfChange = fenmChangesTypes.chgAddNewField
                lstFieldVersionWBT(4).HasIndex = False

                lstFieldVersionWBT(5).TabName = "Equipamento"
                lstFieldVersionWBT(5).FieldName = "DataDwl"
                lstFieldVersionWBT(5).Type = DAO.DataTypeEnum.dbDate
                lstFieldVersionWBT(5).SIZE = 2
                lstFieldVersionWBT(5).TypeOfChange = fenmChangesTypes.chgAddNewField
                lstFieldVersionWBT(5).HasIndex = False

                lstFieldVersionWBT(6).TabName = "Equipamento"
                lstFieldVersionWBT(6).FieldName = "TagEquip"
                lstFieldVersionWBT(6).Type = DAO.DataTypeEnum.dbText
                lstFieldVersionWBT(6).SIZE = 2
                lstFieldVersionWBT(6).TypeOfChange = fenmChangesTypes.chgAddNewField
                lstFieldVersionWBT(6).HasIndex = False


                lstFieldVersionWBT(7).TabName = lstrEquipName & "_Config"
                lstFieldVersionWBT(7).FieldName = "Tipo_Retrans_PV"
                lstFieldVersionWBT(7).Type = DAO.DataTypeEnum.dbInteger
                lstFieldVersionWBT(7).SIZE = 2
                lstFieldVersionWBT(7).TypeOfChange = fenmChangesTypes.chgAddNewField
                lstFieldVersionWBT(7).HasIndex = False

                lstFieldVersionWBT(8).TabName = lstrEquipName & "_Config"
                lstFieldVersionWBT(8).FieldName = "Tipo_Retrans_LHigh"
                lstFieldVersionWBT(8).Type = DAO.DataTypeEnum.dbInteger
                lstFieldVersionWBT(8).SIZE = 2
                lstFieldVersionWBT(8).TypeOfChange = fenmChangesTypes.chgAddNewField
                lstFieldVersionWBT(8).HasIndex = False

                lstFieldVersionWBT(9).TabName = lstrEquipName & "_Config"
                lstFieldVersionWBT(9).FieldName = "Tipo_Retrans_LLow"
                lstFieldVersionWBT(9).Type = DAO.DataTypeEnum.dbInteger
                lstFieldVersionWBT(9).SIZE = 2
                lstFieldVersionWBT(9).TypeOfChange = fenmChangesTypes.chgAddNewField
                lstFieldVersionWBT(9).HasIndex = False

                lstFieldVersionWBT(10).TabName = lstrEquipName & "_Config"
                lstFieldVersionWBT(10).FieldName = "Retrans_AutoOuLocal"
                lstFieldVersionWBT(10).Type = DAO.DataTypeEnum.dbInteger
                lstFieldVersionWBT(10).SIZE = 2
                lstFieldVersionWBT(10).TypeOfChange = fenmChangesTypes.chgAddNewField
                lstFieldVersionWBT(10).HasIndex = False


            Case 2 'WBT303
                'Nada por enquanto
                lnumFieldsCount = -1
                ' With a bound of -1 there is nothing to check or apply: the database is closed
                ' after the empty loop and the function returns True without calling
                ' Sub_IndicarMudanca.
                ReDim lstFieldVersionWBT(lnumFieldsCount)
                ReDim lblnCampoInserido(lnumFieldsCount)

            Case 4 'WBT305
                'Nada por enquanto
                lnumFieldsCount = -1
                ReDim lstFieldVersionWBT(lnumFieldsCount)
                ReDim lblnCampoInserido(lnumFieldsCount)

            ' For ids 19 and 34, the Escrita column of both the _Config and the _Modbus table is
            ' checked and rewritten by the same change type.
            Case 19, 34
                'WBS302 e WBS304

                'Alterar no EQUIPAMENTO_CONFIG o campo ESCRITA,
                'se o valor = "MXS" alterar para "MXSDI01,DA1" (WBT306 e WBT305)
                '"MXSDI01,DA1,TIMEDWL,MODO_REG,ID_COM,DA2,DA3,DA4,FILD,ERRD"
                lnumFieldsCount = 1
                ReDim lstFieldVersionWBT(lnumFieldsCount)
                ReDim lblnCampoInserido(lnumFieldsCount)

                lstFieldVersionWBT(0).TabName = lstrEquipName & "_Config"
                lstFieldVersionWBT(0).FieldName = "Escrita"
                lstFieldVersionWBT(0).TypeOfChange = fenmChangesTypes.chgAlterarValorDAsWBT306

                lstFieldVersionWBT(1).TabName = lstrEquipName & "_Modbus"
                lstFieldVersionWBT(1).FieldName = "Escrita"
                lstFieldVersionWBT(1).TypeOfChange = fenmChangesTypes.chgAlterarValorDAsWBT306

            Case 36, 37, 38, 39, 41, 42
                'WMT305
                '> 1.2.3.2
                '   Tabela ____TempComp
                '   > Verificar o valor do campo DEFVRF2_01
                '   > Se estiver "2.25" mudar para "26.0,T12.00,1,0.00,OFF"
                '       ;; Antigamente os valores de DEFVRF2_01 eram apenas 7 e agora são 5, 
                '       ;; este valor deve ser alterado para 26.0, T12.00, 1,0.00, OFF como valores default.
                '       ;; NÂO ESQUECER de passar para o String(6) sem Valor = OFF. Isto quer dizer que 
                '       ;; se for ler o Modbus, retirar a palavra OFF e não considerar no Modbus.
                'Repetir a operação acima para as tabelas _Modbus
                'Criar a tabela _TempComp para computer aberta sem Tabela de Temperatura
                ' e atualizar a tabela _Config - Campo MNEMONICO para Res12 = Local
                ' e atualizar a tabela _Modbus  - Campo MNEMONICO para Res12 = Local
                ' e atualizar a tabela _Config  - Campo MNEMONICO para CTRL_COM = Local
                ' e atualizar a tabela _Modbus  - Campo MNEMONICO para CTRL_COM = Local
                ' e atualizar a tabela _Config  - Campo MNEMONICO para Auto_Limp = Apagar Unid do texto
                ' e atualizar a tabela _Modbus  - Campo MNEMONICO para Auto_Limp = Apagar Unid do texto

                lnumFieldsCount = 10
                ReDim lstFieldVersionWBT(lnumFieldsCount)
                ReDim lblnCampoInserido(lnumFieldsCount)

                ' Entries 0 and 8 to 10 are tables copied from the blank template when missing.
                ' Only _TEMPCOMP (entry 0) also receives a default row after copying.
                lstFieldVersionWBT(0).TabName = lstrEquipName & "_TEMPCOMP"
                lstFieldVersionWBT(0).TypeOfChange = fenmChangesTypes.chgAddNewTable

                lstFieldVersionWBT(1).TabName = lstrEquipName & "_Config"
                lstFieldVersionWBT(1).TypeOfChange = fenmChangesTypes.chgAlterarValorRes12WMT305
                lstFieldVersionWBT(1).FieldName = "Mnemonico"
                lstFieldVersionWBT(2).TabName = lstrEquipName & "_Modbus"
                lstFieldVersionWBT(2).TypeOfChange = fenmChangesTypes.chgAlterarValorRes12WMT305
                lstFieldVersionWBT(2).FieldName = "Mnemonico"

                lstFieldVersionWBT(3).TabName = lstrEquipName & "_Config"
                lstFieldVersionWBT(3).TypeOfChange = fenmChangesTypes.chgAlterarValorCTRL_COM_WMT305
                lstFieldVersionWBT(3).FieldName = "Mnemonico"
                lstFieldVersionWBT(4).TabName = lstrEquipName & "_Modbus"
                lstFieldVersionWBT(4).TypeOfChange = fenmChangesTypes.chgAlterarValorCTRL_COM_WMT305
                lstFieldVersionWBT(4).FieldName = "Mnemonico"

                lstFieldVersionWBT(5).TabName = lstrEquipName & "_Config"
                lstFieldVersionWBT(5).TypeOfChange = fenmChangesTypes.chgAlterarValorAUTO_LIMP_WMT305
                lstFieldVersionWBT(5).FieldName = "Mnemonico"
                lstFieldVersionWBT(6).TabName = lstrEquipName & "_Modbus"
                lstFieldVersionWBT(6).TypeOfChange = fenmChangesTypes.chgAlterarValorAUTO_LIMP_WMT305
                lstFieldVersionWBT(6).FieldName = "Mnemonico"

                ' Entry 7 drives a whole-table update of _Config whose need is decided from four
                ' mnemonics in the first pass.
                lstFieldVersionWBT(7).TabName = lstrEquipName & "_Config"
                lstFieldVersionWBT(7).TypeOfChange = fenmChangesTypes.chgUpdateAllConfigTable_WMT305
                lstFieldVersionWBT(7).FieldName = "Mnemonico"

                lstFieldVersionWBT(8).TabName = lstrEquipName & "_TEMPCOMPV2"
                lstFieldVersionWBT(8).TypeOfChange = fenmChangesTypes.chgAddNewTable

                lstFieldVersionWBT(9).TabName = lstrEquipName & "_Grafico"
                lstFieldVersionWBT(9).TypeOfChange = fenmChangesTypes.chgAddNewTable

                lstFieldVersionWBT(10).TabName = lstrEquipName & "_NOMEPROCESSO"
                lstFieldVersionWBT(10).TypeOfChange = fenmChangesTypes.chgAddNewTable

            ' Any other equipment id needs no correction: the file is closed and success is
            ' reported.
            Case Else
                lobjDataBase.Close()
                Return True

        End Select

        ' First pass: it only reads the open database to decide, per entry, whether the change is
        ' needed. Nothing is written, so a file rejected here stays unchanged.
        For lintcont = 0 To lnumFieldsCount
            lblnCampoInserido(lintcont) = False

            Select Case lstFieldVersionWBT(lintcont).TypeOfChange

                Case fenmChangesTypes.chgAddNewTable
                    ' For a table change, "needed" means the table does not exist yet.
                    lblnCampoInserido(lintcont) = Not Mod_DataBase.Mod_FunBool_TabelaExiste(lobjDataBase, lstFieldVersionWBT(lintcont).TabName)

                    ' When Information already exists, its stored version must not be newer than
                    ' the running program. A higher major, or an equal major with a higher minor,
                    ' rejects the file: stored 2.5 against program 2.4 fails, while 2.4 against
                    ' 2.4 passes. Build and revision are read but not compared.
                    If lblnCampoInserido(lintcont) = False And StrComp(lstFieldVersionWBT(lintcont).TabName, "Information", vbTextCompare) = 0 Then
                        Dim lRecInfor As DAO.Recordset
                        lRecInfor = lobjDataBase.OpenRecordset("Information", DAO.RecordsetTypeEnum.dbOpenDynaset)

                        'Se o arquivo não foi criado pelo vb6, escrever no Histórico
                        If Not lRecInfor.EOF Then
                            Dim lintVersionMajor As Integer = lRecInfor.Fields("VersionMajor").Value
                            Dim lintVersionMinor As Integer = lRecInfor.Fields("VersionMinor").Value.ToString
                            Dim lintVersionBuild As Integer = lRecInfor.Fields("VersionBuild").Value
                            Dim lintVersionRevision As Integer = lRecInfor.Fields("Revision").Value

                            If lintVersionMajor > My.Application.Info.Version.Major Then
                                MsgBox(GetStrings(277 + gintLanguage) & " " & pstrFileName & GetStrings(367 + gintLanguage) & " " & GetStrings(368 + gintLanguage), MsgBoxStyle.Critical) 'Arquivo criado com versão mais recente;Criar novo arquivo;;;;
                                lRecInfor.Close()
                                lobjDataBase.Close()
                                GoTo TratarErro
                            End If
                            If lintVersionMajor = My.Application.Info.Version.Major And lintVersionMinor > My.Application.Info.Version.Minor Then
                                MsgBox(GetStrings(277 + gintLanguage) & " " & pstrFileName & GetStrings(367 + gintLanguage) & " " & GetStrings(368 + gintLanguage), MsgBoxStyle.Critical) 'Arquivo criado com versão mais recente;Criar novo arquivo;;;;
                                lRecInfor.Close()
                                lobjDataBase.Close()
                                GoTo TratarErro
                            End If
                        Else
                            lRecInfor.Close()
                            lobjDataBase.Close()
                            GoTo TratarErro
                        End If
                        lRecInfor.Close()
                    End If
                Case fenmChangesTypes.chgAddNewField
                    ' A field change is needed when the column is absent from the table.
                    lblnCampoInserido(lintcont) = Not Mod_DataBase.MOD_FunBool_CampoExistente(lobjDataBase, lstFieldVersionWBT(lintcont).TabName, lstFieldVersionWBT(lintcont).FieldName)
                Case fenmChangesTypes.chgAlterarValorDAsWBT306
                    If lintBidSubType = 19 Or lintBidSubType = 34 Then
                        ' The decision comes from MOD_PrecisaAlterarValor, given the old value MXS
                        ' and the DA, FILD and ERRD tokens; what the final True controls is
                        ' defined by that routine.
                        lblnCampoInserido(lintcont) = Mod_DataBase.MOD_PrecisaAlterarValor(lobjDataBase, lstFieldVersionWBT(lintcont).TabName, lstFieldVersionWBT(lintcont).FieldName, "MXS", "DA1", "DA2", "DA3", "DA4", "FILD", "ERRD", True)
                    End If

                Case fenmChangesTypes.chgAlterarValorRes12WMT305
                    If lintBidSubType = 36 Or lintBidSubType = 37 Or lintBidSubType = 38 Or lintBidSubType = 39 Or lintBidSubType = 41 Or lintBidSubType = 42 Then
                        lblnCampoInserido(lintcont) = False
                    End If

                Case fenmChangesTypes.chgAlterarValorCTRL_COM_WMT305
                    If lintBidSubType = 36 Or lintBidSubType = 37 Or lintBidSubType = 38 Or lintBidSubType = 39 Or lintBidSubType = 41 Or lintBidSubType = 42 Then
                        lblnCampoInserido(lintcont) = False
                    End If

                Case fenmChangesTypes.chgAlterarValorAUTO_LIMP_WMT305
                    If lintBidSubType = 36 Or lintBidSubType = 37 Or lintBidSubType = 38 Or lintBidSubType = 39 Or lintBidSubType = 41 Or lintBidSubType = 42 Then
                        ' For the AUTO_LIMP change, MOD_PrecisaAlterarValorCampo decides using the
                        ' mnemonic INT_LIMP and the value 2500.
                        lblnCampoInserido(lintcont) = Mod_DataBase.MOD_PrecisaAlterarValorCampo(lobjDataBase, lstFieldVersionWBT(lintcont).TabName, lstFieldVersionWBT(lintcont).FieldName, "INT_LIMP", 2500)
                    End If

                Case fenmChangesTypes.chgUpdateAllConfigTable_WMT305
                    If lintBidSubType = 36 Or lintBidSubType = 37 Or lintBidSubType = 38 Or lintBidSubType = 39 Or lintBidSubType = 41 Or lintBidSubType = 42 Then
                        ' The entry is flagged when any of the four calls, for DEFVRF2_01,
                        ' TEMPCOEF, THRE_FLT and SSCO1, returns False. The Or operator does not
                        ' short-circuit, so all four calls always run, and one False is enough.
                        lblnCampoInserido(lintcont) = Not (Mod_DataBase.MOD_NeedToUpdateAllConfigTable(lobjDataBase, lstFieldVersionWBT(lintcont).TabName, lstFieldVersionWBT(lintcont).FieldName, "DEFVRF2_01"))
                        lblnCampoInserido(lintcont) = lblnCampoInserido(lintcont) Or Not (Mod_DataBase.MOD_NeedToUpdateAllConfigTable(lobjDataBase, lstFieldVersionWBT(lintcont).TabName, lstFieldVersionWBT(lintcont).FieldName, "TEMPCOEF"))
                        lblnCampoInserido(lintcont) = lblnCampoInserido(lintcont) Or Not (Mod_DataBase.MOD_NeedToUpdateAllConfigTable(lobjDataBase, lstFieldVersionWBT(lintcont).TabName, lstFieldVersionWBT(lintcont).FieldName, "THRE_FLT"))
                        lblnCampoInserido(lintcont) = lblnCampoInserido(lintcont) Or Not (Mod_DataBase.MOD_NeedToUpdateAllConfigTable(lobjDataBase, lstFieldVersionWBT(lintcont).TabName, lstFieldVersionWBT(lintcont).FieldName, "SSCO1"))
                    End If

                Case Else
                    ' An entry whose TypeOfChange is not handled here stops the whole correction
                    ' with the generic error.
                    MsgBox(GetStrings(369 + gintLanguage), MsgBoxStyle.Critical)
                    GoTo TratarErro

            End Select

        Next

        ' The file is closed before any change so the backup copies it unopened; each change in
        ' the second pass opens its own handle.
        lobjDataBase.Close()

        Dim lintnumParts As Short = 0
        Dim lstrFilename As String = ""
        Dim lstrParts() As String
        Dim lstrPath As String
        ' Splitting on backslash gives the file name as the last part and the folder, with its
        ' trailing backslash, as the rest. C:\Dados\a.wbs gives a.wbs and C:\Dados\. A name with
        ' no backslash gives an empty folder.
        lstrParts = pstrFileName.Split("\"c)
        lintnumParts = lstrParts.GetUpperBound(0)
        lstrFilename = lstrParts(lintnumParts)
        lstrPath = Mid(pstrFileName, 1, Len(pstrFileName) - Len(lstrFilename))

        ' Second pass: only flagged entries are applied, one at a time in index order.
        For lintcont = 0 To lnumFieldsCount

            If lblnCampoInserido(lintcont) = True Then
                Dim lstrNewFilename As String = ""

                ' The first flagged entry makes a single backup of the still-unchanged file and
                ' tells the user its name. Later entries see lblnNeedCorrection set and skip this
                ' step.
                If lblnNeedCorrection = False Then
                    lstrNewFilename = Mod_DataBase.MDO_FunStr_GeraBackUpFile(lstrPath, lstrFilename)
                    Mod_DataBase.MdbSub_GenerateBackUpDB(pstrFileName, lstrNewFilename)
                    lblnNeedCorrection = True

                    'Informar que foi gerado um arquivo de backup  antes de fazer as alterações
                    MsgBox(GetStrings(277 + gintLanguage) & " " & pstrFileName & " " & GetStrings(370 + gintLanguage) & " " & GetStrings(371 + gintLanguage) & " " & lstrNewFilename & " " & GetStrings(372 + gintLanguage), MsgBoxStyle.Information)
                End If

                ' Each applied entry reopens the file and closes it again at the end of the
                ' iteration.
                lobjDataBase = DAODBEngine_definst.OpenDatabase(pstrFileName)

                Select Case lstFieldVersionWBT(lintcont).TypeOfChange

                    Case fenmChangesTypes.chgAddNewTable
                        lstrLine = "Adicionado nova tabela: " & lstFieldVersionWBT(lintcont).TabName & ": " & pstrFileName
                        Mod_General.Mod_SubRegistraLogError(lstrLine)
                        Dim lobjDataBase2 As Database

                        'Adiciona tabela a partir do modelo "Branco"
                        lobjDataBase2 = DAODBEngine_definst.OpenDatabase(gstrAppPathDB & "Branco.mdb")

                        ModSub_CopiaTabela(lstFieldVersionWBT(lintcont).TabName, lobjDataBase2, lobjDataBase, lstrPath, lstrFilename, lstFieldVersionWBT(lintcont).TabName)


                        lobjDataBase2.Close()

                        If StrComp(lstFieldVersionWBT(lintcont).TabName, "Information", vbTextCompare) = 0 Then
                            Dim lRecInfor As DAO.Recordset
                            lRecInfor = lobjDataBase.OpenRecordset("Information", DAO.RecordsetTypeEnum.dbOpenDynaset)

                            lRecInfor.AddNew()
                            lRecInfor.Fields("VersionMajor").Value = 0
                            lRecInfor.Fields("VersionMinor").Value = 0
                            lRecInfor.Fields("VersionBuild").Value = 0
                            lRecInfor.Fields("Revision").Value = 0
                            lRecInfor.Fields("Data").Value = Date.Now
                            lRecInfor.Update()
                            lRecInfor.Close()
                        End If

                        ' A newly added _TEMPCOMP table gets one default row: temperature 0,
                        ' coefficient 0, stamped with the current time.
                        If StrComp(lstFieldVersionWBT(lintcont).TabName, lstrEquipName & "_TEMPCOMP", vbTextCompare) = 0 Then
                            Dim lRecTempComp As DAO.Recordset
                            lRecTempComp = lobjDataBase.OpenRecordset(lstrEquipName & "_TEMPCOMP", DAO.RecordsetTypeEnum.dbOpenDynaset)
                            lRecTempComp.AddNew()
                            lRecTempComp.Fields("TEMPCOMP").Value = 0
                            lRecTempComp.Fields("COEFCOMP").Value = 0
                            lRecTempComp.Fields("TIMESTAMP").Value = Date.Now
                            lRecTempComp.Update()
                            lRecTempComp.Close()
                        End If

                    Case fenmChangesTypes.chgAddNewField
                        Mod_DataBase.Mod_SubAdicionaCampo(lobjDataBase, lstFieldVersionWBT(lintcont).TabName, lstFieldVersionWBT(lintcont).FieldName, lstFieldVersionWBT(lintcont).Type, lstFieldVersionWBT(lintcont).SIZE, False, False, False)
                        lstrLine = "Adicionado novo campo: " & lstFieldVersionWBT(lintcont).FieldName & ", tabela: " & lstrEquipName & "_Config: " & pstrFileName
                        Mod_General.Mod_SubRegistraLogError(lstrLine)
                        'Verificar se foram alterados os campos TimeDwl e Retrans no modo X ou Y para agora no EQUIP_config

                        If lintcont = 3 Then
                            Dim lRecTempComp As DAO.Recordset
                            lRecTempComp = lobjDataBase.OpenRecordset(lstFieldVersionWBT(lintcont).TabName, DAO.RecordsetTypeEnum.dbOpenDynaset)

                            lRecTempComp.Edit()
                            lRecTempComp.Fields(lstFieldVersionWBT(lintcont).FieldName).Value = Date.Now
                            lRecTempComp.Update()
                            lRecTempComp.Close()
                        End If

                        ' New _Config columns get a default in every row: 1 for Canal_Inicial,
                        ' Tempo_Varredura and Retrans_AutoOuLocal, and 0 for the three
                        ' Tipo_Retrans columns.
                        If (lintcont >= 1 And lintcont <= 2) Or (lintcont >= 7 And lintcont <= 10) Then
                            Dim lRecTempComp As DAO.Recordset
                            lRecTempComp = lobjDataBase.OpenRecordset(lstFieldVersionWBT(lintcont).TabName, DAO.RecordsetTypeEnum.dbOpenDynaset)
                            While Not lRecTempComp.EOF

                                lRecTempComp.Edit()
                                Select Case lintcont
                                    Case 1
                                        lRecTempComp.Fields(lstFieldVersionWBT(lintcont).FieldName).Value = 1
                                    Case 2
                                        lRecTempComp.Fields(lstFieldVersionWBT(lintcont).FieldName).Value = 1

                                    Case 7
                                        lRecTempComp.Fields(lstFieldVersionWBT(lintcont).FieldName).Value = 0
                                    Case 8
                                        lRecTempComp.Fields(lstFieldVersionWBT(lintcont).FieldName).Value = 0
                                    Case 9
                                        lRecTempComp.Fields(lstFieldVersionWBT(lintcont).FieldName).Value = 0
                                    Case 10
                                        lRecTempComp.Fields(lstFieldVersionWBT(lintcont).FieldName).Value = 1

                                End Select
                                lRecTempComp.Update()
                                lRecTempComp.MoveNext()
                            End While
                            lRecTempComp.Close()
                        End If

                    Case fenmChangesTypes.chgAlterarValorDAsWBT306
                        If lintBidSubType = 19 Or lintBidSubType = 34 Then
                            ' Mod_WBT306 rewrites the DA values in the given table; the meaning of
                            ' the False argument belongs to that routine.
                            Mod_WBT306.MDB_Sub_AtualizaValorDA(lobjDataBase, lstFieldVersionWBT(lintcont).TabName, False)
                        End If

                    Case fenmChangesTypes.chgAlterarValorRes12WMT305
                        If lintBidSubType = 36 Or lintBidSubType = 37 Or lintBidSubType = 38 Or lintBidSubType = 39 Or lintBidSubType = 41 Or lintBidSubType = 42 Then
                            Dim lblnresult As Boolean
                            lblnresult = (Mod_WBT306.MDBFunInt_AtualizaPrmTabelaWMT305_Config_Res12(lobjDataBase, lstFieldVersionWBT(lintcont).TabName) <> 0)
                        End If

                    Case fenmChangesTypes.chgAlterarValorCTRL_COM_WMT305
                        If lintBidSubType = 36 Or lintBidSubType = 37 Or lintBidSubType = 38 Or lintBidSubType = 39 Or lintBidSubType = 41 Or lintBidSubType = 42 Then
                            Dim lblnresult As Boolean
                            lblnresult = (Mod_WBT306.MDBFunInt_AtualizaPrmTabelaWMT305_Config_CTRL_COMP(lobjDataBase, lstFieldVersionWBT(lintcont).TabName) <> 0)
                        End If

                    Case fenmChangesTypes.chgAlterarValorAUTO_LIMP_WMT305
                        If lintBidSubType = 36 Or lintBidSubType = 37 Or lintBidSubType = 38 Or lintBidSubType = 39 Or lintBidSubType = 41 Or lintBidSubType = 42 Then
                            Dim lblnresult As Boolean
                            lblnresult = (Mod_WBT306.MDBFunInt_AtualizaPrmTabelaWMT305_Config_Auto_Limp(lobjDataBase, lstFieldVersionWBT(lintcont).TabName) <> 0)
                        End If

                    Case fenmChangesTypes.chgUpdateAllConfigTable_WMT305
                        If lintBidSubType = 36 Or lintBidSubType = 37 Or lintBidSubType = 38 Or lintBidSubType = 39 Or lintBidSubType = 41 Or lintBidSubType = 42 Then
                            Dim lblnresult As Boolean
                            ' The whole-table update also gets the equipment name and the folder
                            ' and file name split from pstrFileName above.
                            lblnresult = (Mod_WMT305.MDBFunInt_AtualizaAllConfigTable_WMT305(lobjDataBase, lstFieldVersionWBT(lintcont).TabName, lstrEquipName, lstrPath, lstrFilename) <> 0)
                        End If

                    Case Else
                        MsgBox(GetStrings(369 + gintLanguage), MsgBoxStyle.Critical)
                        GoTo TratarErro

                End Select


                lobjDataBase.Close()
            End If
        Next lintcont
        'muda-se o flag para que se escreva no arquivo
        If lblnNeedCorrection Then
            Sub_IndicarMudanca(True)
        End If

        Return True


' Shared failure exit. Every failure path shows the generic message here, so after a newer-version
' warning the user sees a second message. The wait cursor is also cleared.
TratarErro:
        MsgBox(GetStrings(369 + gintLanguage), MsgBoxStyle.Critical)
        Application.UseWaitCursor = False
        Return False

    End Function

    ''' <summary>
    ''' Updates gobjFileStatus and the UI only when the requested state differs from the current
    ''' one; SetModifyFlag is given the Save menu item and toolbar button to enable or disable. A
    ''' modified file whose configuration was downloaded is also flagged as modified after download.
    ''' </summary>
    Public Sub Sub_IndicarMudanca(Optional ByVal pblnFileChanged As Boolean = True)

        If gobjFileStatus.Modified <> pblnFileChanged Then
            gobjFileStatus.SetModifyFlag(pblnFileChanged, mnuFileSave, _tbToolBar_Save)

            If gobjFileStatus.Modified Then
                stBarLblStatusFileModify.Text = GetStrings(191 + gintLanguage) 'Modificado
            Else
                stBarLblStatusFileModify.Text = ""
            End If

        End If

        ' Passing False never clears the modified-after-download flag; this block can only set it.
        If gobjFileStatus.Modified Then
            If gobjFileStatus.ConfigIsDownloaded Then
                gobjFileStatus.SetModifyAfterDwlFlag(True, Nothing, Nothing)
            End If
        End If


        ' The upload-modify flag is cleared on every call, including calls that change nothing
        ' else.
        gobjFileStatus.SetUploadModifyFlag(False)
    End Sub
    ''' <summary>
    ''' When bit 0 of gintOnLineStatus is set, Save As is not run directly. Instead, a request with
    ''' command index 901, buffer "2" and timeout 1000 is appended to gAsyncCmmdSend for the
    ''' asynchronous command handling.
    ''' </summary>
    Private Sub mnuFileSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileSaveAs.Click
        Dim lintSizeAsync As Long
        Dim lstrTmp As String = ""

        If (gintOnLineStatus And 1) <> 0 Then
            ' Growing by UBound + 1 with Preserve keeps pending requests and adds one slot.
            ' gAsyncCmmdSend must already be dimensioned, since UBound of an unallocated array
            ' raises an error.
            lintSizeAsync = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lintSizeAsync)
            gAsyncCmmdSend(lintSizeAsync).Buffer = CStr(2)
            gAsyncCmmdSend(lintSizeAsync).TimeOut = 1000
            gAsyncCmmdSend(lintSizeAsync).CommandIndex = 901
        Else
            CmdFileSaveAs()
        End If

    End Sub

    ''' <summary>
    ''' File > Save As, and Save of a file that has no name yet: asks for a .wbs file and writes the
    ''' working database Trab.mdb to it as a compacted copy, as cmdFileSave does for a named file.
    ''' The file becomes the open file and heads the recent-file list.
    ''' </summary>
    Public Sub CmdFileSaveAs()
        Dim strFilePath As String
        Dim strFileName As String

        Try
            ' The dialog starts in the Working folder under the application path; RestoreDirectory
            ' puts the process's current directory back after the dialog closes.
            dlgCommonDialogSave.InitialDirectory = gstrAppPath & "Working"
            dlgCommonDialogSave.Filter = "Files (*.wbs)|*.wbs"
            dlgCommonDialogSave.DefaultExt = "wbs"
            dlgCommonDialogSave.RestoreDirectory = True
            ' Cancelling the dialog leaves the working database, the file status and the title
            ' unchanged.
            If dlgCommonDialogSave.ShowDialog(Me) <> System.Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If
            strFilePath = dlgCommonDialogSave.FileName
            strFileName = System.IO.Path.GetFileName(strFilePath)

            ' Before copying, DataFinal in the first Equipamento row of the working database is
            ' stamped with the current time as text in the form d/M/yy HH:mm:ss. An empty table is
            ' skipped.
            Dim rs As DAO.Recordset = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)
            If Not rs.EOF Then
                rs.Edit()
                rs.Fields("DataFinal").Value = VB6.Format(Date.Now(), "d/M/yy HH:mm:ss")
                rs.Update()
            End If
            rs.Close()

            ' CompactDatabase does not write over an existing file, so the copy goes to a
            ' temporary file that replaces the chosen one (the dialog has already asked) once it
            ' exists.
            If Dir(strFilePath & ".tmp") <> "" Then Kill(strFilePath & ".tmp")
            ' gdbTrab must be closed so CompactDatabase can read Trab.mdb. The Finally block
            ' reopens it even when compaction or the move fails, so the global handle stays
            ' usable.
            gdbTrab.Close()
            Try
                DAODBEngine_definst.CompactDatabase(gstrAppPathDB & "Trab.mdb", strFilePath & ".tmp")
                If Dir(strFilePath) <> "" Then
                    Kill(strFilePath)
                End If
                System.IO.File.Move(strFilePath & ".tmp", strFilePath)
            Finally
                gdbTrab = DAODBEngine_definst.OpenDatabase(gstrAppPathDB & "Trab.mdb")
            End Try

            ' Status, title and recent-file history change only after the copy succeeded; FilePath
            ' is what later plain saves write to.
            gobjFileStatus.FilePath = strFilePath
            gobjFileStatus.FileSaved = True
            stBarTitle.Text = strFileName
            ' The folder part keeps its trailing separator and is passed separately from the file
            ' name.
            Sub_AddFileHistory(VB.Left(strFilePath, Len(strFilePath) - Len(strFileName)), strFileName)
            ' A successful save clears the modified state, which disables Save and blanks the
            ' status label.
            Sub_IndicarMudanca(False)

        Catch ex As Exception
            Call MsgBox(GetStrings(139 + gintLanguage), MsgBoxStyle.Information)
        End Try
    End Sub

End Class
