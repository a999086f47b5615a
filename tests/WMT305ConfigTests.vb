Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Windows.Forms
Imports Xunit
Imports Garravel

''' <summary>
''' frmWMT305_Config (id 38, WMT305 V2) online with the device stand-in: each button queues its
''' command, the online executor sends it, and the reply is shown on the screen or kept.
''' </summary>
Public Class WMT305ConfigTests
    Implements IDisposable

    Private ReadOnly mobjDevice As DispositivoStandIn
    Private ReadOnly mobjTela As frmWMT305_Config
    Private ReadOnly mblnTimer As Boolean

    Public Sub New()
        AbreModelo(38, "WMT305", 2)
        mblnTimer = Garravel.My.MyProject.Forms.frmMain.tmrOnLineComm.Enabled
        mobjDevice = New DispositivoStandIn(38)
        mobjTela = Garravel.My.MyProject.Forms.frmWMT305_Config
        Assert.Empty(ProgramaTeste.FechaCaixas(Sub() mobjTela.Show()))
        Mod_Comm.gintOnLineStatus = 1
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Mod_Comm.gintOnLineStatus = 0
        Garravel.My.MyProject.Forms.frmMain.tmrOnLineComm.Enabled = mblnTimer
        Mod_General.gstrFilePathLOG = ""
        FechaTelas()
        mobjDevice.Dispose()
    End Sub

    ''' <summary>The screen's handler run as its button's click, then the command it queued run by the executor.</summary>
    Private Sub Clica(ByVal pstrHandler As String)
        ReDim Mod_Comm.gAsyncCmmdSend(0)
        ApoioTela.Invoca(mobjTela, pstrHandler)
        Assert.Equal(1, UBound(Mod_Comm.gAsyncCmmdSend))
        Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
    End Sub

    ''' <summary>Profibus ID: Enviar writes it (function 6 at ID_PA), Ler reads the device's back into the box.</summary>
    <Fact>
    Public Sub Registro_EnviadoELidoDeVolta()
        mobjTela.nUDProfibusID.Value = 42
        Clica("cmdEnviarProfibusID_Click")
        Clica("cmdLerProfibusID_Click")
        Dim intOffset As Integer = Offset("WMT305_Modbus", "ID_PA")
        Assert.Contains("RX 00 00 00 00 00 06 01 06 " & Hex4(intOffset) & " 00 2A", mobjDevice.Registro())
        Assert.Contains("RX 00 00 00 00 00 06 01 03 " & Hex4(intOffset) & " 00 01", mobjDevice.Registro())
        Assert.Equal("42", mobjTela.txtProfibusID.Text)
    End Sub

    ''' <summary>Data logger: Iniciar sets CLOG bit 0 in the device and the status shows it on; Parar clears it.</summary>
    <Fact>
    Public Sub DataLogger_LigadoEDesligado()
        Clica("cmdAquiR1Iniciar_Click")
        Assert.Equal("Status: Ligado", mobjTela.lblStatusDataLogger.Text)
        Clica("cmdAquiR1Parar_Click")
        Assert.Equal("Status:desligado", mobjTela.lblStatusDataLogger.Text)
        Assert.Contains(Escrita(Offset("WMT305_Modbus", "CLOG"), 1), mobjDevice.Registro())
        Assert.Contains(Escrita(Offset("WMT305_Modbus", "CLOG"), 0), mobjDevice.Registro())
    End Sub

    ''' <summary>Clock: Ler reads MINUTE .. YEAR in one read and shows the device's date and time.</summary>
    <Fact>
    Public Sub Relogio_LidoDoEquipamento()
        Dim strAntes As String = Now.ToString("dd/MM/yy HH:mm")
        Clica("cmdLerDataHora_Click")
        Dim strDepois As String = Now.ToString("dd/MM/yy HH:mm")
        Assert.Contains("RX 00 00 00 00 00 06 01 03 " & Hex4(Offset("WMT305_Modbus", "MINUTE")) & " 00 05", mobjDevice.Registro())
        Assert.Contains(mobjTela.lblDataHora.Text, New String() {strAntes, strDepois})
    End Sub

    ''' <summary>
    ''' Memory: with the data logger on the device holds a packet of its readings; Ler Memória, once
    ''' Local has chosen the .Log file, reads the packets PLOG counts into it, which frmWMT305_DataLog opens.
    ''' </summary>
    <Fact>
    Public Sub Memoria_BaixadaParaOArquivoLog()
        Dim strArquivo As String = Path.Combine(Path.GetTempPath(), "wmt305_" & Guid.NewGuid().ToString("N") & ".Log")
        Try
            ' The phase shift the device measures (DEFA, register 4), then the data logger on.
            Assert.Empty(ProgramaTeste.Executa(Mod_Comm.gcstAsyncOLDownloadOnlineWMT305, Chr(1) & Chr(6) & Chr(0) & Chr(4) & Chr(4) & Chr(210)))
            Clica("cmdAquiR1Iniciar_Click")
            ' On the Data Logger tab, the file chosen with Local (its save dialog answered), then Ler Memória.
            mobjTela.tabWMT305.SelectedTab = mobjTela.tabDataLogger
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() mobjTela.cmbAbrir.PerformClick(), strArquivo))
            ReDim Mod_Comm.gAsyncCmmdSend(0)
            mobjTela.cmdExplorarMem.PerformClick()
            Assert.Equal(1, UBound(Mod_Comm.gAsyncCmmdSend))
            Assert.Empty(ProgramaTeste.Executa(UltimoComando().CommandIndex, UltimoComando().Buffer))
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() Assert.True(EsperaAte(Function() Not mobjTela.bgwThread_Comm_Baixar_DataLogger.IsBusy, 10))))
            Assert.Contains("RX 00 00 00 00 00 06 01 03 " & Hex4(Offset("WMT305_Modbus", "MLOG")) & " 00 0D", mobjDevice.Registro())

            Mod_General.gstrFilePathLOG = strArquivo
            Dim objLog As frmWMT305_DataLog = Garravel.My.MyProject.Forms.frmWMT305_DataLog
            Assert.Empty(ProgramaTeste.FechaCaixas(Sub() objLog.Show()))
            Assert.Equal(1, objLog.dgLog.Rows.Count)
            Assert.Equal("P0", CStr(objLog.dgLog.Rows(0).Cells("colTag").Value))
            Assert.Equal("1234", CStr(objLog.dgLog.Rows(0).Cells("ColDEFA").Value))
        Finally
            Mod_General.gstrFilePathLOG = ""
            FechaTelas()
            File.Delete(strArquivo)
        End Try
    End Sub

    ''' <summary>
    ''' RF1 attenuation curve: a reading edited in the grid refits the curve, and the chart's
    ''' measured points stand at the grid's readings, the edited one included.
    ''' </summary>
    <Fact>
    Public Sub Atenuacao_PontoEditadoRedesenhaNaLeituraNova()
        Dim dgvGrade As DataGridView = mobjTela.dgViewAtenuacao_RF1
        mobjTela.tabWMT305.SelectedTab = mobjTela.tabCalibration
        mobjTela.tabLinPrm_RF1.SelectedTab = mobjTela.tabAtenuacao_RF1
        Assert.Empty(ProgramaTeste.FechaCaixas(
            Sub()
                mobjTela.cmbTipoEqLinear_ATEN.SelectedIndex = 0
                For i As Integer = 0 To 2
                    dgvGrade.Rows(i).Cells(1).Value = i + 1
                    dgvGrade.Rows(i).Cells(2).Value = 2 * (i + 1)
                Next
                dgvGrade.Rows(0).Cells(1).Value = 5
            End Sub))

        Dim objPontos As Object = Nothing
        For Each objSerie As Object In mobjTela.ChartControl_Atenuacao.Charts(0).Series
            If objSerie.Name = "Brix medido" Then objPontos = objSerie
        Next
        Assert.Equal(3, objPontos.Values.Count)
        Assert.Equal("5 2 3", String.Join(" ", Enumerable.Range(0, 3).Select(Function(i) CStr(objPontos.XValues(i)))))
    End Sub

End Class
