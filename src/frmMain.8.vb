' Routes the main window's menu and toolbar clicks to the forms and actions for the selected
' equipment type, as reported by Sub_GetIDandNomeEqui. Each handler checks bit 0 of
' gintOnLineStatus first. When offline, it opens the matching form directly and then calls
' sub_AjustaMenuToolBar. When online, it only raises a global gblnShow... flag or queues a
' command, and opens no form itself. Option Compare Text makes every string comparison in this
' file case-insensitive, including the Select Case on form names in the language switch.
Option Compare Text
Imports Nevron.Chart
Imports Nevron.Chart.WinForm

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private m_ChildFormNumber As Integer = 0

    ''' <summary>
    ''' Opens the chart view for the current equipment ID, which Sub_GetIDandNomeEqui fills in
    ''' through its ByRef arguments starting from 0 and an empty string.
    ''' </summary>
    Private Sub mnuGrafico_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuGrafico.Click, _tbToolBar_Grafico.Click
        Dim intID_temp As Integer
        Dim strEquType As String
        intID_temp = 0
        strEquType = ""
        Call Sub_GetIDandNomeEqui(intID_temp, strEquType)

        ' ID 21 is turned away before the online/offline check, so it gets the same message in
        ' both modes.
        If intID_temp = 21 Then
            MsgBox("Função não disponível para este equipamento!", MsgBoxStyle.Information)
        Else
            ' The integer expression is converted to Boolean: any nonzero result, that is bit 0
            ' set, counts as true.
            If gintOnLineStatus And 1 Then 'Caso online
                ' While polling is running, only a message is shown and the flag is not raised, so
                ' nothing is queued for the chart.
                If gblnIsCommPolling.IsCommPoll Then
                    MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
                Else
                    gblnShowFormGrafico = True
                End If
            Else
                ' Offline charts need an open file; otherwise the handler shows message 373 plus
                ' the language offset and leaves the menu untouched.
                If gobjFileStatus.FileOpened Then
                    Select Case intID_temp
                        Case 1, 5, 6    ' WUI211
                            ' These forms are VB default instances, so clicking again reuses the
                            ' same chart form instead of creating another one.
                            frmWUI211_Chart.Show()
                        Case 2  'wuc711
                            frmWUC711_Chart.Show()
                        Case 26 'wuc712
                            Call frmWUC712_Chart.Show()
                        ' ID 3, and any ID not listed, opens no form, yet the menu and toolbar are
                        ' still adjusted below.
                        Case 3  'Datalogger 421 (não implementado)
                        Case 4  'WMP511
                            frmVBChartWMP511.Show()
                        Case 11 ' WMB101
                            Call frmWMB101_Chart.Show()
                        Case 12, 13, 14, 15 ' WUC401
                            Call frmWUC401_Chart.Show()
                        Case 19, 34 ' WBT306
                            Call frmWBT306_Chart.Show()
                        Case 22, 40 'WUI101
                            Call frmWUI101_Chart.Show()
                        Case 24, 25 'WUC211
                            Call frmWUC211_Chart.Show()
                        Case 27 'WUI301
                            Call frmWUI301_Chart.Show()
                        Case 30 'WCC201
                            Call frmWCC201_Chart.Show()
                        Case 31 'WTC211
                            Call frmWTC211_Chart.Show()
                        Case 36, 37, 38, 39, 41, 42  ' WMT305
                            Call frmWMT305_Chart.Show()
                    End Select
                    Call sub_AjustaMenuToolBar(mnuGrafico, Nothing, False, True, _
                             _tbToolBar_Grafico, Nothing, False, True)
                Else
                    MsgBox(GetStrings(373 + gintLanguage))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the communication form without any mode or equipment check and adjusts only the menu
    ''' item.
    ''' </summary>
    Private Sub mnuComunicacao_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuComunicacao.Click
        Call frmComunicacao.Show()
        Call sub_AjustaMenuToolBar(mnuComunicacao, Nothing, False, Nothing, _
                                    Nothing, Nothing, Nothing, Nothing)
    End Sub

    Private Sub mnuADLogger_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuADLogger.Click
        ' Shown modally, so the main window is blocked until this dialog closes.
        frmADLogger.ShowDialog()
    End Sub

    Private Sub mnuConfiguracao_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuConfiguracao.Click, _tbToolBar_Configuracao.Click
        ' The flag is set before the mode check, so it holds whichever branch runs.
        gintFlagControl = 1
        Dim intID_temp As Integer 'Identifica tipo de equipamento
        Dim strEquType As String
        intID_temp = 0
        strEquType = ""
        Sub_GetIDandNomeEqui(intID_temp, strEquType)
        Dim frmSelected As Form = Nothing
        ' Not is evaluated before And, so this is (Not status) And 1: for status 2, Not 2 is -3
        ' and -3 And 1 is 1, giving offline; for status 3, Not 3 is -4 and -4 And 1 is 0, giving
        ' online.
        If Not gintOnLineStatus And 1 Then  'Caso OFFLINE
            ' frmSelected stays Nothing for ID 3 and for unlisted IDs such as 10, so the If below
            ' then shows nothing.
            Select Case intID_temp
                Case 1, 5, 6    ' WUI211
                    frmSelected = frmConfigWUI211
                Case 2  'wuc711
                    frmSelected = frmWUC711Explorer
                Case 26 'wuc712
                    frmSelected = frmWUC712Explorer
                Case 3  'Datalogger 421
                Case 4  'WMP511
                    frmSelected = frmWMP511
                Case 11 'WMB101
                    frmSelected = frmWMB101_Explorer
                Case 12, 13, 14, 15 'WUC401
                    frmSelected = frmWUC401_Explorer
                Case 16 'WGE701
                    frmSelected = frmWGE701
                Case 19, 34 'WBT306
                    frmSelected = frmWBT306_Explorer
                Case 21 'WED701
                    frmSelected = frmWED701_Config
                Case 22, 40 'WUI101
                    frmSelected = frmWUI101_Explorer
                Case 24, 25 'WUC211
                    frmSelected = frmWUC211_Explorer
                Case 27 'WUI301
                    frmSelected = frmWUI301_Explorer
                Case 30 'WCC201
                    frmSelected = frmWCC201_Explorer
                Case 31 'WTC211
                    frmSelected = frmWTC211_Explorer
                Case 36, 37, 38, 39, 41, 42 ' WMT305
                    frmSelected = frmWMT305_Explorer
            End Select
            ' The form is made invisible before Show() is called, whatever state it was left in.
            If frmSelected IsNot Nothing Then
                frmSelected.Visible = False
                frmSelected.Show()
            End If
            Call sub_AjustaMenuToolBar(mnuConfiguracao, Nothing, _
            False, True, _tbToolBar_Configuracao, Nothing, False, True)
        Else     'Online
            ' The online set differs from the offline one: 10 raises a flag here but has no
            ' offline form, while 16 has an offline form but no flag.
            Select Case intID_temp
                Case 1, 5, 6
                    gblnShowfrmConfigWUI211 = True
                Case 2
                    gblnShowfrmConfigWUC711 = True
                Case 3
                Case 4
                    gblnShowfrmWMP511 = True
                Case 10
                    gblnShowfrmConfigI200 = True
                Case 11
                    gblnShowfrmConfigWMB101 = True
                Case 12, 13, 14, 15
                    gblnShowfrmConfigWUC401 = True
                Case 19, 34
                    gblnShowfrmConfigWBT306 = True
                Case 21
                    gblnShowfrmWED701_Config = True
                Case 22, 40
                    gblnShowfrmConfigWUI101 = True
                Case 24, 25
                    gblnShowfrmConfigWUC211 = True
                Case 26
                    gblnShowfrmConfigWUC712 = True
                Case 27
                    gblnShowfrmConfigWUI301 = True
                Case 30
                    gblnShowfrmConfigWCC201 = True
                Case 31
                    gblnShowfrmConfigWTC211 = True
                Case 36, 37, 38, 39, 41, 42
                    gblnShowfrmConfigWMT305 = True
            End Select
            ' Both branches adjust the menu and toolbar with the same arguments, including for IDs
            ' that matched no case.
            Call sub_AjustaMenuToolBar(mnuConfiguracao, Nothing, False, _
             True, _tbToolBar_Configuracao, Nothing, False, True)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same Not-then-And bit test as the configuration handler: offline opens the test
    ''' form directly, and online only raises the flag.
    ''' </summary>
    Private Sub mnuTestComm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTestComm.Click
        If Not gintOnLineStatus And 1 Then   'Se OFFLINE
            frmTestComm.Visible = False
            Call frmTestComm.Show()
            Call sub_AjustaMenuToolBar(mnuTestComm, Nothing, False, Nothing, _
                            Nothing, Nothing, Nothing, Nothing)
        Else      'Se ONLINE
            gblnShowfrmTestComm = True
        End If
    End Sub

    ''' <summary>
    ''' Handles both the toolbar Save button and File &gt; Save.
    ''' </summary>
    Private Sub _tbToolBar_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tbToolBar_Save.Click, mnuFileSave.Click
        Dim lngNewIndex As Long
        Dim strDummy As String

        lngNewIndex = 0
        strDummy = ""

        ' Bit 0 set means connected; the other bits of gintOnLineStatus are ignored here.
        If gintOnLineStatus And 1 Then
            ' Appends one slot to the end of the asynchronous send queue. If UBound is 3, the new
            ' index is 4, and ReDim Preserve keeps entries 0 to 3. The array must already be
            ' dimensioned, because UBound fails on an array that is Nothing.
            lngNewIndex = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngNewIndex)
            ' The queued entry holds buffer "1", a 1000 timeout and command index 901. Nothing is
            ' sent here; the entry is only added to gAsyncCmmdSend.
            gAsyncCmmdSend(lngNewIndex).Buffer = CStr(1)
            gAsyncCmmdSend(lngNewIndex).TimeOut = 1000
            gAsyncCmmdSend(lngNewIndex).CommandIndex = 901

        Else
            ' Offline saving goes straight to cmdFileSave, with no queue involved.
            Call cmdFileSave()
        End If

    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' Unlike the default-instance forms, a new about box is created on each click, so several
        ' can be open at once.
        Dim AboutBox As New frmAboutBox
        AboutBox.Show()
    End Sub

    Sub New()
        ' Both licenses are registered and locked before InitializeComponent, so they are in place
        ' before the designer creates any controls.
        Dim nLicense As New Nevron.NLicense("YOUR-NEVRON-CHART-LICENSE-KEY")
        Dim nPresentationLicense As New Nevron.NLicense("YOUR-NEVRON-PRESENTATION-LICENSE-KEY")

        Nevron.NLicenseManager.Instance.SetLicense(nLicense)
        Nevron.NLicenseManager.Instance.SetLicense(nPresentationLicense)

        Nevron.NLicenseManager.Instance.LockLicense = True
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Handles FileOk but does nothing, so this code never cancels the open dialog's result.
    ''' </summary>
    Private Sub dlgCommonDialogOpen_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dlgCommonDialogOpen.FileOk

    End Sub


    Private Sub mnuExportToExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExport.Click, _tbToolBar_Exportar.Click
        ' Exporting is offline-only and uses the same bit test as above; online, message 366 plus
        ' the language offset is shown instead.
        If Not gintOnLineStatus And 1 Then
            frmExportToExcel.Show()
            Call sub_AjustaMenuToolBar(mnuExport, Nothing, False, Nothing, _
                            _tbToolBar_Exportar, Nothing, False, Nothing)
        Else
            MsgBox(GetStrings(366 + gintLanguage), MsgBoxStyle.Information)
        End If
    End Sub


    ''' <summary>
    ''' Scans the MDI children for a form named frmConfigWUI211, compared without regard to case. If
    ''' one is open, it shows a message and exits before the menu is adjusted.
    ''' </summary>
    Private Sub mnuScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frm As Form
        For Each frm In Me.MdiChildren
            If StrComp(frm.Name, "frmConfigWUI211", vbTextCompare) = 0 Then
                MsgBox(GetStrings(197 + gintLanguage), MsgBoxStyle.Information)
                Exit Sub
            End If
        Next
        Call sub_AjustaMenuToolBar(mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
    End Sub

    Private Sub MSComm1_OnComm(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Opens the alarm and status monitor for the current equipment ID. Offline, it shows the
    ''' matching form; online, it raises the matching flag.
    ''' </summary>
    Private Sub MnuMonitAlarms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuMonitAlarms.Click
        Dim intID_temp As Integer
        Dim strEquType As String
        intID_temp = 0
        strEquType = ""

        Call Sub_GetIDandNomeEqui(intID_temp, strEquType)

        If Not gintOnLineStatus And 1 Then   'Se OFFLINE
            Select Case intID_temp
                ' Five IDs share one monitor form here; IDs outside the listed cases open nothing,
                ' but the menu is still adjusted.
                Case 1, 2, 5, 6, 26 'Adaptado para todos os WUI's
                    Call frmMonit_Alarmes.Show()
                Case 11
                    Call frmWMB101_MonitoraStatus.Show()
                Case 12, 13, 14, 15
                    Call frmWUC401_MonitoraStatus.Show()
                Case 19, 34
                    Call frmWBT306_MonitoraStatus.Show()
                Case 22, 40
                    Call frmWUI101_MonitoraStatus.Show()
                Case 24, 25
                    Call frmWUC211_MonitoraStatus.Show()
                Case 27
                    Call frmWUI301_MonitoraStatus.Show()
                Case 30
                    Call frmWCC201_MonitoraStatus.Show()
                Case 31
                    Call frmWTC211_MonitoraStatus.Show()
                Case 36, 37, 38, 39, 41, 42   'Novo código para monitoração do WMT305
                    Call frmWMT305_MonitoraStatus.Show()
            End Select

            Call sub_AjustaMenuToolBar(MnuMonitAlarms, Nothing, False, Nothing, _
                            Nothing, Nothing, Nothing, Nothing)

        Else   'Se ONLINE
            ' The online IDs differ from the offline ones: 10 and 23 exist only here.
            Select Case intID_temp
                Case 1, 2, 5, 6, 26
                    gblnShowfrmMonitoraAlarme = True
                Case 10
                    gblnShowfrmMonitoraAlarmeI200 = True
                Case 11
                    gblnShowfrmMonitoraAlarmeWMB101 = True
                Case 12, 13, 14, 15
                    gblnShowfrmMonitoraAlarmeWUC401 = True
                Case 19, 34
                    gblnShowfrmMonitoraAlarmeWBT306 = True
                Case 22, 40
                    gblnShowfrmMonitoraAlarmeWUI101 = True
                Case 23
                    gblnShowfrmMonitoraAlarmeC200 = True
                Case 24, 25
                    gblnShowfrmMonitoraAlarmeWUC211 = True
                Case 27
                    gblnShowfrmMonitoraAlarmeWUI301 = True
                Case 30
                    gblnShowfrmMonitoraAlarmeWCC201 = True
                Case 31
                    gblnShowfrmMonitoraAlarmeWTC211 = True
                Case 36, 37, 38, 39, 41, 42
                    gblnShowfrmMonitoraAlarmeWMT305 = True
            End Select
        End If
    End Sub

    Private Sub NewWindowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Switches the interface to Portuguese. It writes the choice, reloads the language, and then
    ''' refreshes each open form that it recognises by name.
    ''' </summary>
    Private Sub mnuLangPortuguese_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLangPortuguese.Click
        Dim strKey As String
        Dim blnShownfrmAbout As Boolean

        ' The switch is refused while polling is active, before anything is saved or changed.
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim aux As Form
        ' The first pass lets the configuration form store its array before the language changes,
        ' because the second pass below rebuilds that form's grid and controls.
        For Each aux In My.Application.OpenForms
            Select Case aux.Name
                Case Is = "frmConfigWUI211"
                    frmConfigWUI211.Sub_AtualizaArrayAntesTrocarLingua()
            End Select
        Next

        'grava nova linguagem no registro
        My.Computer.Registry.LocalMachine.CreateSubKey("Software\Fenbenix\Garravel").SetValue("linguagem", "1")

        ' Reads back the value just written, then Sub_GetLanguage reloads the language, presumably
        ' updating gintLanguage and so changing every later GetStrings offset.
        strKey = My.Computer.Registry.LocalMachine.CreateSubKey("Software\Fenbenix\Garravel").GetValue("linguagem")
        Call Sub_GetLanguage()
        ' gblnIsChanged stays True while the open forms are refreshed and is reset to False once
        ' the refresh is done.
        gblnIsChanged = True
        blnShownfrmAbout = False
        Dim oForm As Form
        For Each oForm In My.Application.OpenForms
            ' Matching is case-insensitive under Option Compare Text, so "frmmonitoracao" also
            ' matches a form named frmMonitoracao. Names with empty cases and names not listed are
            ' left unchanged.
            Select Case oForm.Name
                Case "frmAboutBox"
                    frmAboutBox.sub_InicializaFrmAboutBox()
                    frmAboutBox.sub_UpdateLanguage_frmAbout()
                    frmAboutBox.Update()
                    blnShownfrmAbout = True
                Case "frmComunicacao"
                    frmComunicacao.sub_UpdateLanguage_frmcomunicacao()
                Case "frmConfigWUI211"
                    frmConfigWUI211.Sub_InicializaForm()
                    ' The output grid is cleared before the alarm grid is refreshed, so rows in
                    ' the old language do not remain.
                    frmConfigWUI211.dgViewSaida.Rows.Clear()
                    frmConfigWUI211.Sub_AtualizaGridAlarme()
                    frmConfigWUI211.AtualizaControlesCanaisDM()
                Case "frmMonit_Alarmes"
                    frmMonit_Alarmes.Sub_AtualizaLinguafrmWUI211_Alarmes()
                Case "frmGeneralCalibration"
                    frmGeneralCalibration.Sub_AtualizaLinguafrmGeneralCalibration()
                Case "frmWUC711Calibration"
                    frmWUC711Calibration.Sub_AtualizaLinguafrmGeneralCalibration()
                Case "frmEscalaUsuarioTrend"
                    frmEscalaUsuarioTrend.Sub_AtualizaLinguafrmEsUsuaTrend()
                Case "frmExportToExcel"
                    frmExportToExcel.Sub_AtualizaLinguaFrmExportToExcel()
                Case "frmHistorico"
                    frmHistorico.sub_UpdateLanguage_frmHistorico()
                Case "frmMain"
                    sub_UpdateLanguageMDI()
                Case "frmmonitoracao"
                    ' The grid is filled again before the labels are updated, and the form is then
                    ' refreshed.
                    frmmonitoracao.Sub_PopulateDataGrid()
                    frmmonitoracao.sub_UpdateLanguage_frmmonitoracao()
                    frmmonitoracao.Refresh()
                Case "frmOnline"
                    frmOnline.Sub_UpdateLanguage_frmOnline()
                Case "frmPreferencia"
                    frmPreferencia.Sub_UpdateLanguage_frmPreferencia()
                Case "frmPrgBar"
                    frmPrgBar.sub_UpdateLanguage_frmPrgBar()
                Case "frmWMP511"
                    frmWMP511.sub_UpdateLanguage_frmWMP511()
                Case "frmReportViewer"
                Case "frmSelecEquip"
                    frmSelecEquip.SubInitializefrmSelectEquip()
                    frmSelecEquip.sub_UpdateLanguage_frmSelecEquip()
                Case "frmSplash"
                    frmSplash.sub_UpdateLanguage_frmSplash()
                Case "frmTestComm"
                    frmTestComm.sub_UpdateLanguage_frmTestComm()
                Case "frmVBChart"
                    frmVBChart.sub_UpdateLanguage_frmVBChart()
                Case "frmVBChartWMP511"
                    frmVBChartWMP511.sub_UpdateLanguage_frmVBChartWMP511()
                Case "frmWebBrowser"
                Case "frmWBT306_Config"
                    Call frmWBT306_Config.sub_UpdateLanguage_frmWBT306_Config()
                Case "frmWBT306_Explorer"
                    Call frmWBT306_Explorer.sub_UpdateLanguage_frmWBT306_Explorer()
                Case "frmWBT306_Chart"
                    Call frmWBT306_Chart.sub_UpdateLanguage_frmWBT306_Chart()
                Case "frmWBT306_Dwl_Up"
                    Call frmWBT306_Dwl_Up.sub_UpdateLanguage_frmWBT306_Dwl_Up()
                Case "frmWBT306_MonitoraStatus"
                    frmWBT306_MonitoraStatus.sub_UpdateLanguage_frmWBT306_MonitoraStatus()
            End Select
        Next oForm
        ' These two calls differ only in the third argument, so the English and Portuguese menu
        ' items end up in opposite states.
        Call sub_AjustaMenuToolBar(mnuLangEnglish, Nothing, True, Nothing, _
                                      Nothing, Nothing, Nothing, Nothing)
        Call sub_AjustaMenuToolBar(mnuLangPortuguese, Nothing, False, Nothing, _
                                     Nothing, Nothing, Nothing, Nothing)

        ' The untitled document name is taken again at the new language offset.
        gcstDNUntitled = GetStrings(172 + gintLanguage)
        gblnIsChanged = False
        ' A visible about box is closed and shown again so that it is redrawn with the new texts.
        If blnShownfrmAbout Then
            frmAboutBox.Close()
            frmAboutBox.Show()
            blnShownfrmAbout = False
        End If

    End Sub

End Class
