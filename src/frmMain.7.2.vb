' Puts the main form into online mode and opens secondary forms on request through a one-shot
' timer. Sub_GoOnline walks the open forms to re-enable their controls and sets the online bit in
' gintOnLineStatus. It then clears queued asynchronous sends, adjusts the menu and toolbar,
' enables calibration for known equipment IDs and starts tmrOnLineComm at the monitor period.
' tmrFormShow_Tick reads its own Interval as a code for which form to show, disables itself, shows
' that form and clears its gblnShow flag. Option Compare Text makes every Select Case on form
' names below case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports MathNet.Numerics


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs its steps in a fixed order: open forms first, then status and queue reset, then menus,
    ''' then per-equipment calibration, and finally the polling timer. This means any handler
    ''' invoked from the form loop runs before the online bit is set and before tmrOnLineComm
    ''' starts.
    ''' </summary>
    Public Sub Sub_GoOnline()
        Dim intEquipID As Integer
        Dim strEquipName As String
        Dim Form As Form

        ' Forms are matched by Name only. The With blocks act through each form's default
        ' instance, not through the loop variable, which shadows the Form type name.
        For Each Form In My.Application.OpenForms
            Select Case Form.Name
                'fecha os formularios abertos
                Case "frmMain", "frmAboutBox", "frmComunicacao" 'nao fecha
                Case "frmConfigWUI211" 'habilita botoes
                    With frmConfigWUI211
                        .cmdDownload.Enabled = True
                        .cmdUpload.Enabled = True
                    End With
                Case "frmWMP511", "frmExportToExcel"
                ' Because of Option Compare Text, this pattern also matches a form whose Name is
                ' spelled frmVBChart, and "frmmonitoracao" below matches any capitalisation.
                Case "FrmVBChart" 'habilita Start
                    ' Start is enabled, as the chart's Load does online; Stop waits for Start.
                    With frmVBChart
                        .cmdStart.Enabled = True
                        .cmdStop.Enabled = False
                    End With
                Case "frmHistorico", "frmMonitoraAlarme"
                Case "frmmonitoracao"
                    With frmmonitoracao
                        .cmdCyclic.Enabled = True
                        .cmdRead.Enabled = True
                        ' Calls the Cyclic button's handler directly, with the button as sender
                        ' and empty EventArgs, so the cyclic action starts without a user click.
                        ' The button is enabled on the line above before the handler runs.
                        Call frmmonitoracao.cmdCyclic_Click(frmmonitoracao.cmdCyclic, New System.EventArgs)
                    End With
                Case "frmPrgBar", "frmScan", "frmSelecEquip", "frmSelectScan", "frmSplash", "frmTestComm", "frmWebBrowser"
            End Select
        Next Form

        ' Or 1 sets only bit 0 and keeps the other bits. For example, a status of 2 becomes 3, and
        ' a status of 3 stays 3.
        gintOnLineStatus = (gintOnLineStatus Or 1)
        ' ReDim without Preserve discards every pending entry and leaves a one-element array,
        ' index 0 only, holding default values.
        ReDim gAsyncCmmdSend(0) 'apaga os comandos de envio assincrono se houver

        ' Empty argument slots skip optional parameters by position, so each True lands in the
        ' slot its comma count selects.
        Call sub_AjustaMenuToolBar(MnuDownload, , True, , _tbToolBar_Download, , True)
        Call sub_AjustaMenuToolBar(MnuGoOnline, , , True, _tbToolBar_Online, , , True)

        gblnStopLooking = False

        'verifica id do equipamento
        intEquipID = 0
        strEquipName = ""
        ' The ID starts at 0. If the call leaves it at 0, no Case below matches and the
        ' calibration menu is not touched.
        Call Sub_GetIDandNomeEqui(intEquipID, strEquipName)
        ' Every listed branch makes the same call. An ID that is not listed, such as 4, leaves the
        ' calibration entry as it was. IDs here overlap with the chart cases in tmrFormShow_Tick
        ' but differ: 10 appears only here, and 4 only there.
        Select Case intEquipID
            Case 1, 5, 6
                Call sub_AjustaMenuToolBar(MnuCalibracao, , True)
            Case 2, 26
                Call sub_AjustaMenuToolBar(MnuCalibracao, , True)
            Case 10
                Call sub_AjustaMenuToolBar(MnuCalibracao, , True)
            Case 11
                Call sub_AjustaMenuToolBar(MnuCalibracao, , True)
            Case 12, 13, 14, 15
                Call sub_AjustaMenuToolBar(MnuCalibracao, , True)
            Case 19, 34
                Call sub_AjustaMenuToolBar(MnuCalibracao, , True)
            Case 22, 40
                Call sub_AjustaMenuToolBar(MnuCalibracao, , True)
            Case 24, 25
                Call sub_AjustaMenuToolBar(MnuCalibracao, , True)
            Case 27
                Call sub_AjustaMenuToolBar(MnuCalibracao, , True)
            Case 30
                Call sub_AjustaMenuToolBar(MnuCalibracao, , True)
            Case 31
                Call sub_AjustaMenuToolBar(MnuCalibracao, , True)
            Case 36, 37, 38, 39, 41, 42
                Call sub_AjustaMenuToolBar(MnuCalibracao, , True)
        End Select

        'configura o timer da varredura
        With tmrOnLineComm
            .Enabled = True
            ' Converts the period to milliseconds, for example 0.5 becomes 500. CInt rounds half
            ' to even, so 0.0025 gives 2.5 and then 2. A period that rounds below 1 ms makes the
            ' Windows Forms Timer throw ArgumentOutOfRangeException here.
            .Interval = CInt(gsngMonitorPeriod * 1000)
        End With
    End Sub

    Private Sub sbStatusBar_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles sbStatusBar.ItemClicked
    End Sub

    ''' <summary>
    ''' Acts as a deferred form opener: whoever arms tmrFormShow sets its Interval to a case code
    ''' and enables it, and the code is read back here on the first tick.
    ''' </summary>
    Private Sub tmrFormShow_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrFormShow.Tick
        Dim intCaso As Long
        Dim intEquipID As Integer
        Dim strEquipName As String
        With tmrFormShow
            ' The Interval doubles as the selector. For example, an Interval of 2 fires after
            ' about 2 ms and lands in Case 2, which shows the monitoring form.
            intCaso = .Interval
            ' Disabling the timer straight away makes it one-shot, so each arming shows at most
            ' one form.
            .Enabled = False
        End With
        ' Codes with no branch, namely 15 to 17, 25, 26 and anything above 46, do nothing beyond
        ' stopping the timer.
        Select Case intCaso
            Case 1 'grafico
                ' The chart menu and toolbar are adjusted before the equipment lookup, so this
                ' happens even when no chart matches the ID.
                Call sub_AjustaMenuToolBar(mnuGrafico, , False, True, _tbToolBar_Grafico, , False, True)
                intEquipID = 0
                strEquipName = ""
                Call Sub_GetIDandNomeEqui(intEquipID, strEquipName)
                ' An ID of 0, or one with no branch such as 10, shows no chart. The chart flag is
                ' still cleared after the Select.
                Select Case intEquipID
                    Case 1, 5, 6
                        frmWUI211_Chart.Show()
                    Case 2
                        frmWUC711_Chart.Show()
                    Case 26
                        frmWUC712_Chart.Show()
                    Case 4
                        frmVBChartWMP511.Show()
                    Case 11
                        frmWMB101_Chart.Show()
                    Case 12, 13, 14, 15
                        frmWUC401_Chart.Show()
                    Case 19, 34
                        frmWBT306_Chart.Show()
                    Case 22, 40
                        frmWUI101_Chart.Show()
                    Case 24, 25
                        frmWUC211_Chart.Show()
                    Case 27
                        frmWUI301_Chart.Show()
                    Case 30
                        frmWCC201_Chart.Show()
                    Case 31
                        frmWTC211_Chart.Show()
                    Case 36, 37, 38, 39, 41, 42
                        frmWMT305_Chart.Show()
                End Select
                gblnShowFormGrafico = False
            Case 2 'monitoracao
                ' Shows the form and then forces Enabled on. Each case clears its own gblnShow
                ' flag only after the form is up.
                frmmonitoracao.Show()
                frmmonitoracao.Enabled = True
                gblnShowFormMonitoracao = False
                Call sub_AjustaMenuToolBar(mnuMonitoracao, , False, True, _tbToolBar_Monitoracao, , False, True)
            Case 3 'configuracoes 211
                frmConfigWUI211.Show()
                frmConfigWUI211.Enabled = True
                gblnShowfrmConfigWUI211 = False
                Call sub_AjustaMenuToolBar(mnuConfiguracao, , False, True, _tbToolBar_Configuracao, , False, True)
            Case 4 'test comm
                frmTestComm.Show()
                frmTestComm.Enabled = True
                gblnShowfrmTestComm = False
                Call sub_AjustaMenuToolBar(mnuTestComm, , False)
            Case 5 'monitora alarmes
                frmMonit_Alarmes.Show()
                gblnShowfrmMonitoraAlarme = False
                Call sub_AjustaMenuToolBar(MnuMonitAlarms, , False)
            Case 6 'configuracao WMP511
                frmWMP511.Show()
                frmWMP511.Enabled = True
                gblnShowfrmWMP511 = False
                Call sub_AjustaMenuToolBar(mnuConfiguracao, , False, True, _tbToolBar_Configuracao, , False, True)
            Case 7 'configuracao WUC711 e WUC722 alarmes
                frmWUC711Explorer.Show()
                frmWUC711AlarmeConfig.Enabled = True
                gblnShowfrmConfigWUC711 = False
                Call sub_AjustaMenuToolBar(mnuConfiguracao, , False, True, _tbToolBar_Configuracao, , False, True)
            Case 8 'log das configuracoes fisicas do WUC711 e WUC722
                ' Unlike the configuration cases, this log case and the other log and status cases
                ' mostly leave the menu and toolbar alone.
                frmWUC711_Dwl_Up.Show()
                frmWUC711_Dwl_Up.Enabled = True
                gblnShowfrmWUC711_Dwl_Up = False
            Case 9 'Histórico de arquivo WMB101
                frmWMB101_Dwl_Up.Show()
                frmWMB101_Dwl_Up.Enabled = True
                gblnShowfrmWMB101_Dwl_Up = False
            Case 10 'alarmes do WMB101
                frmWMB101_MonitoraStatus.Show()
                frmWMB101_MonitoraStatus.Enabled = True
                gblnShowfrmMonitoraAlarmeWMB101 = False
            Case 11 'configuracao WMB101
                frmWMB101_Explorer.Show()
                frmWMB101_Explorer.Enabled = True
                gblnShowfrmConfigWMB101 = False
                Call sub_AjustaMenuToolBar(mnuConfiguracao, , False, True, _tbToolBar_Configuracao, , False, True)
            Case 12 'configuracao WUC401
                frmWUC401_Explorer.Show()
                frmWUC401_Explorer.Enabled = True
                gblnShowfrmConfigWUC401 = False
                Call sub_AjustaMenuToolBar(mnuConfiguracao, , False, True, _tbToolBar_Configuracao, , False, True)
            Case 13 'log das configuracoes fisicas WUC401 
                frmWUC401_Dwl_Up.Show()
                frmWUC401_Dwl_Up.Enabled = True
                gblnShowfrmWUC401_Dwl_Up = False
            Case 14 'alarmes do WUC401
                frmWUC401_MonitoraStatus.Show()
                frmWUC401_MonitoraStatus.Enabled = True
                gblnShowfrmMonitoraAlarmeWUC401 = False
            Case 18 'log das Configuracoes Fisicas do WBT306
                frmWBT306_Dwl_Up.Show()
                frmWBT306_Dwl_Up.Enabled = True
                gblnShowfrmWBT306_Dwl_Up = False
            Case 19 'configuracao WBT306
                frmWBT306_Explorer.Show()
                frmWBT306_Explorer.Enabled = True
                gblnShowfrmConfigWBT306 = False
                Call sub_AjustaMenuToolBar(mnuConfiguracao, , False, True, _tbToolBar_Configuracao, , False, True)
            Case 20 'WED701 - Comunicacao
                frmWED701_Comm.Show()
                frmWED701_Comm.Enabled = True
                gblnShowfrmWED701_Comm = False
            Case 21 'WED701 - Explorer
                frmWED701_Explorer.Show()
                frmWED701_Explorer.Enabled = True
                gblnShowfrmWED701_Config = False
            Case 22 'WED701 - Monitora Status
                frmWED701_MonitoraStatus.Show()
                frmWED701_MonitoraStatus.Enabled = True
                gblnShowfrmMonitoraStatusWED701 = False
            Case 23 'config WMB101 - knockin
                frmWMB101_Config.Show()
                frmWMB101_Config.Enabled = True
                gblnShowfrmKMVirtual = False
            Case 24 'alarmes do WBT306
                frmWBT306_MonitoraStatus.Show()
                frmWBT306_MonitoraStatus.Enabled = True
                gblnShowfrmMonitoraAlarmeWBT306 = False
            Case 27 'alarmes do WUI101
                frmWUI101_MonitoraStatus.Show()
                frmWUI101_MonitoraStatus.Enabled = True
                gblnShowfrmMonitoraAlarmeWUI101 = False
            Case 28 'configuracao WUI101
                frmWUI101_Explorer.Show()
                frmWUI101_Explorer.Enabled = True
                gblnShowfrmConfigWUI101 = False
                Call sub_AjustaMenuToolBar(mnuConfiguracao, , False, True, _tbToolBar_Configuracao, , False, True)
            Case 29 'WUI101 - log configuracion
                frmWUI101_Dwl_Up.Show()
                frmWUI101_Dwl_Up.Enabled = True
                gblnShowfrmWUI101_Dwl_Up = False
            Case 30 ' log WBT306
                frmWBT306_DataLog.Show()
                frmWBT306_DataLog.Enabled = True
                gblnShowfrmWBT306_DataLog = False
            Case 31 'alarmes do WUC211
                frmWUC211_MonitoraStatus.Show()
                frmWUC211_MonitoraStatus.Enabled = True
                gblnShowfrmMonitoraAlarmeWUC211 = False
            Case 32 'log das configuracoes fisicas do wuc211
                frmWUC211_Dwl_Up.Show()
                frmWUC211_Dwl_Up.Enabled = True
                gblnShowfrmWUC211_Dwl_Up = False
            Case 33 'configuracao WUC211
                frmWUC211_Explorer.Show()
                frmWUC211_Explorer.Enabled = True
                gblnShowfrmConfigWUC211 = False
                Call sub_AjustaMenuToolBar(mnuConfiguracao, , False, True, _tbToolBar_Configuracao, , False, True)
            Case 34 'alarmes do WUI301
                frmWUI301_MonitoraStatus.Show()
                frmWUI301_MonitoraStatus.Enabled = True
                gblnShowfrmMonitoraAlarmeWUI301 = False
            Case 35 'configuracao WUI301
                frmWUI301_Explorer.Show()
                frmWUI301_Explorer.Enabled = True
                gblnShowfrmConfigWUI301 = False
                Call sub_AjustaMenuToolBar(mnuConfiguracao, , False, True, _tbToolBar_Configuracao, , False, True)
            Case 36 'configuracao WUI301 - log configuracion
                frmWUI301_Dwl_Up.Show()
                frmWUI301_Dwl_Up.Enabled = True
                gblnShowfrmWUI301_Dwl_Up = False
            Case 37 'configuracao WUC712 - log configuracion
                frmWUC712_Dwl_Up.Show()
                frmWUC712_Dwl_Up.Enabled = True
                gblnShowfrmWUC712_Dwl_Up = False
            Case 38 'configuracao WUC712 e WUC721 alarmes
                frmWUC712Explorer.Show()
                frmWUC712AlarmeConfig.Enabled = True
                gblnShowfrmConfigWUC712 = False
                Call sub_AjustaMenuToolBar(mnuConfiguracao, , False, True, _tbToolBar_Configuracao, , False, True)
            Case 39 'configuracao WCC201
                frmWCC201_Config.Show()
                frmWCC201_Config.Enabled = True
                gblnShowfrmConfigWCC201 = False
                Call sub_AjustaMenuToolBar(mnuConfiguracao, , False, True, _tbToolBar_Configuracao, , False, True)
            Case 40 'configuracao WCC201 - log configuracion
                frmWCC201_Dwl_Up.Show()
                frmWCC201_Dwl_Up.Enabled = True
                gblnShowfrmWCC201_Dwl_Up = False
                ' This log case, like 43, also updates the configuration menu and toolbar entry in
                ' the same way as the configuration cases.
                Call sub_AjustaMenuToolBar(mnuConfiguracao, , False, True, _tbToolBar_Configuracao, , False, True)
            Case 41 'alarmes
                frmWCC201_MonitoraStatus.Show()
                frmWCC201_MonitoraStatus.Enabled = True
                gblnShowfrmMonitoraAlarmeWCC201 = False
            Case 42 'alarmes do WTC211
                frmWTC211_MonitoraStatus.Show()
                frmWTC211_MonitoraStatus.Enabled = True
                gblnShowfrmMonitoraAlarmeWTC211 = False
            Case 43 'configuracao WTC211 - log configuracion
                frmWTC211_Dwl_Up.Show()
                frmWTC211_Dwl_Up.Enabled = True
                gblnShowfrmWTC211_Dwl_Up = False
                Call sub_AjustaMenuToolBar(mnuConfiguracao, , False, True, _tbToolBar_Configuracao, , False, True)
            Case 44 'configuracao WMT305 - log configuracion
                frmWMT305_Dwl_Up.Show()
                frmWMT305_Dwl_Up.Enabled = True
                gblnShowfrmWMT305_Dwl_Up = False
            Case 45 'alarmes do WMT305
                frmWMT305_MonitoraStatus.Show()
                frmWMT305_MonitoraStatus.Enabled = True
                gblnShowfrmMonitoraAlarmeWMT305 = False
            Case 46 'log de dados do WMT305
                ' Code 46 is the highest one handled. Any larger Interval reaches no branch.
                frmWMT305_DataLog.Show()
                frmWMT305_DataLog.Enabled = True
                gblnShowfrmWMT305_DataLog = False
        End Select
    End Sub

    Private Sub tbToolBar_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tbToolBar.ItemClicked
    End Sub

    Private Sub ToolStripTextBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

End Class
