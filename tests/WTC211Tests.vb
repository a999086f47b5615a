Option Strict Off
Option Explicit On

Imports Xunit
Imports Garravel

''' <summary>
''' WTC211 (id 31): the five-channel configuration screen with its relay grid, the download and
''' upload of Mod_WTC211 and the status screen's relay command.
''' </summary>
Public Class WTC211Tests

    Public Sub New()
        AbreModelo(31, "WTC211", 1)
    End Sub

    ''' <summary>
    ''' Config: a channel's range and the relay grid edited on the screen are saved into
    ''' WTC211_Config (the grid as the bit masks MA11/MA22) and shown again when the screen reloads.
    ''' </summary>
    <Fact>
    Public Sub Config_ChannelAndRelayGridAreSavedAndShownAgain()
        Dim objTela As frmWTC211_Config = Garravel.My.MyProject.Forms.frmWTC211_Config
        objTela.Show()

        objTela.nUpDowIndMax_C3.Value = 250
        objTela.dgViewSaida.Rows(2).Cells(1).Value = GetStrings(90 + gintLanguage)
        Assert.True(objTela.FunBlnSalvarConfigDB_WTC211())
        Assert.Equal(250.0!, Valor("WTC211_Config", "IH03"))
        Assert.Equal(4.0!, Valor("WTC211_Config", "MA11"))

        objTela.nUpDowIndMax_C3.Value = 0
        Assert.True(objTela.FunBlnUpdateControlsWTC211())
        Assert.Equal(250D, objTela.nUpDowIndMax_C3.Value)
        Assert.Equal(GetStrings(90 + gintLanguage), objTela.dgViewSaida.Rows(2).Cells(1).Value)
        Assert.Equal(GetStrings(89 + gintLanguage), objTela.dgViewSaida.Rows(1).Cells(1).Value)
        objTela.Close()
    End Sub

    ''' <summary>
    ''' A stored value outside the range of its control is shown at the nearest limit, and the
    ''' load reports it.
    ''' </summary>
    <Fact>
    Public Sub Config_ValueOutOfRange_IsShownAtTheLimitAndReported()
        DefineValor("WTC211_Config", "TS01", 0)        ' type J
        DefineValor("WTC211_Config", "PD0", 1)
        DefineValor("WTC211_Config", "IH01", 9999)
        Dim objTela As frmWTC211_Config = Garravel.My.MyProject.Forms.frmWTC211_Config
        objTela.Show()

        Assert.False(objTela.FunBlnUpdateControlsWTC211())
        Assert.Equal(objTela.nUpDowIndMax_C1.Maximum, objTela.nUpDowIndMax_C1.Value)
        Assert.Equal(1, objTela.nUpDowIndMax_C1.DecimalPlaces)
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Download: each channel's scaled settings go out multiplied by 10 ^ its own decimal point
    ''' (PD0..PD4), in one function 16 write from register 0.
    ''' </summary>
    <Fact>
    Public Sub Download_ScalesEachChannelByItsOwnDecimalPoint()
        DefineValor("WTC211_Config", "PD0", 0)
        DefineValor("WTC211_Config", "PD2", 1)
        DefineValor("WTC211_Config", "IH01", 25)
        DefineValor("WTC211_Config", "IH03", 25.5)
        Mod_Comm.gtypCmdLook.strFirmwareVersion = "2.1.0"
        Dim objDispositivo As New DispositivoTeste()
        Try
            Assert.True(Mod_WTC211.FunBln_DownConfigWTC211())
        Finally
            objDispositivo.Para()
        End Try

        Dim bytEscrita() As Byte = objDispositivo.Pedidos(0)
        Assert.Equal(16, CInt(bytEscrita(1)))
        Assert.Equal(25, Palavra(bytEscrita, Offset("WTC211_Config", "IH01")))
        Assert.Equal(255, Palavra(bytEscrita, Offset("WTC211_Config", "IH03")))
    End Sub

    ''' <summary>
    ''' Upload: the words read into WTC211_Modbus go to WTC211_Config, the settings with a decimal
    ''' point divided by 10 ^ PD0.
    ''' </summary>
    <Fact>
    Public Sub Upload_WordsAreScaledByTheDecimalPoint()
        DefineValor("WTC211_Modbus", "IH01", 1500)
        DefineValor("WTC211_Modbus", "TS01", 8)

        Assert.True(Mod_WTC211.Mod_Funbool_UpdateUploadWTC211(1))

        Assert.Equal(150.0!, Valor("WTC211_Config", "IH01"))
        Assert.Equal(8.0!, Valor("WTC211_Config", "TS01"))
    End Sub

    ''' <summary>
    ''' Status: Force on relay 1 queues a function 6 write at SRRL's register, online only.
    ''' </summary>
    <Fact>
    Public Sub Status_ForceRelay1_QueuesTheWriteAtSrrl()
        Mod_Comm.gintOnLineStatus = 1
        Dim objTela As frmWTC211_MonitoraStatus = Garravel.My.MyProject.Forms.frmWTC211_MonitoraStatus
        objTela.Show()
        objTela.cmdForceRele1.PerformClick()

        Dim intOffset As Integer = Offset("WTC211_Modbus", "SRRL")
        Dim strBuffer As String = UltimoComando().Buffer
        Assert.Equal(Chr(1) & Chr(6) & Chr(intOffset \ 256) & Chr(intOffset Mod 256), Left(strBuffer, 4))
        objTela.Close()
    End Sub

End Class
