Option Strict Off
Option Explicit On

Imports System.IO
Imports Xunit
Imports Garravel

''' <summary>
''' WBT306/WBT306A, opened as frmSelecEquip leaves it (ApoioModelo.AbreModelo): the Explorer's
''' tree, the configuration screen and its linearization tables, download and upload through the
''' communication screen, the unlock of the adjustment registers, the status LEDs, the calibration
''' screen and the data log, each through the program's own routines and, online, the device stand-in.
''' </summary>
Public Class WBT306Tests

    Private Shared Function Forms() As Garravel.My.MyProject.MyForms
        Return Garravel.My.MyProject.Forms
    End Function

    Private Shared Sub AbreWBT306()
        ApoioModelo.AbreModelo(19, "WBT306", 1)
    End Sub

    Private Shared Sub Fecha(ByVal ParamArray pstrTelas() As String)
        For Each strTela As String In pstrTelas
            For Each objForm As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form)().ToList()
                If objForm.Name = strTela Then objForm.Close()
            Next
        Next
    End Sub

    ' The LED of a status widget: its one StopLight's one Bulb.
    Private Shared Function Aceso(ByVal objWidget As Object) As Boolean
        Dim objLuz As Object = objWidget.Widget.DeviceList.Item(0)
        Return objLuz.BulbList.GetBulb(0).IsActive
    End Function

    Private Shared Function Celula(ByVal objGrid As System.Windows.Forms.DataGridView, ByVal pintLinha As Integer) As String
        Return CDbl(objGrid.Rows(pintLinha).Cells(1).Value) & "/" & CDbl(objGrid.Rows(pintLinha).Cells(2).Value)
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
    ''' The Explorer opens with the configuration screen, and its tree's nodes open the status, chart
    ''' and data log screens (offline, as frmMain's route leaves it).
    ''' </summary>
    <Fact>
    Public Sub Explorer_ArvoreAbreAsTelas()
        AbreWBT306()
        Dim frm As frmWBT306_Explorer = Forms.frmWBT306_Explorer
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() frm.Show()))
            Assert.True(Mod_General.MGE_CheckIsFormOpened("frmWBT306_Config"))
            For Each strNo As String In New String() {"nVizualizarStatus", "nGrafico", "nLogDados"}
                Assert.Empty(ProgramaTeste.FechaCaixas(Sub() frm.trwWBT306Config.SelectedNode = frm.trwWBT306Config.Nodes.Find(strNo, True)(0)))
            Next
            Assert.True(Mod_General.MGE_CheckIsFormOpened("frmWBT306_MonitoraStatus"))
            Assert.True(Mod_General.MGE_CheckIsFormOpened("frmWBT306_Chart"))
            Assert.True(Mod_General.MGE_CheckIsFormOpened("frmWBT306_DataLog"))
        Finally
            Fecha("frmWBT306_MonitoraStatus", "frmWBT306_Chart", "frmWBT306_DataLog", "frmWBT306_Config", "frmWBT306_Explorer")
        End Try
    End Sub

    ''' <summary>
    ''' The configuration screen shows _Config (the 50 points of each linearization table in its
    ''' grids), and saving writes the edited values back: 12.5 goes in as the text '12,5' of the
    ''' user's locale and must read back as 12.5.
    ''' </summary>
    <Fact>
    Public Sub Config_MostraEditaESalva()
        AbreWBT306()
        ApoioModelo.DefineValor("WBT306_Config", "LINOXS02", 250)
        Dim frm As frmWBT306_Config = Forms.frmWBT306_Config
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() frm.Show()))
            Assert.True(frm.FunBlnUpdateControlsWBT306())
            Assert.Equal(50, frm.dgViewLinXS.Rows.Count)
            Assert.Equal(50, frm.dgViewLinRS.Rows.Count)
            Assert.Equal(250.0, CDbl(frm.dgViewLinXS.Rows(1).Cells(2).Value))

            frm.cmbPontoDecimal.SelectedIndex = 1
            frm.nUpDowIndMax.Value = 12.5D
            Assert.True(frm.FunBlnSalvarConfigDB_WBT306())
            Assert.Equal(12.5!, ApoioModelo.Valor("WBT306_Config", "ENGH"))
            Assert.Equal(250.0!, ApoioModelo.Valor("WBT306_Config", "LINOXS02"))
        Finally
            Fecha("frmWBT306_Config")
        End Try
    End Sub

    ''' <summary>
    ''' Download and upload queued by the communication screen go through the executor to the
    ''' device: the download writes the settings, the upload reads them back into _Config.
    ''' </summary>
    <Fact>
    Public Sub DownloadEUpload_PelaTelaDeComunicacao()
        AbreWBT306()
        ApoioModelo.DefineValor("WBT306_Config", "SPAL1", 75)
        Using objDevice As New DispositivoStandIn(19)
            Mod_Comm.gintOnLineStatus = 1
            Dim frm As frmWBT306_Dwl_Up = Forms.frmWBT306_Dwl_Up
            Try
                Assert.Empty(ProgramaTeste.FechaCaixas(Sub() frm.Show()))
                frm.cmdDownload.PerformClick()
                Assert.Equal(Mod_Comm.gcstAsyncOLDownloadOnlineWBT306, ApoioModelo.UltimoComando().CommandIndex)
                Assert.Empty(ProgramaTeste.Executa(ApoioModelo.UltimoComando().CommandIndex, ApoioModelo.UltimoComando().Buffer))
                ' The writable block starts at the decimal point register (PDMA).
                Assert.Contains(String.Format(" 01 10 00 {0:X2} ", ApoioModelo.Offset("WBT306_Config", "PDMA")), objDevice.Registro())

                ApoioModelo.DefineValor("WBT306_Config", "SPAL1", 0)
                frm.cmdUpload.PerformClick()
                Assert.Equal(Mod_Comm.gcstAsyncOLSendUploadWBT306, ApoioModelo.UltimoComando().CommandIndex)
                Assert.Empty(ProgramaTeste.Executa(ApoioModelo.UltimoComando().CommandIndex, ApoioModelo.UltimoComando().Buffer))
            Finally
                Mod_Comm.gintOnLineStatus = 0
                Fecha("frmWBT306_Dwl_Up")
            End Try
        End Using
        Assert.Equal(75.0!, ApoioModelo.Valor("WBT306_Config", "SPAL1"))
    End Sub

    ''' <summary>
    ''' frmMain's Download (answered Yes) with the configuration screen open sends what it shows: a
    ''' linearization cell still being edited is saved before the command is queued.
    ''' </summary>
    <Fact>
    Public Sub Download_PeloMenuLevaACelulaEmEdicao()
        AbreWBT306()
        Dim frm As frmWBT306_Config = Forms.frmWBT306_Config
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() frm.Show()))
            frm.dgViewLinXS.CurrentCell = frm.dgViewLinXS.Rows(1).Cells(2)
            frm.dgViewLinXS.BeginEdit(True)
            frm.dgViewLinXS.EditingControl.Text = "300"
            ' Online, the Download menu on, as Sub_GoOnline leaves them.
            Mod_Comm.gintOnLineStatus = 1
            Forms.frmMain.sub_AjustaMenuToolBar(Forms.frmMain.MnuDownload, , True)
            Assert.Single(ApoioTela.RespondeCaixas(Sub() Forms.frmMain.MnuDownload.PerformClick(), "Yes"))
            Assert.Equal(Mod_Comm.gcstAsyncOLDownloadOnlineWBT306, ApoioModelo.UltimoComando().CommandIndex)
            Assert.Equal(300.0!, ApoioModelo.Valor("WBT306_Config", "LINOXS02"))
        Finally
            Mod_Comm.gintOnLineStatus = 0
            ReDim Mod_Comm.gAsyncCmmdSend(0)
            Fecha("frmWBT306_Config")
        End Try
    End Sub

    ''' <summary>
    ''' Download with an empty value (Null Valor) in a written row: the download completes, the
    ''' register gets 0, and the upload brings the 0 back.
    ''' </summary>
    <Fact>
    Public Sub Download_ValorVazioVaiComoZero()
        AbreWBT306()
        ApoioModelo.DefineValor("WBT306_Config", "SPAL1", 75)
        Using objDevice As New DispositivoStandIn(19)
            Mod_Comm.gintOnLineStatus = 1
            Dim frm As frmWBT306_Dwl_Up = Forms.frmWBT306_Dwl_Up
            Try
                Assert.Empty(ProgramaTeste.FechaCaixas(Sub() frm.Show()))
                frm.cmdDownload.PerformClick()
                Assert.Empty(ProgramaTeste.Executa(ApoioModelo.UltimoComando().CommandIndex, ApoioModelo.UltimoComando().Buffer))

                gdbTrab.Execute("UPDATE [WBT306_Config] SET Valor = NULL WHERE Mnemonico = 'SPAL1'")
                frm.cmdDownload.PerformClick()
                Assert.Equal(Mod_Comm.gcstAsyncOLDownloadOnlineWBT306, ApoioModelo.UltimoComando().CommandIndex)
                Assert.Empty(ProgramaTeste.Executa(ApoioModelo.UltimoComando().CommandIndex, ApoioModelo.UltimoComando().Buffer))

                frm.cmdUpload.PerformClick()
                Assert.Empty(ProgramaTeste.Executa(ApoioModelo.UltimoComando().CommandIndex, ApoioModelo.UltimoComando().Buffer))
            Finally
                Mod_Comm.gintOnLineStatus = 0
                Fecha("frmWBT306_Dwl_Up")
            End Try
        End Using
        Assert.Equal(0.0!, ApoioModelo.Valor("WBT306_Config", "SPAL1"))
    End Sub

    ''' <summary>
    ''' Upload: decimal rows are divided by the PDMA power of ten, and values from 32767 up keep their
    ''' two's complement form (65536 minus the scaled magnitude), which the download turns back into
    ''' the register; the adjustment registers stay out until they are unlocked.
    ''' </summary>
    <Fact>
    Public Sub Upload_PontoDecimalEComplementoDeDois()
        AbreWBT306()
        ApoioModelo.DefineValor("WBT306_Modbus", "ENGH", 1234)
        ApoioModelo.DefineValor("WBT306_Modbus", "OSETMA", 65526)
        ApoioModelo.DefineValor("WBT306_Modbus", "DA1", 77)

        Assert.True(Mod_WBT306.Mod_Funbool_UpdateUploadWBT306(1, "WBT306"))

        Assert.Equal(123.4!, ApoioModelo.Valor("WBT306_Config", "ENGH"), 3)
        Assert.Equal(65535.0!, ApoioModelo.Valor("WBT306_Config", "OSETMA"))
        Assert.Equal(0.0!, ApoioModelo.Valor("WBT306_Config", "DA1"))
    End Sub

    ''' <summary>
    ''' The unlock frame (Config's password, CommandIndex 522) goes to the device; its answer with the
    ''' adjustments enabled gives the calibration registers Pertence, so the upload and the download
    ''' take them.
    ''' </summary>
    <Fact>
    Public Sub Ajustes_DesbloqueioPeloEquipamento()
        AbreWBT306()
        Dim intTravado As Integer = Contagem("SELECT * FROM [WBT306_Modbus] WHERE Pertence = -1")
        Using objDevice As New DispositivoStandIn(19)
            Mod_Comm.gintOnLineStatus = 1
            Mod_General.gintSenhaCalibWBT306 = 9999
            Try
                Dim strQuadro As String = Chr(1) & "@" & Chr(9999 \ 256) & Chr(9999 Mod 256) & "7" & New String(Chr(0), 4)
                Assert.Empty(ProgramaTeste.Executa(Mod_Comm.gcstAsyncOLSendCalibWBT306SenhaLibReg, strQuadro))
                Assert.Contains(" 01 40 27 0F 37 00 00 00 00", objDevice.Registro())
            Finally
                Mod_Comm.gintOnLineStatus = 0
                Fecha("frmWBT306_Config")
            End Try
        End Using
        Assert.Equal(intTravado + 8, Contagem("SELECT * FROM [WBT306_Modbus] WHERE Pertence = -1"))
        Assert.Equal(1, Contagem("SELECT * FROM [WBT306_Config] WHERE Mnemonico = 'DA4' AND Pertence = -1"))
    End Sub

    ''' <summary>
    ''' The status screen lights the alarm and relay LEDs from the STA and STR words that the polling
    ''' stores in _Modbus, and darkens them again.
    ''' </summary>
    <Fact>
    Public Sub Status_LedsDeAlarmeERele()
        AbreWBT306()
        Dim frm As frmWBT306_MonitoraStatus = Forms.frmWBT306_MonitoraStatus
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() frm.Show()))
            ApoioModelo.DefineValor("WBT306_Modbus", "STA", 2)
            ApoioModelo.DefineValor("WBT306_Modbus", "STR", &H101)
            Assert.True(frm.funblnUpdateStatusALarm())
            Assert.False(Aceso(frm.VbWidgetAl1C1))
            Assert.True(Aceso(frm.VbWidgetAl2C1))
            Assert.True(Aceso(frm.VbWSRRele1))
            Assert.False(Aceso(frm.VbWSRRele2))
            Assert.True(Aceso(frm.VbWSRA1R1))

            ApoioModelo.DefineValor("WBT306_Modbus", "STR", 0)
            Assert.True(frm.funblnUpdateStatusALarm())
            Assert.False(Aceso(frm.VbWSRRele1))
        Finally
            Fecha("frmWBT306_MonitoraStatus")
        End Try
    End Sub

    ''' <summary>
    ''' Calibration: the screen loads the stored DA values; the device's answer to the password frame
    ''' unlocks it for the logged user; a step clicked online goes to the device through the executor
    ''' and its answer lands in the step's box. Offline a click queues nothing.
    ''' </summary>
    <Fact>
    Public Sub Calibracao_SenhaEPassoPeloEquipamento()
        AbreWBT306()
        ApoioModelo.DefineValor("WBT306_Config", "DA2", 12)
        Dim frm As frmWBT306_Calibracao = Forms.frmWBT306_Calibracao
        Using objDevice As New DispositivoStandIn(19)
            Try
                Assert.Empty(ProgramaTeste.FechaCaixas(Sub() frm.Show()))
                Assert.Equal(12D, frm.nDUDA2.Value)

                frm.cmdZeroAD1.PerformClick()
                Assert.Equal(0, UBound(Mod_Comm.gAsyncCmmdSend))

                Mod_Comm.gintOnLineStatus = 1
                Forms.frmADLogger.loggedLevel = 0
                Mod_General.gintSenhaCalibWBT306 = 258
                Assert.Empty(ProgramaTeste.Executa(Mod_Comm.gcstAsyncOLSendSenhaCalibWBT306, Chr(1) & "@" & Chr(1) & Chr(2) & New String(Chr(0), 5)))
                Assert.True(frm.gbCalibracao.Visible)
                Assert.False(frm.tabCalibracao.TabPages.Contains(frm.TabTrocaSerial))

                frm.tabCalibracao.SelectedTab = frm.tabGeral
                frm.cmdZeroAD1.PerformClick()
                Assert.Equal(Mod_Comm.gcstAsyncOLSendCalibWBT306ZeroAD1, ApoioModelo.UltimoComando().CommandIndex)
                Assert.Empty(ProgramaTeste.Executa(ApoioModelo.UltimoComando().CommandIndex, ApoioModelo.UltimoComando().Buffer))
                Assert.Contains(" 01 40 01 02 07 00 00 00 00", objDevice.Registro())
                ' The stand-in measures nothing: it answers 0.
                Assert.Equal("0", frm.txtZeroAD1.Text)
                Assert.Equal(DefColorOK, frm.txtZeroAD1.BackColor)
            Finally
                Mod_Comm.gintOnLineStatus = 0
                frm.Close()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Calibration's new buttons, logged in as an internal user: the XS/RS scale steps send their values
    ''' and show the device's answers in their boxes, the fourth's exchange recording step 2 in the ADLogger; Save goes out;
    ''' Default, answered Yes, goes out and lights its box; the serial is written, and read back by 11h into its box.
    ''' </summary>
    <Fact>
    Public Sub Calibracao_EscalasSalvarDefaultESerial()
        AbreWBT306()
        Dim strADLog As String = Path.Combine(Path.GetTempPath(), "wbt306" & Guid.NewGuid().ToString("N") & ".mdb")
        File.Copy(Path.Combine(Path.GetDirectoryName(GetType(frmMain).Assembly.Location), "ADLog.mdb"), strADLog)
        Dim strADLogAntes As String = Mod_General.strADLogDBPath
        Dim bytNivelAntes As Byte = Forms.frmADLogger.loggedLevel
        Dim frm As frmWBT306_Calibracao = Forms.frmWBT306_Calibracao
        Using objDevice As New DispositivoStandIn(19, "--serial 4711")
            Try
                Assert.Empty(ProgramaTeste.FechaCaixas(Sub() frm.Show()))
                Mod_Comm.gintOnLineStatus = 1
                Forms.frmADLogger.loggedLevel = 1
                Mod_General.gintSenhaCalibWBT306 = 258
                Assert.Empty(ProgramaTeste.Executa(Mod_Comm.gcstAsyncOLSendSenhaCalibWBT306, Chr(1) & "@" & Chr(1) & Chr(2) & New String(Chr(0), 5)))
                Mod_General.strADLogDBPath = strADLog

                frm.tabCalibracao.SelectedTab = frm.TabTrocaSerial
                frm.nUDSerial.Value = 1234
                frm.cmdEnviarSerial.PerformClick()
                Assert.Empty(ProgramaTeste.Executa(ApoioModelo.UltimoComando().CommandIndex, ApoioModelo.UltimoComando().Buffer))
                Assert.Contains(" 01 40 01 02 11 04 D2 00 00", objDevice.Registro())
                frm.cmdLerSerial.PerformClick()
                Assert.Empty(ProgramaTeste.Executa(ApoioModelo.UltimoComando().CommandIndex, ApoioModelo.UltimoComando().Buffer))
                Assert.Equal("4711", frm.txtSerial.Text)

                frm.tabCalibracao.SelectedTab = frm.tabGeral
                Responde(Sub() frm.cmdDefault.PerformClick())
                Assert.Equal(Mod_Comm.gcstAsyncOLSendCalibWBT306Default, ApoioModelo.UltimoComando().CommandIndex)
                Assert.Empty(ProgramaTeste.Executa(ApoioModelo.UltimoComando().CommandIndex, ApoioModelo.UltimoComando().Buffer))
                Assert.Contains(" 01 40 01 02 13 00 00 00 00", objDevice.Registro())
                Assert.Equal(Mod_General.DefColorOK, frm.txtDefaultSent.BackColor)

                frm.nUDZeroEscalaXS.Value = 100
                For Each objBotao As System.Windows.Forms.Button In New System.Windows.Forms.Button() {frm.cmdZeroEscalaXS, frm.cmdSpanEscalaXS, frm.cmdZeroEscalaRS}
                    objBotao.PerformClick()
                    Assert.Empty(ProgramaTeste.Executa(ApoioModelo.UltimoComando().CommandIndex, ApoioModelo.UltimoComando().Buffer))
                Next
                ' The fourth box filled: the step's own exchange asks and records step 2.
                frm.cmdSpanEscalaRS.PerformClick()
                Assert.Equal(2, Responde(Sub() Mod_Comm.MDOSub_OnlineCmdAssincrono(ApoioModelo.UltimoComando().CommandIndex, ApoioModelo.UltimoComando().Buffer, 1000)).Count)
                ' 100 as the float 42C80000, after the password and the step code 1.
                Assert.Contains(" 01 40 01 02 01 42 C8 00 00", objDevice.Registro())
                Assert.Equal({"0", "0", "0", "0"}, {frm.txtZeroEscalaXS.Text, frm.txtSpanEscalaXS.Text, frm.txtZeroEscalaRS.Text, frm.txtSpanEscalaRS.Text})

                ' Save (the boxes still filled, it asks again: closed, nothing more is recorded).
                frm.cmdSalvar.PerformClick()
                ProgramaTeste.Executa(ApoioModelo.UltimoComando().CommandIndex, ApoioModelo.UltimoComando().Buffer)
                Assert.Contains(" 01 40 01 02 12 00 00 00 00", objDevice.Registro())
            Finally
                Mod_Comm.gintOnLineStatus = 0
                Mod_General.strADLogDBPath = strADLogAntes
                Forms.frmADLogger.loggedLevel = bytNivelAntes
                frm.Close()
            End Try
        End Using
        Dim objLog As DAO.Database = New DAO.DBEngine().OpenDatabase(strADLog)
        Dim rs As DAO.Recordset = objLog.OpenRecordset("SELECT * FROM WBT306Log WHERE Serial = 1234")
        Assert.False(rs.EOF)
        Assert.Equal(0, CInt(rs.Fields("Zero Escala XS").Value))
        rs.Close()
        objLog.Close()
    End Sub

    ''' <summary>
    ''' Data log: a new .Log file made as the New button makes it, and Registrar, online, records the
    ''' reading that _Modbus holds (XS, RS, the current channel) as a row of the file and of the grid;
    ''' values typed under ºBrix Mel and ºBrix Massa in the second row are saved to their own fields of
    ''' that row's record.
    ''' </summary>
    <Fact>
    Public Sub DataLog_RegistraALeitura()
        AbreWBT306()
        ApoioModelo.DefineValor("WBT306_Modbus", "CXSV", 1500)
        Dim strPasta As String = Path.Combine(Path.GetTempPath(), "wbt306" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strPasta)
        Mod_DataBase.ModSub_CriaBancoDeDados(strPasta & "\", "teste.Log", True, False, ".Log")
        Dim dbLog As DAO.Database = UpgradeSupport.DAODBEngine_definst.OpenDatabase(Path.Combine(strPasta, "teste.Log"))
        Mod_DataBase.ModSub_CopiaTabela("WBT306_Log", gdbTrab, dbLog, strPasta & "\", "teste.Log", "WBT306_Log")
        dbLog.Close()

        Dim frm As frmWBT306_DataLog = Forms.frmWBT306_DataLog
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() frm.Show()))
            frm.txtFilePath.Text = Path.Combine(strPasta, "teste.Log")
            Mod_General.gstrFilePathLOG = frm.txtFilePath.Text
            Mod_Comm.gintOnLineStatus = 1
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() frm.cmbLog.PerformClick()))
            Assert.Equal(1, frm.dgLog.Rows.Count)

            dbLog = UpgradeSupport.DAODBEngine_definst.OpenDatabase(Path.Combine(strPasta, "teste.Log"))
            Dim rs As DAO.Recordset = dbLog.OpenRecordset("SELECT * FROM [WBT306_Log]")
            Assert.False(rs.EOF)
            Assert.Equal(1500.0, CDbl(rs.Fields("XS").Value))
            rs.Close()
            dbLog.Close()

            ' Values typed in the second row go to that row's record, not the first's, each
            ' under its own column's field.
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub()
                                                       frm.cmbLog.PerformClick()
                                                       frm.dgLog.Rows(1).Cells("colBrixMel").Value = 11.5
                                                       frm.dgLog.Rows(1).Cells("colBrixMassa").Value = 5
                                                   End Sub))
            dbLog = UpgradeSupport.DAODBEngine_definst.OpenDatabase(Path.Combine(strPasta, "teste.Log"))
            rs = dbLog.OpenRecordset("SELECT * FROM [WBT306_Log] ORDER BY [Index] ASC")
            Assert.True(IsDBNull(rs.Fields("BrixMel").Value))
            rs.MoveNext()
            Assert.Equal({11.5, 5.0}, {CDbl(rs.Fields("BrixMel").Value), CDbl(rs.Fields("BrixMassa").Value)})
            rs.Close()
            dbLog.Close()
        Finally
            Mod_Comm.gintOnLineStatus = 0
            Mod_General.gstrFilePathLOG = ""
            Fecha("frmWBT306_DataLog")
        End Try
    End Sub

    ''' <summary>
    ''' Data log: opening an older log that lacks CanalCorrente adds that field and keeps what the rows
    ''' already hold in the fields they had (Nivel, Sel).
    ''' </summary>
    <Fact>
    Public Sub DataLog_AbreLogAntigoMantemOsValores()
        AbreWBT306()
        Dim strArquivo As String = Path.Combine(Path.GetTempPath(), "wbt306" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strArquivo)
        Mod_DataBase.ModSub_CriaBancoDeDados(strArquivo & "\", "antigo.log", True, False, ".log")
        strArquivo = Path.Combine(strArquivo, "antigo.log")
        Dim dbLog As DAO.Database = UpgradeSupport.DAODBEngine_definst.OpenDatabase(strArquivo)
        Mod_DataBase.ModSub_CopiaTabela("WBT306_Log", gdbTrab, dbLog, Path.GetDirectoryName(strArquivo) & "\", "antigo.log", "WBT306_Log")
        Dim rs As DAO.Recordset = dbLog.OpenRecordset("WBT306_Log")
        rs.AddNew()
        For Each strCampo As String In {"Index", "XS", "RS", "TempInterna", "Nivel"}
            rs.Fields(strCampo).Value = 7
        Next
        rs.Fields("Date_Time").Value = #3/1/2024 9:00:00 AM#
        rs.Fields("Selecionado").Value = False
        rs.Update()
        rs.Close()
        Mod_DataBase.ModSub_DeletaCampo(dbLog, "WBT306_Log", "CanalCorrente")
        dbLog.Close()

        Dim frm As frmWBT306_DataLog = Forms.frmWBT306_DataLog
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() frm.Show()))
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() frm.cmdExistente.PerformClick(), strArquivo))
            dbLog = UpgradeSupport.DAODBEngine_definst.OpenDatabase(strArquivo)
            rs = dbLog.OpenRecordset("SELECT * FROM [WBT306_Log]")
            Assert.Equal({7.0, 0.0}, {CDbl(rs.Fields("Nivel").Value), CDbl(rs.Fields("CanalCorrente").Value)})
            Assert.False(CBool(rs.Fields("Selecionado").Value))
            rs.Close()
            dbLog.Close()
        Finally
            Mod_General.gstrFilePathLOG = ""
            Fecha("frmWBT306_DataLog")
        End Try
    End Sub

    ''' <summary>
    ''' Data log chart, opened by the log screen's RSxT button: the end of the window shows on the
    ''' 24-hour clock, and after a scroll a start picked two days back selects a span of two days and
    ''' keeps it.
    ''' </summary>
    <Fact>
    Public Sub DataLog_GraficoMostraOPeriodoEscolhido()
        AbreWBT306()
        Dim strPasta As String = Path.Combine(Path.GetTempPath(), "wbt306" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strPasta)
        Mod_DataBase.ModSub_CriaBancoDeDados(strPasta & "\", "teste.Log", True, False, ".Log")
        Dim dbLog As DAO.Database = UpgradeSupport.DAODBEngine_definst.OpenDatabase(Path.Combine(strPasta, "teste.Log"))
        Mod_DataBase.ModSub_CopiaTabela("WBT306_Log", gdbTrab, dbLog, strPasta & "\", "teste.Log", "WBT306_Log")
        Dim rs As DAO.Recordset = dbLog.OpenRecordset("WBT306_Log")
        For Each datLinha As Date In {#3/1/2024 9:00:00 AM#, #3/3/2024 2:30:00 PM#}
            rs.AddNew()
            rs.Fields("Index").Value = If(datLinha.Day = 1, 1, 2)
            rs.Fields("Date_Time").Value = datLinha
            rs.Fields("XS").Value = 10
            rs.Update()
        Next
        rs.Close()
        dbLog.Close()

        Dim frm As frmWBT306_DataLog = Forms.frmWBT306_DataLog
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() frm.Show()))
            Mod_General.gstrFilePathLOG = Path.Combine(strPasta, "teste.Log")
            Mod_General.gstructDadosTrend.strPathFileHistoricoTrend = ""
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() frm.cmdGraficoRSxT.PerformClick()))
            Dim frmGrafico As frmWBT306_Chart_Log = Forms.frmWBT306_Chart_Log
            Assert.Equal("14:30:00", frmGrafico.lblTimeFinal.Text)

            Dim objEixo As Nevron.Chart.NAxis = frmGrafico.chartControl.Charts(0).Axis(Nevron.Chart.StandardAxis.PrimaryX)
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objEixo.ScrollBar.Value = #3/3/2024 2:28:00 PM#.ToOADate()))
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() frmGrafico.dtpDataInicial.Value = #3/1/2024 2:30:00 PM#))
            Assert.True(frmGrafico.optDias.Checked)
            Assert.Equal(2D, frmGrafico.nUDDias.Value)
            Assert.Equal(#3/1/2024 2:30:00 PM#, frmGrafico.dtpDataInicial.Value)
        Finally
            Mod_General.gstrFilePathLOG = ""
            Fecha("frmWBT306_Chart_Log", "frmWBT306_DataLog")
        End Try
    End Sub

    ''' <summary>
    ''' Data log: Lin XS, answered Yes, with only the rows of Index 0 and 3 ticked sends their XS and
    ''' ºBrix Massa to points 1 and 4 and zeroes points 2 and 3 of the unticked rows between.
    ''' </summary>
    <Fact>
    Public Sub DataLog_LinXSZeraOsPontosDasLinhasNaoMarcadas()
        AbreWBT306()
        Dim strPasta As String = Path.Combine(Path.GetTempPath(), "wbt306" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strPasta)
        Mod_DataBase.ModSub_CriaBancoDeDados(strPasta & "\", "teste.Log", True, False, ".Log")
        Dim dbLog As DAO.Database = UpgradeSupport.DAODBEngine_definst.OpenDatabase(Path.Combine(strPasta, "teste.Log"))
        Mod_DataBase.ModSub_CopiaTabela("WBT306_Log", gdbTrab, dbLog, strPasta & "\", "teste.Log", "WBT306_Log")
        Dim rs As DAO.Recordset = dbLog.OpenRecordset("WBT306_Log")
        For intIndex As Integer = 0 To 3
            rs.AddNew()
            rs.Fields("Index").Value = intIndex
            rs.Fields("Date_Time").Value = #3/1/2024 9:00:00 AM#.AddMinutes(intIndex)
            rs.Fields("XS").Value = 100 * (intIndex + 1)
            rs.Fields("BrixMassa").Value = intIndex + 1
            rs.Fields("Selecionado").Value = (intIndex = 0 Or intIndex = 3)
            rs.Update()
        Next
        rs.Close()
        dbLog.Close()
        For Each strPonto As String In {"LINIXS02", "LINOXS02", "LINIXS03", "LINOXS03"}
            ApoioModelo.DefineValor("WBT306_Config", strPonto, 77)
        Next

        Dim frm As frmWBT306_DataLog = Forms.frmWBT306_DataLog
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() frm.Show()))
            frm.txtFilePath.Text = Path.Combine(strPasta, "teste.Log")
            ApoioModelo.Responde(Sub() frm.cmbTransfLinXS.PerformClick())
            Assert.Equal({100.0F, 0, 0, 400}, {ApoioModelo.Valor("WBT306_Config", "LINIXS01"), ApoioModelo.Valor("WBT306_Config", "LINIXS02"), ApoioModelo.Valor("WBT306_Config", "LINIXS03"), ApoioModelo.Valor("WBT306_Config", "LINIXS04")})
            Assert.Equal({1.0F, 0, 0, 4}, {ApoioModelo.Valor("WBT306_Config", "LINOXS01"), ApoioModelo.Valor("WBT306_Config", "LINOXS02"), ApoioModelo.Valor("WBT306_Config", "LINOXS03"), ApoioModelo.Valor("WBT306_Config", "LINOXS04")})
        Finally
            Fecha("frmWBT306_DataLog")
        End Try
    End Sub

    ''' <summary>
    ''' Linearization table: the factor multiplies the BRIX column of every point; addition only
    ''' touches the points whose input is above zero.
    ''' </summary>
    <Fact>
    Public Sub Linearizacao_FatorNaColunaBrix()
        AbreWBT306()
        Dim frm As frmWBT306_Config = Forms.frmWBT306_Config
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() frm.Show()))
            frm.tabWBT306.SelectedTab = frm.tabLin
            frm.dgViewLinXS.Rows(0).Cells(1).Value = 0
            frm.dgViewLinXS.Rows(0).Cells(2).Value = 150
            frm.dgViewLinXS.Rows(1).Cells(1).Value = 10
            frm.dgViewLinXS.Rows(1).Cells(2).Value = 20
            frm.radioFatorMulXS.Checked = True
            frm.txtFatorMulXS.Text = "2"
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() frm.cmdFatorMulXS.PerformClick()))
            Assert.Equal(300.0, CDbl(frm.dgViewLinXS.Rows(0).Cells(2).Value))
            Assert.Equal(40.0, CDbl(frm.dgViewLinXS.Rows(1).Cells(2).Value))
            Assert.Equal("1", frm.txtFatorMulXS.Text)

            frm.radioFatorAdiXS.Checked = True
            frm.txtFatorMulXS.Text = "5"
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() frm.cmdFatorMulXS.PerformClick()))
            Assert.Equal(300.0, CDbl(frm.dgViewLinXS.Rows(0).Cells(2).Value))
            Assert.Equal(45.0, CDbl(frm.dgViewLinXS.Rows(1).Cells(2).Value))
        Finally
            Fecha("frmWBT306_Config")
        End Try
    End Sub

    ''' <summary>
    ''' Online, the configuration screen's DA outputs are saved in _Config and go to the device in
    ''' one function 16 write of four registers from DA1. Their button sits on tabControle, which the
    ''' screen's Load takes out of its tabs, so the click is raised on the button itself.
    ''' </summary>
    <Fact>
    Public Sub Config_SaidasDAParaOEquipamento()
        AbreWBT306()
        Dim frm As frmWBT306_Config = Forms.frmWBT306_Config
        Using objDevice As New DispositivoStandIn(19)
            Try
                Assert.Empty(ProgramaTeste.FechaCaixas(Sub() frm.Show()))
                Mod_Comm.gintOnLineStatus = 1
                frm.nDUDA1.Value = 300
                frm.nDUDA2.Value = 5
                frm.nDUDA4.Value = 7
                GetType(System.Windows.Forms.Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.cmdSendCmdDAs, New Object() {EventArgs.Empty})
                Assert.Equal(Mod_Comm.gcstAsyncOLSendCmdDAs, ApoioModelo.UltimoComando().CommandIndex)
                Assert.Empty(ProgramaTeste.Executa(ApoioModelo.UltimoComando().CommandIndex, ApoioModelo.UltimoComando().Buffer))
                Assert.Contains(String.Format(" 01 10 00 {0:X2} 00 04 08 01 2C 00 05 00 00 00 07", ApoioModelo.Offset("WBT306_Config", "DA1")), objDevice.Registro())
                Assert.Equal(5.0!, ApoioModelo.Valor("WBT306_Config", "DA2"))
            Finally
                Mod_Comm.gintOnLineStatus = 0
                Fecha("frmWBT306_Config")
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Live chart: Iniciar, online, opens the run in the history file with a zero row, and each
    ''' reading the polling hands on is recorded there and shown beside the chart.
    ''' </summary>
    <Fact>
    Public Sub Grafico_RegistraAsLeiturasNoHistorico()
        AbreWBT306()
        ApoioModelo.DefineValor("WBT306_Modbus", "CXSV", 1500)
        Dim strPasta As String = Path.Combine(Path.GetTempPath(), "wbt306" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strPasta)
        Mod_DataBase.ModSub_CriaBancoDeDados(strPasta & "\", "trend.mdb", True, False)
        Dim dbHist As DAO.Database = UpgradeSupport.DAODBEngine_definst.OpenDatabase(Path.Combine(strPasta, "trend.mdb"))
        Mod_DataBase.ModSub_CopiaTabela("WBT306_Grafico", gdbTrab, dbHist, strPasta & "\", "trend.mdb", "WBT306_Grafico")
        dbHist.Close()

        Dim frm As frmWBT306_Chart = Forms.frmWBT306_Chart
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() frm.Show()))
            Mod_General.gstructDadosTrend.strPathFileHistoricoTrend = Path.Combine(strPasta, "trend.mdb")
            Mod_Comm.gintOnLineStatus = 1
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() frm.cmdIniciar.PerformClick()))
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() frm.FunblnUpdateChartWBT306(False)))
            Assert.Equal("1500", frm.txtCanalXS.Text)
            ' A second reading reloads the run: each series holds its three rows once, and the time
            ' axis keeps one scroll tool.
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() frm.FunblnUpdateChartWBT306(False)))
            For Each objSerie As Object In frm.chartControl.Charts(0).Series
                Assert.Equal(3, CInt(objSerie.Values.Count))
            Next
            Assert.Single(frm.chartControl.Controller.Tools.OfType(Of Global.Nevron.Chart.WinForm.NAxisScrollTool)())

            dbHist = UpgradeSupport.DAODBEngine_definst.OpenDatabase(Path.Combine(strPasta, "trend.mdb"))
            Dim rs As DAO.Recordset = dbHist.OpenRecordset("SELECT * FROM [WBT306_Grafico] ORDER BY IndexTotal ASC")
            Assert.Equal(0.0, CDbl(rs.Fields("CXSV").Value))
            rs.MoveNext()
            Assert.Equal(1500.0, CDbl(rs.Fields("CXSV").Value))
            Assert.Equal(2, CInt(rs.Fields("Index").Value))
            rs.Close()
            dbHist.Close()
        Finally
            Mod_Comm.gintOnLineStatus = 0
            Fecha("frmWBT306_Chart")
        End Try
    End Sub

    ''' <summary>
    ''' History: Resetar eixos, pressed twice, reloads the run of the history file once into every
    ''' series and keeps one scroll tool; moving the scroll bar shows the afternoon window in 24-hour
    ''' time.
    ''' </summary>
    <Fact>
    Public Sub Grafico_ResetarEixosRecarregaOHistorico()
        AbreWBT306()
        Dim strPasta As String = Path.Combine(Path.GetTempPath(), "wbt306" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strPasta)
        Mod_DataBase.ModSub_CriaBancoDeDados(strPasta & "\", "trend.mdb", True, False)
        Dim dbHist As DAO.Database = UpgradeSupport.DAODBEngine_definst.OpenDatabase(Path.Combine(strPasta, "trend.mdb"))
        Mod_DataBase.ModSub_CopiaTabela("WBT306_Grafico", gdbTrab, dbHist, strPasta & "\", "trend.mdb", "WBT306_Grafico")
        Dim rs As DAO.Recordset = dbHist.OpenRecordset("WBT306_Grafico", DAO.RecordsetTypeEnum.dbOpenDynaset)
        For intMinuto As Integer = 0 To 2
            rs.AddNew()
            rs.Fields("Sequencia").Value = 1
            rs.Fields("IndexTotal").Value = intMinuto + 1
            rs.Fields("Date_Time").Value = New Date(2020, 5, 4, 14, intMinuto, 0)
            rs.Update()
        Next
        rs.Close()
        dbHist.Close()

        Dim intSequenciaAntes As Integer = Mod_General.gstructDadosTrend.sintHistoricoSequencia
        Dim frm As frmWBT306_Chart = Forms.frmWBT306_Chart
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() frm.Show()))
            Mod_General.gstructDadosTrend.strPathFileHistoricoTrend = Path.Combine(strPasta, "trend.mdb")
            Mod_General.gstructDadosTrend.sintHistoricoSequencia = 1
            Dim btnResetar As System.Windows.Forms.Button = frm.Controls.Find("ResetAxesButton", True)(0)
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() btnResetar.PerformClick()))
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() btnResetar.PerformClick()))
            For Each objSerie As Object In frm.chartControl.Charts(0).Series
                Assert.Equal(3, CInt(objSerie.Values.Count))
            Next
            Assert.Single(frm.chartControl.Controller.Tools.OfType(Of Global.Nevron.Chart.WinForm.NAxisScrollTool)())

            frm.chartControl.Charts(0).Axis(Global.Nevron.Chart.StandardAxis.PrimaryX).ScrollBar.Value = 1
            Assert.Equal({"14:00:00", "14:02:00"}, {frm.lblTimeInicial.Text, frm.lblTimeFinal.Text})
        Finally
            Mod_General.gstructDadosTrend.sintHistoricoSequencia = intSequenciaAntes
            Fecha("frmWBT306_Chart")
        End Try
    End Sub

    ''' <summary>
    ''' History: a file made before the date-part columns, with an old run's row that holds no date,
    ''' shows why those columns could not be filled when Resetar eixos reloads the run.
    ''' </summary>
    <Fact>
    Public Sub Grafico_HistoricoAntigoSemDataMostraOErro()
        AbreWBT306()
        Dim strPasta As String = Path.Combine(Path.GetTempPath(), "wbt306" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strPasta)
        Mod_DataBase.ModSub_CriaBancoDeDados(strPasta & "\", "trend.mdb", True, False)
        Dim dbHist As DAO.Database = UpgradeSupport.DAODBEngine_definst.OpenDatabase(Path.Combine(strPasta, "trend.mdb"))
        Mod_DataBase.ModSub_CopiaTabela("WBT306_Grafico", gdbTrab, dbHist, strPasta & "\", "trend.mdb", "WBT306_Grafico")
        Dim rs As DAO.Recordset = dbHist.OpenRecordset("WBT306_Grafico", DAO.RecordsetTypeEnum.dbOpenDynaset)
        For intSequencia As Integer = 0 To 1
            rs.AddNew()
            rs.Fields("Sequencia").Value = intSequencia
            rs.Fields("IndexTotal").Value = intSequencia + 1
            If intSequencia = 1 Then rs.Fields("Date_Time").Value = New Date(2020, 5, 4, 14, 0, 0)
            rs.Update()
        Next
        rs.Close()
        Mod_DataBase.ModSub_DeletaCampo(dbHist, "WBT306_Grafico", "Ano")
        dbHist.Close()

        Dim intSequenciaAntes As Integer = Mod_General.gstructDadosTrend.sintHistoricoSequencia
        Dim frm As frmWBT306_Chart = Forms.frmWBT306_Chart
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() frm.Show()))
            Mod_General.gstructDadosTrend.strPathFileHistoricoTrend = Path.Combine(strPasta, "trend.mdb")
            Mod_General.gstructDadosTrend.sintHistoricoSequencia = 1
            Dim btnResetar As System.Windows.Forms.Button = frm.Controls.Find("ResetAxesButton", True)(0)
            Assert.Contains("DBNull", Assert.Single(ProgramaTeste.FechaCaixas(Sub() btnResetar.PerformClick())))
        Finally
            Mod_General.gstructDadosTrend.sintHistoricoSequencia = intSequenciaAntes
            Fecha("frmWBT306_Chart")
        End Try
    End Sub

    ''' <summary>
    ''' Linearization tables, through the tabs' own buttons and menu, each answered Yes: XS insert a
    ''' point below and above, delete, move up, sort the first points by input, add the XS reading;
    ''' RS move down, sort by output descending, delete, insert, add the RS reading.
    ''' </summary>
    <Fact>
    Public Sub Linearizacao_InsereApagaMoveOrdenaEAdicionaValor()
        AbreWBT306()
        Dim frm As frmWBT306_Config = Forms.frmWBT306_Config
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() frm.Show()))
            frm.tabWBT306.SelectedTab = frm.tabLin
            frm.tabLinPrm.SelectedTab = frm.tabXS
            Dim objXS As System.Windows.Forms.DataGridView = frm.dgViewLinXS
            For i As Integer = 0 To 4
                objXS.Rows(i).Cells(1).Value = 10 * (i + 1)
                objXS.Rows(i).Cells(2).Value = i + 1
            Next
            objXS.CurrentCell = objXS.Rows(1).Cells(1)
            ' It asks to insert, as the insert-above prompt (string 531) does.
            Assert.Equal({"Deseja inserir uma linha?"}, Responde(Sub() frm.cmdAddLineDownXS.PerformClick()))
            Assert.Equal({"10/1", "0/0", "20/2", "30/3"}, {Celula(objXS, 0), Celula(objXS, 1), Celula(objXS, 2), Celula(objXS, 3)})
            Responde(Sub() frm.cmdDelLineXS.PerformClick())
            Assert.Equal({"10/1", "20/2", "30/3"}, {Celula(objXS, 0), Celula(objXS, 1), Celula(objXS, 2)})
            objXS.CurrentCell = objXS.Rows(3).Cells(1)
            frm.cmdXS_MoveUPLine.PerformClick()
            Assert.Equal({"40/4", "30/3"}, {Celula(objXS, 2), Celula(objXS, 3)})
            Assert.Equal(2, objXS.CurrentCellAddress.Y)
            objXS.Rows(4).Cells(1).Value = 5
            Responde(Sub() frm.cmdOrdenarCrescenteLIN_XS.PerformClick(), "4")
            Assert.Equal({"10/1", "20/2", "30/3", "40/4", "5/5"}, {Celula(objXS, 0), Celula(objXS, 1), Celula(objXS, 2), Celula(objXS, 3), Celula(objXS, 4)})
            Assert.Equal({"Valor não válido! Não é possível executar a operação."}, Responde(Sub() frm.cmdOrdenarCrescenteLIN_XS.PerformClick(), "60"))
            objXS.CurrentCell = objXS.Rows(2).Cells(1)
            Responde(Sub() frm.MnuAddLineUpXS.PerformClick())
            Assert.Equal({"20/2", "30/3", "0/0", "40/4"}, {Celula(objXS, 0), Celula(objXS, 1), Celula(objXS, 2), Celula(objXS, 3)})
            frm.txtCalReg40003XS.Text = "1234"
            Responde(Sub() frm.cmdAddValorXS.PerformClick())
            Assert.Equal("1234/0", Celula(objXS, 2))

            frm.tabLinPrm.SelectedTab = frm.tabRS
            Dim objRS As System.Windows.Forms.DataGridView = frm.dgViewLinRS
            For i As Integer = 0 To 3
                objRS.Rows(i).Cells(1).Value = 10 * (i + 1)
                objRS.Rows(i).Cells(2).Value = 7 + i
            Next
            objRS.CurrentCell = objRS.Rows(0).Cells(1)
            frm.cmdRS_MoveDownLine.PerformClick()
            Assert.Equal({"20/8", "10/7"}, {Celula(objRS, 0), Celula(objRS, 1)})
            Responde(Sub() frm.cmdOrdenarDecrescenteLINO_RS.PerformClick(), "3")
            Assert.Equal({"30/9", "20/8", "10/7", "40/10"}, {Celula(objRS, 0), Celula(objRS, 1), Celula(objRS, 2), Celula(objRS, 3)})
            objRS.CurrentCell = objRS.Rows(1).Cells(1)
            Responde(Sub() frm.cmdDelLineRS.PerformClick())
            Assert.Equal({"30/9", "10/7", "40/10"}, {Celula(objRS, 0), Celula(objRS, 1), Celula(objRS, 2)})
            objRS.CurrentCell = objRS.Rows(0).Cells(1)
            Responde(Sub() frm.cmdAddLineDownRS.PerformClick())
            Assert.Equal({"0/0", "30/9", "10/7"}, {Celula(objRS, 0), Celula(objRS, 1), Celula(objRS, 2)})
            frm.txtCalReg40004RS.Text = "77"
            Responde(Sub() frm.cmdAddValorRS.PerformClick())
            Assert.Equal("77/0", Celula(objRS, 0))
        Finally
            ApoioModelo.FechaTelas()
        End Try
    End Sub

    ''' <summary>
    ''' Linearization tables XS and RS at 0.00 (PDMA 2): a point moved up with the arrow button keeps
    ''' its decimal places, and so does the point it changes place with.
    ''' </summary>
    <Fact>
    Public Sub Linearizacao_SubirLinhaMantemAsCasasDecimais()
        AbreWBT306()
        ApoioModelo.DefineValor("WBT306_Config", "PDMA", 2)
        Dim frm As frmWBT306_Config = Forms.frmWBT306_Config
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() frm.Show()))
            frm.tabWBT306.SelectedTab = frm.tabLin
            frm.tabLinPrm.SelectedTab = frm.tabXS
            Dim objXS As System.Windows.Forms.DataGridView = frm.dgViewLinXS
            objXS.Rows(0).Cells(1).Value = 1.25!
            objXS.Rows(0).Cells(2).Value = 0.5!
            objXS.Rows(1).Cells(1).Value = 2.75!
            objXS.Rows(1).Cells(2).Value = 3.5!
            objXS.CurrentCell = objXS.Rows(1).Cells(1)
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() frm.cmdXS_MoveUPLine.PerformClick()))
            Assert.Equal({"2,75/3,5", "1,25/0,5"}, {Celula(objXS, 0), Celula(objXS, 1)})
            ' RS: its move up button copies the points with its own conversion.
            frm.tabLinPrm.SelectedTab = frm.tabRS
            Dim objRS As System.Windows.Forms.DataGridView = frm.dgViewLinRS
            objRS.Rows(0).Cells(1).Value = 1.25!
            objRS.Rows(0).Cells(2).Value = 0.5!
            objRS.Rows(1).Cells(1).Value = 2.75!
            objRS.Rows(1).Cells(2).Value = 3.5!
            objRS.CurrentCell = objRS.Rows(1).Cells(1)
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() frm.cmdRS_MoveUPLine.PerformClick()))
            Assert.Equal({"2,75/3,5", "1,25/0,5"}, {Celula(objRS, 0), Celula(objRS, 1)})
        Finally
            Fecha("frmWBT306_Config")
        End Try
    End Sub

    ''' <summary>
    ''' Linearization chart: the final and initial points typed several steps away bring
    ''' in or drop all the points between, in order, from the configuration screen's XS table.
    ''' </summary>
    <Fact>
    Public Sub Linearizacao_GraficoMudaAFaixaDeVariosPontos()
        AbreWBT306()
        Dim frm As frmWBT306_Config = Forms.frmWBT306_Config
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() frm.Show()))
            For i As Integer = 0 To 19
                frm.dgViewLinXS.Rows(i).Cells(1).Value = 10 * (i + 1)
            Next
            Dim objGraf As frmWBT306_RepGrafLin = Forms.frmWBT306_RepGrafLin
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objGraf.Show()))
            Dim objXS As System.Windows.Forms.DataGridView = objGraf.dgViewLinXS
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objGraf.nUDNumFinalRegXS.Value = 15))
            Assert.Equal({15, 150}, {objXS.Rows.Count, CInt(objXS.Rows(14).Cells(1).Value)})
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objGraf.nUDNumFinalRegXS.Value = 12))
            Assert.Equal({12, 120}, {objXS.Rows.Count, CInt(objXS.Rows(11).Cells(1).Value)})
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objGraf.nUDNumInicialRegXS.Value = 4))
            Assert.Equal({9, 40}, {objXS.Rows.Count, CInt(objXS.Rows(0).Cells(1).Value)})
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objGraf.nUDNumInicialRegXS.Value = 2))
            Assert.Equal({11, 20, 30, 40}, {objXS.Rows.Count, CInt(objXS.Rows(0).Cells(1).Value), CInt(objXS.Rows(1).Cells(1).Value), CInt(objXS.Rows(2).Cells(1).Value)})
        Finally
            ApoioModelo.FechaTelas()
        End Try
    End Sub

    ''' <summary>
    ''' WBT306A (id 34) configuration, online: in manual mode the cleaning relay's on and off write 8
    ''' and 2 into RSA, and with "Sensores" retransmitted the simulated value goes into SRET, each by
    ''' function 6 through the executor to the device. Offline a click queues nothing.
    ''' </summary>
    <Fact>
    Public Sub Config_ReleDeLimpezaERetransmissaoSimulada()
        ApoioModelo.AbreModelo(34, "WBT306", 1)
        Dim frm As frmWBT306_Config = Forms.frmWBT306_Config
        Using objDevice As New DispositivoStandIn(34)
            Try
                Assert.Empty(ProgramaTeste.FechaCaixas(Sub() frm.Show()))
                frm.tabWBT306.SelectedTab = frm.tabAlarmSaida
                frm.cmbAutoManual.SelectedIndex = 2
                frm.btnLiga.PerformClick()
                Assert.Equal(0, UBound(Mod_Comm.gAsyncCmmdSend))

                Mod_Comm.gintOnLineStatus = 1
                frm.btnLiga.PerformClick()
                frm.btnDesliga.PerformClick()
                frm.tabWBT306.SelectedTab = frm.tabRetrans
                frm.cmbVarRetr1.SelectedIndex = 6
                frm.trbRetVal.Value = 40
                frm.dwlSRET.PerformClick()
                Assert.Equal(3, UBound(Mod_Comm.gAsyncCmmdSend))
                For i As Integer = 1 To 3
                    Assert.Empty(ProgramaTeste.Executa(Mod_Comm.gAsyncCmmdSend(i).CommandIndex, Mod_Comm.gAsyncCmmdSend(i).Buffer))
                Next
                Dim strRSA As String = ApoioModelo.Hex4(ApoioModelo.Offset("WBT306_Modbus", "RSA"))
                Assert.Contains(" 01 06 " & strRSA & " 00 08", objDevice.Registro())
                Assert.Contains(" 01 06 " & strRSA & " 00 02", objDevice.Registro())
                Assert.Contains(" 01 06 " & ApoioModelo.Hex4(ApoioModelo.Offset("WBT306_Modbus", "SRET")) & " 00 28", objDevice.Registro())
            Finally
                Mod_Comm.gintOnLineStatus = 0
                ReDim Mod_Comm.gAsyncCmmdSend(0)
                ApoioModelo.FechaTelas()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' The communication screen's Download with a linearization cell still being edited on the
    ''' configuration screen saves the edited value before the command is queued.
    ''' </summary>
    <Fact>
    Public Sub Download_PelaTelaDeComunicacaoLevaACelulaEmEdicao()
        AbreWBT306()
        Dim frm As frmWBT306_Config = Forms.frmWBT306_Config
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() frm.Show()))
            Mod_Comm.gintOnLineStatus = 1
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() Forms.frmWBT306_Dwl_Up.Show()))
            frm.dgViewLinXS.CurrentCell = frm.dgViewLinXS.Rows(1).Cells(2)
            frm.dgViewLinXS.BeginEdit(True)
            frm.dgViewLinXS.EditingControl.Text = "300"
            Forms.frmWBT306_Dwl_Up.cmdDownload.PerformClick()
            Assert.Equal(Mod_Comm.gcstAsyncOLDownloadOnlineWBT306, ApoioModelo.UltimoComando().CommandIndex)
            Assert.Equal(300.0!, ApoioModelo.Valor("WBT306_Config", "LINOXS02"))
        Finally
            Mod_Comm.gintOnLineStatus = 0
            ReDim Mod_Comm.gAsyncCmmdSend(0)
            Fecha("frmWBT306_Dwl_Up", "frmWBT306_Config")
        End Try
    End Sub

    ''' <summary>
    ''' Force Rele 1 with no RSA row in _Modbus warns and leaves the send queue as it was.
    ''' </summary>
    <Fact>
    Public Sub Status_ForcaReleSemRegistroRSANaoEnfileira()
        AbreWBT306()
        gdbTrab.Execute("DELETE FROM WBT306_Modbus WHERE Mnemonico = 'RSA'")
        Dim frm As frmWBT306_MonitoraStatus = Forms.frmWBT306_MonitoraStatus
        Try
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() frm.Show()))
            Mod_Comm.gintOnLineStatus = 1
            Assert.Single(ProgramaTeste.FechaCaixas(Sub() frm.cmdForceRele1.PerformClick()))
            Assert.Equal(0, UBound(Mod_Comm.gAsyncCmmdSend))
        Finally
            Mod_Comm.gintOnLineStatus = 0
            ReDim Mod_Comm.gAsyncCmmdSend(0)
            Fecha("frmWBT306_MonitoraStatus")
        End Try
    End Sub

End Class
