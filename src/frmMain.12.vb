' Handles deferred window opening and the online/offline toggle for the main form. The tmrFormShow
' tick treats the timer's Interval as a code for which child window to open. It stops the timer,
' shows and enables that window, clears the matching global "show" flag and, for some windows,
' updates the matching menu item and toolbar button. MnuGoOnline_Click and Sub_GoOnOffLine share
' gintOnLineStatus: while it is 0 the click opens the frmOnline dialog, otherwise it queues an
' asynchronous command in gAsyncCmmdSend. Option Compare Text makes string tests such as the
' form-name Select Case ignore letter case.
Option Compare Text
Option Explicit On

Imports Microsoft.VisualBasic.FileIO
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Control Events"

    'UPGRADE_WARNING: Event tmrFormShow.Tick may fire when form is initialized. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="2EED02CB-5C0E-4DC1-AE94-4FAA3A30F51A"'
    Private Sub tmrFormShow_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrFormShow.Tick
        ' Holds the timer's Interval, which is used here as a selector code rather than as a
        ' delay.
        Dim TmrIDX As Long

        Debug.Print("frmZalmeren -> tmrFormShow_Timer()")

        ' The code is read before the timer is disabled, so each armed timer fires this handler
        ' once; without disabling it, the same window would be shown again on every interval.
        With tmrFormShow
            TmrIDX = .Interval
            .Enabled = False
        End With

        ' Each branch follows the same pattern: show the form, enable it, and clear its global
        ' flag so a later request can arm the timer again. An Interval with no Case, such as 16 or
        ' 25, only stops the timer and opens nothing.
        Select Case TmrIDX

            Case 1 'Form Grafico
                ' Code 1 opens a chart window whose type depends on the currently selected
                ' equipment, not on the timer code.
                sub_AjustaMenuToolBar(mnuGrafico, Nothing, False, True, _tbToolBar_Grafico, Nothing, False, True)
                Dim lngEquipID As Integer
                Dim strNomeEquip As String
                lngEquipID = 0
                strNomeEquip = ""

                ' The equipment id is read after this call; if it is still 0, no Case below
                ' matches and no chart opens, but the flag is still cleared.
                Sub_GetIDandNomeEqui(lngEquipID, strNomeEquip)

                Select Case lngEquipID

                    Case 1, 5, 6
                        frmWUI211_Chart.Show()
                    Case 2
                        frmWUC711_Chart.Show()
                    Case 26
                        frmWUC712_Chart.Show()
                    Case 3 ' Vazão Webmag
                    Case 4
                        ' Equipment id 4 has no chart window, so the user gets a warning instead.
                        MsgBox("Essa função não está disponivel para este equipamento.", MsgBoxStyle.Exclamation)
                    Case 11
                        frmWMB101_Chart.Show()
                    ' Ranges and lists group equipment ids that share a chart form, e.g. id 13
                    ' falls in 12 To 15 and opens frmWUC401_Chart.
                    Case 12 To 15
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
                    ' Id 40 is left out of this list because it is handled above with 22, so id 40
                    ' opens frmWUI101_Chart while 39 and 41 open frmWMT305_Chart.
                    Case 36 To 39, 41, 42
                        frmWMT305_Chart.Show()
                End Select

                ' Cleared whether or not a chart was shown, so the chart request is not left
                ' pending.
                gblnShowFormGrafico = False

            Case 2
                frmmonitoracao.Show()
                frmmonitoracao.Enabled = True
                gblnShowFormMonitoracao = False

                sub_AjustaMenuToolBar(mnuMonitoracao, Nothing, False, True, _tbToolBar_Monitoracao, Nothing, False, True)

            Case 3
                frmConfigWUI211.Show()
                frmConfigWUI211.Enabled = True
                gblnShowfrmConfigWUI211 = False
                sub_AjustaMenuToolBar(mnuConfiguracao, Nothing, False, True, _tbToolBar_Configuracao, Nothing, False, True)

            Case 4
                frmTestComm.Show()
                frmTestComm.Enabled = True
                gblnShowfrmTestComm = False

                ' Nothing is passed for all toolbar arguments, so only the menu item is given to
                ' the adjustment routine for this window.
                sub_AjustaMenuToolBar(mnuTestComm, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)

            Case 5
                frmMonit_Alarmes.Show()
                gblnShowfrmMonitoraAlarme = False

                sub_AjustaMenuToolBar(MnuMonitAlarms, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)

            Case 6
                frmWMP511.Show()
                frmWMP511.Enabled = True
                gblnShowfrmWMP511 = False
                sub_AjustaMenuToolBar(mnuConfiguracao, Nothing, False, True, _tbToolBar_Configuracao, Nothing, False, True)

            Case 7
                frmWUC711Explorer.Show()
                frmWUC711AlarmeConfig.Enabled = True
                gblnShowfrmConfigWUC711 = False
                sub_AjustaMenuToolBar(mnuConfiguracao, Nothing, False, True, _tbToolBar_Configuracao, Nothing, False, True)

            Case 8
                frmWUC711_Dwl_Up.Show()
                frmWUC711_Dwl_Up.Enabled = True
                gblnShowfrmWUC711_Dwl_Up = False
            Case 9
                frmWMB101_Dwl_Up.Show()
                frmWMB101_Dwl_Up.Enabled = True
                gblnShowfrmWMB101_Dwl_Up = False
            Case 10
                frmWMB101_MonitoraStatus.Show()
                frmWMB101_MonitoraStatus.Enabled = True
                gblnShowfrmMonitoraAlarmeWMB101 = False
            Case 11
                frmWMB101_Explorer.Show()
                frmWMB101_Explorer.Enabled = True
                gblnShowfrmConfigWMB101 = False
                sub_AjustaMenuToolBar(mnuConfiguracao, Nothing, False, True, _tbToolBar_Configuracao, Nothing, False, True)

            Case 12
                frmWUC401_Explorer.Show()
                frmWUC401_Explorer.Enabled = True
                gblnShowfrmConfigWUC401 = False
                sub_AjustaMenuToolBar(mnuConfiguracao, Nothing, False, True, _tbToolBar_Configuracao, Nothing, False, True)

            Case 13
                frmWUC401_Dwl_Up.Show()
                frmWUC401_Dwl_Up.Enabled = True
                gblnShowfrmWUC401_Dwl_Up = False
            Case 14
                frmWUC401_MonitoraStatus.Show()
                frmWUC401_MonitoraStatus.Enabled = True
                gblnShowfrmMonitoraAlarmeWUC401 = False

            ' Codes 15 to 17 and 25 to 26 have no branch and fall through without showing
            ' anything.
            Case 18
                frmWBT306_Dwl_Up.Show()
                frmWBT306_Dwl_Up.Enabled = True
                gblnShowfrmWBT306_Dwl_Up = False
            Case 19
                frmWBT306_Explorer.Show()
                frmWBT306_Explorer.Enabled = True
                gblnShowfrmConfigWBT306 = False
                sub_AjustaMenuToolBar(mnuConfiguracao, Nothing, False, True, _tbToolBar_Configuracao, Nothing, False, True)

            Case 20
                frmWED701_Comm.Show()
                frmWED701_Comm.Enabled = True
                gblnShowfrmWED701_Comm = False
            Case 21
                frmWED701_Explorer.Show()
                frmWED701_Explorer.Enabled = True
                gblnShowfrmWED701_Config = False
            Case 22
                frmWED701_MonitoraStatus.Show()
                frmWED701_MonitoraStatus.Enabled = True
                gblnShowfrmMonitoraStatusWED701 = False
            Case 23
                frmWMB101_Config.Show()
                frmWMB101_Config.Enabled = True
                gblnShowfrmKMVirtual = False
            Case 24
                frmWBT306_MonitoraStatus.Show()
                frmWBT306_MonitoraStatus.Enabled = True
                gblnShowfrmMonitoraAlarmeWBT306 = False
            Case 27
                frmWUI101_MonitoraStatus.Show()
                frmWUI101_MonitoraStatus.Enabled = True
                gblnShowfrmMonitoraAlarmeWUI101 = False

            Case 28
                frmWUI101_Explorer.Show()
                frmWUI101_Explorer.Enabled = True
                gblnShowfrmConfigWUI101 = False
                sub_AjustaMenuToolBar(mnuConfiguracao, Nothing, False, True, _tbToolBar_Configuracao, Nothing, False, True)

            Case 29
                frmWUI101_Dwl_Up.Show()
                frmWUI101_Dwl_Up.Enabled = True
                gblnShowfrmWUI101_Dwl_Up = False
            Case 30
                frmWBT306_DataLog.Show()
                frmWBT306_DataLog.Enabled = True
                gblnShowfrmWBT306_DataLog = False
            Case 31
                frmWUC211_MonitoraStatus.Show()
                frmWUC211_MonitoraStatus.Enabled = True
                gblnShowfrmMonitoraAlarmeWUC211 = False
            Case 32
                frmWUC211_Dwl_Up.Show()
                frmWUC211_Dwl_Up.Enabled = True
                gblnShowfrmWUC211_Dwl_Up = False
            Case 33
                frmWUC211_Explorer.Show()
                frmWUC211_Explorer.Enabled = True
                gblnShowfrmConfigWUC211 = False
                sub_AjustaMenuToolBar(mnuConfiguracao, Nothing, False, True, _tbToolBar_Configuracao, Nothing, False, True)

            Case 34
                frmWUI301_MonitoraStatus.Show()
                frmWUI301_MonitoraStatus.Enabled = True
                gblnShowfrmMonitoraAlarmeWUI301 = False
            Case 35
                frmWUI301_Explorer.Show()
                frmWUI301_Explorer.Enabled = True
                gblnShowfrmConfigWUI301 = False
                sub_AjustaMenuToolBar(mnuConfiguracao, Nothing, False, True, _tbToolBar_Configuracao, Nothing, False, True)

            Case 36
                frmWUI301_Dwl_Up.Show()
                frmWUI301_Dwl_Up.Enabled = True
                gblnShowfrmWUI301_Dwl_Up = False
            Case 37
                frmWUC712_Dwl_Up.Show()
                frmWUC712_Dwl_Up.Enabled = True
                gblnShowfrmWUC712_Dwl_Up = False
            Case 38
                frmWUC712Explorer.Show()
                frmWUC712AlarmeConfig.Enabled = True
                gblnShowfrmConfigWUC712 = False
                sub_AjustaMenuToolBar(mnuConfiguracao, Nothing, False, True, _tbToolBar_Configuracao, Nothing, False, True)

            Case 39
                frmWCC201_Config.Show()
                frmWCC201_Config.Enabled = True
                gblnShowfrmConfigWCC201 = False
                sub_AjustaMenuToolBar(mnuConfiguracao, Nothing, False, True, _tbToolBar_Configuracao, Nothing, False, True)

            Case 40
                frmWCC201_Dwl_Up.Show()
                frmWCC201_Dwl_Up.Enabled = True
                gblnShowfrmWCC201_Dwl_Up = False
                sub_AjustaMenuToolBar(mnuConfiguracao, Nothing, False, True, _tbToolBar_Configuracao, Nothing, False, True)

            Case 41
                frmWCC201_MonitoraStatus.Show()
                frmWCC201_MonitoraStatus.Enabled = True
                gblnShowfrmMonitoraAlarmeWCC201 = False
            Case 42
                frmWTC211_MonitoraStatus.Show()
                frmWTC211_MonitoraStatus.Enabled = True
                gblnShowfrmMonitoraAlarmeWTC211 = False
            Case 43
                frmWTC211_Dwl_Up.Show()
                frmWTC211_Dwl_Up.Enabled = True
                gblnShowfrmWTC211_Dwl_Up = False
                sub_AjustaMenuToolBar(mnuConfiguracao, Nothing, False, True, _tbToolBar_Configuracao, Nothing, False, True)
            Case 44
                frmWMT305_Dwl_Up.Show()
                frmWMT305_Dwl_Up.Enabled = True
                gblnShowfrmWMT305_Dwl_Up = False
            Case 45
                frmWMT305_MonitoraStatus.Show()
                frmWMT305_MonitoraStatus.Enabled = True
                gblnShowfrmMonitoraAlarmeWMT305 = False
            Case 46
                frmWMT305_DataLog.Show()
                frmWMT305_DataLog.Enabled = True
                gblnShowfrmWMT305_DataLog = False
            Case 47
                frmWMT305_Explorer.Show()
                frmWMT305_Explorer.Enabled = True
                gblnShowfrmConfigWMT305 = False
            Case 48
                frmWTC211_Explorer.Show()
                frmWTC211_Explorer.Enabled = True
                gblnShowfrmConfigWTC211 = False
                sub_AjustaMenuToolBar(mnuConfiguracao, Nothing, False, True, _tbToolBar_Configuracao, Nothing, False, True)


        End Select


    End Sub

    'UPGRADE_WARNING: event tbToolBar.ButtonClick has a new behavior. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A925EC7E-9C36-4FC8-AC2D-642CCDEEBED8"'
    Private Sub tbToolBar_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tbToolBar.ItemClicked


    End Sub

    Private Sub ToolStripTextBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' One handler serves both the menu item and the toolbar Online button, so both follow the same
    ''' path.
    ''' </summary>
    Private Sub MnuGoOnline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuGoOnline.Click, _tbToolBar_Online.Click
        Dim lngCMMDIDX As Int64 = 0
        Dim strCMMDValue As String = ""


        ' A status of 0 goes to Sub_GoOnOffLine, whose bit test then takes its offline branch and
        ' opens the frmOnline dialog.
        If gintOnLineStatus = 0 Then
            Sub_GoOnOffLine()
        Else
            ' The queue grows by one slot with existing entries kept, e.g. indices 0 to 2 become 0
            ' to 3 and the new command goes in 3. UBound expects gAsyncCmmdSend to be already
            ' allocated.
            lngCMMDIDX = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(lngCMMDIDX)
            ' The slot is filled only after ReDim Preserve has created it; buffer, timeout and
            ' command index are set as one queued command.
            gAsyncCmmdSend(lngCMMDIDX).Buffer = CStr(2)
            gAsyncCmmdSend(lngCMMDIDX).TimeOut = 1000
            gAsyncCmmdSend(lngCMMDIDX).CommandIndex = 902
        End If

    End Sub

    ''' <summary>
    ''' Toggles the connection state. If bit 1 of gintOnLineStatus is set, it confirms with the user
    ''' and goes offline. Otherwise it opens the frmOnline dialog.
    ''' </summary>
    Sub Sub_GoOnOffLine()
        Dim Ret As Microsoft.VisualBasic.MsgBoxResult

        ' Only the lowest bit is tested, e.g. status 3 takes the going-offline path while status 2
        ' takes the dialog path.
        If (gintOnLineStatus And 1) <> 0 Then

            ' Message text is looked up by a base index plus gintLanguage, so each message has one
            ' entry per language at consecutive indices.
            Ret = MsgBox(GetStrings(374 + gintLanguage), MsgBoxStyle.Question + MsgBoxStyle.YesNo)

            ' On No the status is left unchanged and the menu and toolbar are set back to their
            ' online (True) state.
            If Ret = MsgBoxResult.No Then
                sub_AjustaMenuToolBar(MnuGoOnline, Nothing, Nothing, True, _tbToolBar_Online, Nothing, Nothing, True)
                Exit Sub
            End If

            ' Before disconnecting, the upload button of an open frmConfigWUI211 is disabled; the
            ' name match ignores case because of Option Compare Text.
            For Each f As Form In My.Application.OpenForms
                Select Case f.Name
                    Case "frmConfigWUI211"
                        frmConfigWUI211.cmdUpload.Enabled = False
                    Case "frmWMP511"

                End Select
            Next

            ' While communication polling is active, the disconnect is refused and the controls
            ' stay in their online state.
            If gblnIsCommPolling.IsCommPoll Then
                MsgBox(GetStrings(275 + gintLanguage), MsgBoxStyle.OkOnly)
                sub_AjustaMenuToolBar(MnuGoOnline, Nothing, Nothing, True, _tbToolBar_Online, Nothing, Nothing, True)
            Else
                ' The status is cleared before sub_GoOffline runs, so code reading
                ' gintOnLineStatus during that call already sees the offline state.
                gintOnLineStatus = 0

                sub_AjustaMenuToolBar(MnuGoOnline, Nothing, Nothing, False, _tbToolBar_Online, Nothing, Nothing, False)
                sub_GoOffline()

                ' Reset so a later online session starts with the stop flag cleared.
                gblnStopLooking = False
            End If

        Else

            ' The controls are set to True before the dialog opens.
            sub_AjustaMenuToolBar(MnuGoOnline, Nothing, Nothing, True, _tbToolBar_Online, Nothing, Nothing, True)

            ' ShowDialog is modal, so this routine does not return until frmOnline is closed.
            frmOnline.ShowDialog()
        End If
    End Sub
    Private Sub FileMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileMenu.Click

    End Sub


#End Region

End Class
