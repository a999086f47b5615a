' Switches the interface to English, rebuilds the text of every open form, and tracks the link
' state reported by the Winsock control. The language handler refuses to run while polling is
' active. It then writes the choice to the registry, reloads the strings, walks the open forms by
' name to refresh each one, and finally updates the menu items and the cached untitled caption.
' Option Compare Text makes string comparisons, including the form-name cases below,
' case-insensitive.
Option Compare Text
Imports AxMSWinsockLib
Imports Garravel.Mod_Comm
Imports Garravel.Mod_General
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub mnuLangEnglish_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLangEnglish.Click
        Dim stChaveTeste As String
        Dim blnAboutJaAberto As Boolean = False

        ' Changing language while communication polling runs is refused with a message, and
        ' nothing else is touched.
        If gblnIsCommPolling.IsCommPoll Then
            MsgBox(GetStrings(133 + gintLanguage), MsgBoxStyle.Information, Nothing)
            Exit Sub
        End If

        ' This first pass runs before the registry or string tables change, so the configuration
        ' form can save its array while its texts are still in the old language.
        For Each frm As Form In My.Application.OpenForms
            Select Case frm.Name
                Case "frmConfigWUI211"
                    frmConfigWUI211.Sub_AtualizaArrayAntesTrocarLingua()
            End Select
        Next frm

        ' The value "2" is stored under "linguagem", and Sub_GetLanguage then loads the strings
        ' for the chosen language.
        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\Fenbenix\Garravel", "linguagem", "2")

        stChaveTeste = CStr(My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\Software\Fenbenix\Garravel", "linguagem", Nothing))

        Sub_GetLanguage()  '' preenche de acordo com a linguagem escolhida

        ' -------- Atualiza todos os forms depois de ler o registro de acordo com a linguagem ------------------
        gblnIsChanged = True

        ' Matching uses the form's Name property, so a form whose name is not listed here keeps
        ' its old texts.
        For Each frm As Form In My.Application.OpenForms
            Select Case frm.Name
                Case "frmAboutBox"
                    frmAboutBox.sub_InicializaFrmAboutBox()
                    'atualiza as variaveis de texto com o registro lido
                    frmAboutBox.sub_UpdateLanguage_frmAbout()
                    frmAboutBox.Update()

                    blnAboutJaAberto = True

                Case "frmComunicacao"
                    frmComunicacao.sub_UpdateLanguage_frmcomunicacao()

                Case "frmConfigWUI211"
                    ' The form is reinitialised and its output rows are cleared before the alarm
                    ' grid and channel controls are rebuilt in the new language.
                    frmConfigWUI211.Sub_InicializaForm()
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
                    frmmonitoracao.Sub_PopulateDataGrid()
                    frmmonitoracao.sub_UpdateLanguage_frmmonitoracao()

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
                    frmWBT306_Config.sub_UpdateLanguage_frmWBT306_Config()

                Case "frmWBT306_Explorer"
                    frmWBT306_Explorer.sub_UpdateLanguage_frmWBT306_Explorer()

                Case "frmWBT306_Chart"
                    frmWBT306_Chart.sub_UpdateLanguage_frmWBT306_Chart()

                Case "frmWBT306_Dwl_Up"
                    frmWBT306_Dwl_Up.sub_UpdateLanguage_frmWBT306_Dwl_Up()

                Case "frmWBT306_MonitoraStatus"
                    frmWBT306_MonitoraStatus.sub_UpdateLanguage_frmWBT306_MonitoraStatus()

            End Select
        Next

        ' Menu state is set with False for the English item and True for the Portuguese one.
        sub_AjustaMenuToolBar(mnuLangEnglish, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
        sub_AjustaMenuToolBar(mnuLangPortuguese, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

        ' The default untitled caption is read again from the new string table, so documents
        ' created later use the current language.
        gcstDNUntitled = GetStrings(172 + gintLanguage)
        gblnIsChanged = False

        ' necessário fechar e abrir novamente se estiver aberto - bug de carga
        If blnAboutJaAberto = True Then
            frmAboutBox.Close()
            frmAboutBox.Show()
            blnAboutJaAberto = False
        End If


    End Sub

    Private Sub WskFenbenix_ConnectEvent(sender As Object, e As EventArgs)
    End Sub

    Private Sub WskFenbenix_DataArrival(sender As Object, e As DMSWinsockControlEvents_DataArrivalEvent)
        'e.bytesTotal  é o número de bytes totais quando o evento é acionado. Vindo do snifer
        glngNumDataRec = e.bytesTotal
    End Sub

    Private Sub frmMain_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged

    End Sub

    ''' <summary>
    ''' Returns True only when bit 0 of gintOnLineStatus is set and gblnStopLooking is False, and it
    ''' also repaints the status-bar label to match.
    ''' </summary>
    Private Function Funbln_CheckIsOnLine() As Boolean

        ' aqui precisa verificar se está conectado ou não

        If (gintOnLineStatus And 1) = 0 Or gblnStopLooking = True Then
            Funbln_CheckIsOnLine = False
            stBarLblOnOff.Text = "Offline"
            stBarLblOnOff.BackColor = Color.Red
            ' ReDim without Preserve discards any queued asynchronous commands and leaves a single
            ' empty element at index 0.
            ReDim gAsyncCmmdSend(0)
        Else
            Funbln_CheckIsOnLine = True
            stBarLblOnOff.Text = "Online"
            stBarLblOnOff.BackColor = Color.Green
        End If
    End Function
End Class
