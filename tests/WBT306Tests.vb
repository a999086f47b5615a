Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports Garravel

''' <summary>
''' WBT306/WBT306A: the register map the program ships, the upload conversion and the unlock of the
''' adjustment registers (Mod_WBT306), and the calibration screen's frames and replies.
''' </summary>
Public Class WBT306Tests

    ' A Trab.mdb made of the shipped Constante.mdb (the WBT306 tables) with WBT306 as the open equipment.
    Private Shared Sub NovoTrab()
        Dim strPrograma As String = Path.GetDirectoryName(New Uri(GetType(frmMain).Assembly.CodeBase).LocalPath)
        Dim strPasta As String = Path.Combine(Path.GetTempPath(), "wbt306_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strPasta)
        File.Copy(Path.Combine(strPrograma, "Constante.mdb"), Path.Combine(strPasta, "Trab.mdb"))
        gstrAppPathDB = strPasta & Path.DirectorySeparatorChar
        gdbTrab = New DAO.DBEngine().OpenDatabase(gstrAppPathDB & "Trab.mdb")
        gdbConst = gdbTrab
        gdbTrab.Execute("CREATE TABLE Equipamento (EqId LONG, Nome TEXT(50) COLLATE NOCASE)")
        gdbTrab.Execute("INSERT INTO Equipamento (EqId, Nome) VALUES (19, 'WBT306')")
    End Sub

    Private Shared Function Valor(ByVal pstrTabela As String, ByVal pstrMnemonico As String) As Single
        Dim rs As DAO.Recordset = gdbTrab.OpenRecordset("SELECT * FROM [" & pstrTabela & "] WHERE Mnemonico = '" & pstrMnemonico & "'")
        Valor = CSng(rs.Fields("Valor").Value)
        rs.Close()
    End Function

    Private Shared Function Contagem(ByVal pstrSQL As String) As Integer
        Dim rs As DAO.Recordset = gdbTrab.OpenRecordset(pstrSQL)
        Contagem = 0
        Do While Not rs.EOF
            Contagem += 1
            rs.MoveNext()
        Loop
        rs.Close()
    End Function

    ''' <summary>
    ''' The upload reads as many registers from offset 0 as _Modbus has Pertence rows, and the
    ''' download writes the Escrita rows in blocks of consecutive offsets: the Pertence rows must run
    ''' from 0 without a gap, DA1..DA4 (one function 16 write) must follow each other, and the
    ''' registers the screens name by address must sit there.
    ''' </summary>
    <Fact>
    Public Sub MapaDeRegistros_PertenceSemLacunasEEnderecosFixos()
        NovoTrab()
        Dim rs As DAO.Recordset = gdbTrab.OpenRecordset("SELECT * FROM [WBT306_Modbus] WHERE Pertence = -1 ORDER BY Offset ASC")
        Dim intEsperado As Integer = 0
        Do While Not rs.EOF
            Assert.Equal(intEsperado, CInt(rs.Fields("Offset").Value))
            Assert.Equal(40001 + intEsperado, CInt(rs.Fields("Modbus_End").Value))
            intEsperado += 1
            rs.MoveNext()
        Loop
        rs.Close()
        Assert.Equal(11, Mod_DataBase.MDB_FunGetOffsetFromMnemonico("STS", "WBT306"))
        Assert.Equal(1, Mod_DataBase.MDB_FunGetOffsetFromMnemonico("CM", "WBT306"))
        Assert.Equal(6, Mod_DataBase.MDB_FunGetOffsetFromMnemonico("CCOR", "WBT306"))
        Dim intDA1 As Integer = Mod_WBT306.MDBFunInt_GetOffsetWBT306("DA1")
        Assert.Equal(intDA1 + 3, Mod_WBT306.MDBFunInt_GetOffsetWBT306("DA4"))
        Assert.Equal(-1, Mod_WBT306.MDBFunInt_GetOffsetWBT306("NAOEXISTE"))
        ' The 50 points of each linearization table are there for the grids.
        Assert.Equal(200, Contagem("SELECT * FROM [WBT306_Config] WHERE Mnemonico LIKE 'LIN%'"))
        gdbTrab.Close()
    End Sub

    ''' <summary>
    ''' Upload: each _Modbus register with Pertence goes to its _Config row; decimal rows are divided
    ''' by the PDMA power of ten, and values from 32767 up keep their two's complement form (65536
    ''' minus the scaled magnitude), which the download turns back into the register.
    ''' </summary>
    <Fact>
    Public Sub Upload_CopiaParaConfigComPontoDecimal()
        NovoTrab()
        gdbTrab.Execute("UPDATE [WBT306_Modbus] SET Valor = 1234 WHERE Mnemonico = 'ENGH'")
        gdbTrab.Execute("UPDATE [WBT306_Modbus] SET Valor = 65526 WHERE Mnemonico = 'OSETMA'")
        gdbTrab.Execute("UPDATE [WBT306_Modbus] SET Valor = 65535 WHERE Mnemonico = 'DAL1'")
        gdbTrab.Execute("UPDATE [WBT306_Modbus] SET Valor = 77 WHERE Mnemonico = 'DA1'")

        Assert.True(Mod_WBT306.Mod_Funbool_UpdateUploadWBT306(1, "WBT306"))

        Assert.Equal(123.4F, Valor("WBT306_Config", "ENGH"), 3)
        Assert.Equal(65535.0F, Valor("WBT306_Config", "OSETMA"))
        Assert.Equal(65535.0F, Valor("WBT306_Config", "DAL1"))
        ' The adjustment registers stay out of the upload until they are unlocked.
        Assert.Equal(0.0F, Valor("WBT306_Config", "DA1"))
        gdbTrab.Close()
    End Sub

    ''' <summary>
    ''' Unlocking the adjustments (Config's password, the calibration screen) gives the calibration
    ''' registers Pertence in both tables, so the upload reads them and the download sends them;
    ''' locking takes them out again.
    ''' </summary>
    <Fact>
    Public Sub Ajustes_DesbloqueioIncluiOsRegistrosDeCalibracao()
        NovoTrab()
        Dim intTravado As Integer = Contagem("SELECT * FROM [WBT306_Modbus] WHERE Pertence = -1")
        Mod_WBT306.fun_blnCtrlShowRegCalibWBT306(True)
        Assert.Equal(intTravado + 8, Contagem("SELECT * FROM [WBT306_Modbus] WHERE Pertence = -1"))
        Assert.Equal(1, Contagem("SELECT * FROM [WBT306_Config] WHERE Mnemonico = 'DA4' AND Pertence = -1 AND Escrita = -1"))

        gdbTrab.Execute("UPDATE [WBT306_Modbus] SET Valor = 77 WHERE Mnemonico = 'DA1'")
        Assert.True(Mod_WBT306.Mod_Funbool_UpdateUploadWBT306(1, "WBT306"))
        Assert.Equal(77.0F, Valor("WBT306_Config", "DA1"))

        Mod_WBT306.fun_blnCtrlShowRegCalibWBT306(False)
        Assert.Equal(intTravado, Contagem("SELECT * FROM [WBT306_Modbus] WHERE Pertence = -1"))
        gdbTrab.Close()
    End Sub

    ' Raises a button's Click through the handlers the form joins to it.
    Private Shared Sub Clica(ByVal objBotao As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(objBotao, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Calibration step: online, a click queues the "@" frame (ID, "@", password, function code,
    ''' value in four bytes) under its CommandIndex; the reply's value, read back as
    ''' FunBln_WBT306_CalibrarFloat reads it, lands in the step's box. Offline nothing is queued.
    ''' </summary>
    <Fact>
    Public Sub Calibracao_EscalaXS_EnfileiraOQuadroEMostraAResposta()
        gbytID = 1
        gintSenhaCalibWBT306 = 258
        ReDim gAsyncCmmdSend(0)
        Dim frm As New frmWBT306_Calibracao()
        Try
            gintOnLineStatus = 0
            Clica(frm.cmdZeroEscalaXS)
            Assert.Equal(0, UBound(gAsyncCmmdSend))

            gintOnLineStatus = 1
            frm.nUDZeroEscalaXS.Value = 10000
            Clica(frm.cmdZeroEscalaXS)
            Assert.Equal(1, UBound(gAsyncCmmdSend))
            Dim strQuadro As String = gAsyncCmmdSend(1).Buffer
            Assert.Equal(CInt(gcstAsyncOLSendCalibWBT306ZeroEscalaXS), CInt(gAsyncCmmdSend(1).CommandIndex))
            Assert.Equal(Chr(1) & "@" & Chr(1) & Chr(2) & Chr(enumWBT300_ComandoExec.ESCALAXS_ZERO), Left(strQuadro, 5))
            Dim bytValor() As Byte = {CByte(Asc(Mid(strQuadro, 9, 1))), CByte(Asc(Mid(strQuadro, 8, 1))), CByte(Asc(Mid(strQuadro, 7, 1))), CByte(Asc(Mid(strQuadro, 6, 1)))}
            Dim sngValor As Single
            FunBln_Convert_4BytesToFloat(bytValor, sngValor)
            Assert.Equal(10000.0F, sngValor)

            frm.SubAtualizaValorCalib(Asc(Mid(strQuadro, 5, 1)), 1234, 0)
            Assert.Equal(CStr(1234.0F), frm.txtZeroEscalaXS.Text)
            Assert.Equal(DefColorOK, frm.txtZeroEscalaXS.BackColor)
        Finally
            gintOnLineStatus = 0
            frm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Login: the device's answer to the password frame (function code 0) unlocks the screen for
    ''' the logged user; level 0 gets the general and control tabs, without the serial tab.
    ''' </summary>
    <Fact>
    Public Sub Calibracao_RespostaDaSenha_LiberaATela()
        Dim frm As New frmWBT306_Calibracao()
        Try
            Assert.Equal(4, frm.tabCalibracao.TabPages.Count)
            frm.SubAtualizaValorCalib(enumWBT300_ComandoExec.SENHA, 0, 0)
            Assert.True(frm.cmdSalvar.Enabled)
            Assert.True(frm.cmdDefault.Enabled)
            Assert.Equal(2, frm.tabCalibracao.TabPages.Count)
            Assert.False(frm.tabCalibracao.TabPages.Contains(frm.TabTrocaSerial))
        Finally
            frm.Dispose()
        End Try
    End Sub

End Class
