Option Strict Off
Option Explicit On

Imports System.IO
Imports Xunit
Imports Garravel

''' <summary>
''' The program's databases as frmMain_Load joins them (Linguagem.mdb read through OleDb, the instance
''' copies of Constante.mdb and Branco.mdb, Trab.mdb made from Branco.mdb by CompactDatabase) and the
''' database code of Mod_DataBase that the device screens rest on.
''' </summary>
Public Class DatabaseTests
    Implements IDisposable

    Private ReadOnly mstrApp As String
    ' The program's own folder and databases, put back at the end for the classes that run after this one.
    Private ReadOnly mstrAppAntes As String = gstrAppPath
    Private ReadOnly mstrAppDBAntes As String = gstrAppPathDB
    Private ReadOnly mdbTrabAntes As DAO.Database = gdbTrab
    Private ReadOnly mdbConstAntes As DAO.Database = gdbConst

    ''' <summary>
    ''' A program folder holding the databases the build ships, started as frmMain_Load does: the language
    ''' strings loaded, Constante.mdb and Branco.mdb copied into DB_Inst_1 and Trab.mdb made there.
    ''' </summary>
    Public Sub New()
        Dim strOrigem As String = AppDomain.CurrentDomain.BaseDirectory
        mstrApp = Path.Combine(Path.GetTempPath(), "garravel_db_" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(mstrApp & "DB_Inst_1")
        For Each strDb As String In New String() {"Linguagem.mdb", "Constante.mdb", "Branco.mdb"}
            File.Copy(Path.Combine(strOrigem, strDb), mstrApp & strDb)
        Next
        gstrAppPath = mstrApp
        Dim blnErro As Boolean
        Sub_GetDBLinguagemUsingADO(blnErro, "")
        File.Copy(mstrApp & "Constante.mdb", mstrApp & "DB_Inst_1" & Path.DirectorySeparatorChar & "Constante.mdb")
        File.Copy(mstrApp & "Branco.mdb", mstrApp & "DB_Inst_1" & Path.DirectorySeparatorChar & "Branco.mdb")
        gstrAppPathDB = mstrApp & "DB_Inst_1" & Path.DirectorySeparatorChar
        sub_CriaDBTrab()
        gdbConst = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstrAppPathDB & "Constante.mdb")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        gdbTrab.Close()
        gdbConst.Close()
        Directory.Delete(mstrApp, True)
        gstrAppPath = mstrAppAntes
        gstrAppPathDB = mstrAppDBAntes
        gdbTrab = mdbTrabAntes
        gdbConst = mdbConstAntes
    End Sub

    <Fact>
    Public Sub Start_LanguageStringsAreReadForBothLanguages()
        Dim blnErro As Boolean = True
        Dim strErro As String = ""

        Sub_GetDBLinguagemUsingADO(blnErro, strErro)

        Assert.False(blnErro, strErro)
        Assert.Equal("Equipamento", GetStrings(60))
        Assert.Equal("Device", GetStrings(10000 + 60))
        Assert.Equal("_ENG", GetStrings(10000 + 392))
    End Sub

    ''' <summary>Each start makes Trab.mdb again from Branco.mdb, so nothing written before survives.</summary>
    <Fact>
    Public Sub Start_TrabIsMadeAgainFromBranco()
        Assert.True(Mod_FunBool_TabelaExiste(gdbTrab, "Equipamento"))
        gdbTrab.Execute("INSERT INTO Information (VersionMajor) VALUES (9)")
        gdbTrab.Close()

        sub_CriaDBTrab()

        Dim rs As DAO.Recordset = gdbTrab.OpenRecordset("Information", DAO.RecordsetTypeEnum.dbOpenDynaset)
        Assert.True(rs.EOF)
        rs.Close()
    End Sub

    ''' <summary>
    ''' A value written by a device's MDBFunInt_UpdateConfig* through DAO is read back by
    ''' MDBFunSng_GetValueFromConfig through OleDb.
    ''' </summary>
    <Fact>
    Public Sub Config_ValueWrittenThroughDaoIsReadThroughOleDb()
        ModSub_CopiaTabela("WTC211_Config", gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", "WTC211_Config")
        Dim rs As DAO.Recordset = gdbTrab.OpenRecordset("WTC211_Config", DAO.RecordsetTypeEnum.dbOpenDynaset)
        Assert.False(rs.EOF)
        Dim strMnemonico As String = rs!Mnemonico
        rs.Close()

        Assert.Equal(1, MDBFunInt_UpdateConfigWTC211(strMnemonico, 12.5))

        Dim strSQL As String = "SELECT * FROM [WTC211_Config] WHERE Mnemonico = '" & strMnemonico & "' ;"
        Assert.Equal(12.5!, MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico"))
    End Sub

    <Fact>
    Public Sub Config_MissingRowOrTableReadsAsMinusOne()
        Dim strTrab As String = gstrAppPathDB & "Trab.mdb"

        Assert.Equal(-1.0!, MDBFunSng_GetValueFromConfig(strTrab, "SELECT * FROM [Equipamento] WHERE Nome = 'none' ;", "Mnemonico"))
        Assert.Equal(-1.0!, MDBFunSng_GetValueFromConfig(strTrab, "SELECT * FROM [Nothing_Config] ;", "Mnemonico"))
    End Sub

    ''' <summary>The lookups of Constante.mdb, through the Jet SQL the code writes (bare Index, text case).</summary>
    <Fact>
    Public Sub Constante_LookupsOfModelsAndSerialSettings()
        Assert.Equal("9600", MDB_FunStrBaudRate(3))
        Assert.Equal(4, MDB_FunIntBaudRate(19200))
        Assert.Equal(1, MDB_FunIntParidade("even"))
        Assert.Equal(31, MDB_FunIntGetIDDevice("WTC211", 1))
        Assert.Equal(0, MDB_FunIntGetIDDevice("WTC211", 9))
    End Sub

    ''' <summary>Tables and fields the code adds, copies and drops in the working database.</summary>
    <Fact>
    Public Sub Tables_FieldsAreAddedAndTablesCopiedAndDropped()
        Mod_SubAdicionaCampo(gdbTrab, "Information", "Date_Time_Text", DAO.DataTypeEnum.dbText, 255, True, False, False)
        Assert.True(MOD_FunBool_CampoExistente(gdbTrab, "Information", "Date_Time_Text"))

        Assert.True(Mod_CopiaEstruturaTabela(gdbConst, gdbTrab, "BaudRate", "BaudRate_Copia", True))
        Dim rs As DAO.Recordset = gdbTrab.OpenRecordset("BaudRate_Copia", DAO.RecordsetTypeEnum.dbOpenDynaset)
        Assert.True(rs.EOF)
        Assert.Equal(2, rs.Fields.Count)
        rs.Close()

        ModSub_DeletaTabela(gdbTrab, "BaudRate_Copia")
        Assert.False(Mod_FunBool_TabelaExiste(gdbTrab, "BaudRate_Copia"))
        Assert.False(Mod_CopiaEstruturaTabela(gdbConst, gdbTrab, "Nothing", "Nothing2", False))
    End Sub

End Class
