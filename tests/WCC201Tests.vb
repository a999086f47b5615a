Option Strict Off
Option Explicit On

Imports Xunit
Imports Garravel

''' <summary>
''' WCC201 (id 30, load cell): the configuration screen with its tare command, the upload of
''' Mod_WCC201 and the status screen's relay command.
''' </summary>
Public Class WCC201Tests

    Public Sub New()
        AbreModelo(30, "WCC201", 1)
    End Sub

    ''' <summary>
    ''' Config: the filter edited on the screen is saved into WCC201_Config and shown again when
    ''' the screen reloads.
    ''' </summary>
    <Fact>
    Public Sub Config_EditedFilterIsSavedAndShownAgain()
        Dim objTela As frmWCC201_Config = Garravel.My.MyProject.Forms.frmWCC201_Config
        objTela.Show()

        objTela.nUDFiltroEntrada.Value = 40
        objTela.FunBlnSalvarConfigDB_WCC201()
        Assert.Equal(40.0!, Valor("WCC201_Config", "FLTIN"))

        objTela.nUDFiltroEntrada.Value = 10
        objTela.FunBlnUpdateControlsWCC201()
        Assert.Equal(40D, objTela.nUDFiltroEntrada.Value)
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Tare: the chosen action goes as a function 6 write at TARA's register, online only.
    ''' </summary>
    <Fact>
    Public Sub Config_Tare_QueuesTheWriteAtTara()
        Dim objTela As frmWCC201_Config = Garravel.My.MyProject.Forms.frmWCC201_Config
        objTela.Show()
        objTela.tabWCC201.SelectedTab = objTela.tabTara
        objTela.cmbTaraDestara.SelectedIndex = 1
        objTela.cmdEnviarTara.PerformClick()
        Assert.Equal(0, UBound(Mod_Comm.gAsyncCmmdSend))

        Mod_Comm.gintOnLineStatus = 1
        objTela.cmdEnviarTara.PerformClick()
        Dim intOffset As Integer = Offset("WCC201_Modbus", "TARA")
        Assert.Equal(Chr(1) & Chr(6) & Chr(intOffset \ 256) & Chr(intOffset Mod 256) & Chr(0) & Chr(1), UltimoComando().Buffer)
        Assert.Equal(1526, UltimoComando().CommandIndex)
        objTela.Close()
    End Sub

    ''' <summary>
    ''' Upload: the words read into WCC201_Modbus go to WCC201_Config, the weights divided by
    ''' 10 ^ the decimal point, the other settings as read.
    ''' </summary>
    <Fact>
    Public Sub Upload_WordsAreScaledByTheDecimalPoint()
        DefineValor("WCC201_Modbus", "SPAL1", 2500)
        DefineValor("WCC201_Modbus", "TPAL1", 2)

        Assert.True(Mod_WCC201.Mod_Funbool_UpdateUploadWCC201(2))

        Assert.Equal(25.0!, Valor("WCC201_Config", "SPAL1"))
        Assert.Equal(2.0!, Valor("WCC201_Config", "TPAL1"))
    End Sub

    ''' <summary>
    ''' Status: Force on relay 1 queues a function 6 write of 4 at LDREL's register.
    ''' </summary>
    <Fact>
    Public Sub Status_ForceRelay1_QueuesTheWriteAtLdrel()
        Mod_Comm.gintOnLineStatus = 1
        Dim objTela As frmWCC201_MonitoraStatus = Garravel.My.MyProject.Forms.frmWCC201_MonitoraStatus
        objTela.Show()
        objTela.cmdForceRele1.PerformClick()

        Dim intOffset As Integer = Offset("WCC201_Modbus", "LDREL")
        Assert.Equal(Chr(1) & Chr(6) & Chr(intOffset \ 256) & Chr(intOffset Mod 256) & Chr(0) & Chr(4), UltimoComando().Buffer)
        objTela.Close()
    End Sub

End Class
