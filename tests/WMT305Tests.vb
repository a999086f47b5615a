Imports System.IO
Imports Xunit
Imports Garravel

''' <summary>
''' WMT305/WMT306: the database side of the configuration jobs (Mod_WMT305), on SQLite files made
''' through the program's DAO stand-in.
''' </summary>
Public Class WMT305Tests

    Private Shared Function NovoBanco(ByRef pstrArquivo As String) As DAO.Database
        pstrArquivo = Path.Combine(Path.GetTempPath(), "wmt305_" & Guid.NewGuid().ToString("N") & ".mdb")
        Return New DAO.DBEngine().CreateDatabase(pstrArquivo, "")
    End Function

    Private Shared Sub CriaTabela(ByVal db As DAO.Database, ByVal pstrTabela As String, ByVal ParamArray pobjLinhas() As Object)
        db.Execute("CREATE TABLE [" & pstrTabela & "] (Mnemonico TEXT(20) COLLATE NOCASE, Valor SINGLE DEFAULT 0, Offset SHORT DEFAULT 0)")
        Dim rs As DAO.Recordset = db.OpenRecordset(pstrTabela, DAO.RecordsetTypeEnum.dbOpenDynaset)
        For i As Integer = 0 To pobjLinhas.Length - 1 Step 2
            rs.AddNew()
            rs.Fields("Mnemonico").Value = pobjLinhas(i)
            rs.Fields("Valor").Value = pobjLinhas(i + 1)
            rs.Update()
        Next
        rs.Close()
    End Sub

    Private Shared Function Valor(ByVal db As DAO.Database, ByVal pstrTabela As String, ByVal pstrMnemonico As String) As Single
        Return Mod_WMT305.MDBFunSng_GetValorTabelaWMT305(db, pstrTabela, pstrMnemonico)
    End Function

    ' Trab.mdb with the open equipment (Equipamento) and its _Config/_Modbus tables.
    Private Shared Function NovoTrab(ByVal pobjConfig() As Object, ByVal pobjModbus() As Object) As String
        Dim strArquivo As String = ""
        gdbTrab = NovoBanco(strArquivo)
        gdbTrab.Execute("CREATE TABLE Equipamento (EqId LONG, Nome TEXT(50) COLLATE NOCASE)")
        Dim rs As DAO.Recordset = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)
        rs.AddNew()
        rs.Fields("EqId").Value = 38
        rs.Fields("Nome").Value = "WMT305"
        rs.Update()
        rs.Close()
        CriaTabela(gdbTrab, "WMT305_Config", pobjConfig)
        CriaTabela(gdbTrab, "WMT305_Modbus", pobjModbus)
        Return strArquivo
    End Function

    <Fact>
    Public Sub ConversaoDeVersao_LevaAsFrequenciasPeloTipoDeSinalDeCadaCurva()
        Dim strArquivo As String = ""
        Dim db As DAO.Database = NovoBanco(strArquivo)
        ' V1: uma frequência por curva; ALIN bit 2 = RF1 em defasagem, bit 3 = RF2 em defasagem.
        CriaTabela(db, "V1", "FRE1", 400, "FRE2", 500, "ALIN", 4 + 1)
        CriaTabela(db, "V2", "FRE1_DEF", 0, "FRE1_ATEN", 0, "FRE2_DEF", 0, "FRE2_ATEN", 0)
        Dim f1, f2, t1, t2 As Integer
        Assert.True(Mod_WMT305.Mod_Funbool_Get_FREQ1_FREQ2(db, "V1", f1, f2))
        Assert.True(Mod_WMT305.Mod_Funbool_GetTipoCurvaATENorDEF(db, "V1", t1, t2))
        Assert.Equal(-1, Mod_WMT305.MDBFunInt_Atualiza_FREQV2_WMT305(db, "V2", f1, f2, t1, t2))
        Assert.Equal(400.0F, Valor(db, "V2", "FRE1_DEF"))
        Assert.Equal(0.0F, Valor(db, "V2", "FRE1_ATEN"))
        Assert.Equal(500.0F, Valor(db, "V2", "FRE2_ATEN"))
        Assert.Equal(0.0F, Valor(db, "V2", "FRE2_DEF"))

        ' V2 para V1: RF1 em atenuação, RF2 em defasagem.
        CriaTabela(db, "V2b", "FRE1_DEF", 410, "FRE1_ATEN", 420, "FRE2_DEF", 430, "FRE2_ATEN", 440, "ALIN", 8)
        Dim g1, g2, g1c, g2c As Integer
        Assert.True(Mod_WMT305.Mod_Funbool_Get_ALL_FREQ_V2(db, "V2b", g1, g2, g1c, g2c))
        Assert.True(Mod_WMT305.Mod_Funbool_GetTipoCurvaATENorDEF(db, "V2b", t1, t2))
        Assert.Equal(-1, Mod_WMT305.MDBFunInt_Atualiza_FREQV1_WMT305(db, "V1", g1, g2, g1c, g2c, t1, t2))
        Assert.Equal(420.0F, Valor(db, "V1", "FRE1"))
        Assert.Equal(430.0F, Valor(db, "V1", "FRE2"))

        ' Uma tabela sem as frequências da versão não é convertida.
        Assert.False(Mod_WMT305.Mod_Funbool_Get_ALL_FREQ_V2(db, "V1", g1, g2, g1c, g2c))
        db.Close()
    End Sub

    <Fact>
    Public Sub UpdateConfig_GravaNoConfigDoEquipamentoAberto()
        NovoTrab(New Object() {"SPAL1", 0, "PDMA", 1}, New Object() {})
        Assert.Equal(1, Mod_WMT305.MDBFunInt_UpdateConfigWMT305("SPAL1", 12.5F))
        Assert.Equal(12.5F, Mod_WMT305.MDBFunSng_GetValorConfigWMT305("SPAL1"))
        Assert.Equal(1.0F, Mod_WMT305.MDBFunSng_GetValorConfigWMT305("PDMA"))
        ' Mnemônico ausente: -1, como MDBFunSng_GetValueFromConfig.
        Assert.Equal(-1.0F, Mod_WMT305.MDBFunSng_GetValorConfigWMT305("NAOEXISTE"))
        gdbTrab.Close()
    End Sub

    <Fact>
    Public Sub Status_LeOsRegistrosDoModbusEFalhaSemEles()
        NovoTrab(New Object() {}, New Object() {"SRF", 1, "SALAR", 2, "SSINT", 3, "SGERA", 8, "SSCO1", 1024 + 500})
        Dim srf, salar, ssint, sgera, simret, clog As Integer
        Assert.True(Mod_WMT305.funbln_GetStatusAlarm_WMT305(srf, salar, ssint, sgera))
        Assert.Equal(New Integer() {1, 2, 3, 8}, New Integer() {srf, salar, ssint, sgera})
        Assert.True(Mod_WMT305.funbln_GetStatusSimRet_WMT305(simret))
        Assert.Equal(1524, simret)
        ' Sem o registro CLOG a leitura do data logger falha e não altera o valor.
        clog = 7
        Assert.False(Mod_WMT305.funbln_GetStatusDataLogger_WMT305(clog))
        Assert.Equal(7, clog)
        gdbTrab.Close()
    End Sub

    <Fact>
    Public Sub AtualizaAllConfigTable_TrazATabelaDeReferenciaEMantemOsValores()
        Dim strConst As String = ""
        gdbConst = NovoBanco(strConst)
        CriaTabela(gdbConst, "WMT305_Config", "SPAL1", 0, "TEMPCOEF", 2.5)
        Dim strArquivo As String = ""
        Dim db As DAO.Database = NovoBanco(strArquivo)
        CriaTabela(db, "WMT305_Config", "SPAL1", 7, "VELHO", 1)
        Assert.Equal(-1, Mod_WMT305.MDBFunInt_AtualizaAllConfigTable_WMT305(db, "WMT305_Config", "WMT305", _
                                                                             Path.GetDirectoryName(strArquivo) & Path.DirectorySeparatorChar, Path.GetFileName(strArquivo)))
        Assert.Equal(7.0F, Valor(db, "WMT305_Config", "SPAL1"))
        Assert.Equal(2.5F, Valor(db, "WMT305_Config", "TEMPCOEF"))
        Assert.Equal(-1.0F, Valor(db, "WMT305_Config", "VELHO"))
        db.Close()
        gdbConst.Close()
    End Sub

End Class
