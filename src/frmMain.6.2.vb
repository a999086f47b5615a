' Drives on-line communication with the selected device from a repeating timer. On each tick it
' first sends any queued asynchronous commands. Otherwise it starts one status background worker,
' chosen by equipment ID, connection type and firmware, or it starts worker 11 when none of the
' tested status bits is set and no cyclic read is running. A worker is only started when the
' workers it conflicts with are idle; if not, cancellation is requested and the choice is retried
' on a later tick. When the on-line check fails, the handler and sub_GoOffline reset the shared
' globals, update open forms and the menus, and call the connection routine with False arguments.
' After either branch, at most one pending show-form flag per tick is cleared and turned into a
' tmrFormShow interval.
Option Compare Text

Imports System.IO 'Para tratamento de Diretório e Arquivos
Imports System.ComponentModel
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Threading
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once per tmrOnLineComm tick. Its result is one of: queued commands sent, a worker
    ''' started, cancellation requested, or the off-line state applied; it then schedules at most
    ''' one form and reloads the tick period.
    ''' </summary>
    Private Sub tmrOnLineComm_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrOnLineComm.Tick
        Dim CommTimeTag As Long = Timer
        Dim lngAsyncCmmdCount As Long
        Dim intEquipmentID As Integer
        Dim strCurrentEquipment As String = ""
        ' Fills intEquipmentID and strCurrentEquipment by reference. The ID selects the worker in
        ' the Select Case below and gates the WUC711 refresh near the end.
        Call Sub_GetIDandNomeEqui(intEquipmentID, strCurrentEquipment)
        ' The timer is stopped for the whole tick so a slow tick cannot overlap the next one. Only
        ' the on-line branch turns it back on, so after going off-line no further ticks occur
        ' unless other code re-enables it.
        tmrOnLineComm.Enabled = False
        If Funbln_CheckIsOnLine() Then
            'Check if any on-line command is pending in the queue
            'to send to the device
            If gAsyncCmmdSend.Length > 1 Then
                ' The queue uses slots from index 1, and slot 0 is left empty, so Length > 1 means
                ' at least one real command is waiting. Commands are sent only when all five
                ' workers are idle, so they never interleave with background traffic.
                If (Not (bgwThread_Comm_1B.IsBusy) And Not (bgwThread_Comm_03.IsBusy) And Not (bgwThread_Comm_11.IsBusy) And Not (bgwThread_Comm_03_WMP511.IsBusy) And Not (bgwThread_Comm_Status_WED701.IsBusy)) Then
                    lngAsyncCmmdCount = 0
                    ' Walks indices 1 to UBound, skipping slot 0. For example, UBound = 3 sends
                    ' entries 1, 2 and 3, in queue order.
                    While lngAsyncCmmdCount < UBound(gAsyncCmmdSend)
                        lngAsyncCmmdCount = lngAsyncCmmdCount + 1
                        Call MDOSub_OnlineCmdAssincrono(gAsyncCmmdSend(lngAsyncCmmdCount).CommandIndex, gAsyncCmmdSend(lngAsyncCmmdCount).Buffer, gAsyncCmmdSend(lngAsyncCmmdCount).TimeOut)
                    End While
                    ' Shrinks the queue back to the single empty slot, so Length becomes 1 and the
                    ' same commands are not sent again on the next tick.
                    ReDim gAsyncCmmdSend(0)
                Else
                    ' While any worker is busy the queue is kept intact. Every worker is asked to
                    ' cancel, and the send is retried on a later tick once they have stopped.
                    bgwThread_Comm_1B.CancelAsync()
                    bgwThread_Comm_03.CancelAsync()
                    bgwThread_Comm_11.CancelAsync()
                    bgwThread_Comm_03_WMP511.CancelAsync()
                    bgwThread_Comm_Status_WED701.CancelAsync()
                End If
            ElseIf (gintOnLineStatus And 2) = 2 Or (gintOnLineStatus And 32) = 32 Or (gintOnLineStatus And 4) = 4 Or (gintOnLineStatus And 16) = 16 Or (gintOnLineStatus And 64) = 64 Or (gintOnLineStatus And 128) = 128 Or (gintOnLineStatus And 256) = 256 Or (gintOnLineStatus And 512) = 512 Or (gintOnLineStatus And 1024) = 1024 Or (gintOnLineStatus And 2048) = 2048 Or (gintOnLineStatus And 4096) = 4096 Or (gintOnLineStatus And 8192) = 8192 Or (gintOnLineStatus And 16384) = 16384 Or (gintOnLineStatus And 32768) = 32768 Or (gintOnLineStatus And 65536) = 65536 Then
                ' Reached when any tested bit of gintOnLineStatus is set: 2, 4, 16, 32 and every
                ' power of two from 64 to 65536. Values 1 and 8 are not tested. So a status of 9
                ' (1+8) skips to the Else branch, while 10 (2+8) comes here.
                Select Case intEquipmentID
                    ' For IDs 2 and 26, connection types below 2 use worker 1B and type 2 uses
                    ' worker 03. Any other connection type starts nothing. Unlike the next case,
                    ' worker 11 is not checked first.
                    Case 2, 26
                        If gbytTipoConexao < 2 Then
                            ' RunWorkerAsync on a busy BackgroundWorker raises an exception, so
                            ' each start is guarded by IsBusy. A busy worker is only asked to
                            ' cancel.
                            If Not (bgwThread_Comm_1B.IsBusy) Then
                                Thread.Sleep(5)
                                bgwThread_Comm_1B.RunWorkerAsync()
                            Else
                                bgwThread_Comm_1B.CancelAsync()
                            End If
                        ElseIf gbytTipoConexao = 2 Then ' GPRS Communication
                            If Not (bgwThread_Comm_03.IsBusy) Then
                                Thread.Sleep(5)
                                bgwThread_Comm_03.RunWorkerAsync()
                            Else
                                bgwThread_Comm_03.CancelAsync()
                            End If
                        End If
                    Case 1, 5, 6, 10, 11, 12, 13, 14, 15, 19, 22, 24, 25, 27, 30, 31, 34, 36, 37, 38, 39, 40, 41, 42
                        Dim intFirmwareMajor As Integer = 0
                        Dim intFirmwareMinor As Integer = 0
                        Dim intFirmwareRev As Integer = 0
                        ' The three values start at 0, so any of them the call leaves unset counts
                        ' as 0. A firmware read as 0.0 selects worker 03 below.
                        Call MDC_SubGetFirmwareMajorMinorRevision(intFirmwareMajor, intFirmwareMinor, intFirmwareRev)
                        If gbytTipoConexao < 2 Then
                            ' Only IDs 1, 5 and 6 choose between workers by firmware version.
                            ' Every other ID in this case uses worker 03 on these connection
                            ' types.
                            If intEquipmentID = 1 Or intEquipmentID = 5 Or intEquipmentID = 6 Then
                                ' Firmware 2.4 or newer uses worker 1B. Example: 2.4, 3.0 and 3.5
                                ' use worker 1B, while 2.3 uses worker 03.
                                If (intFirmwareMajor > 2) Or ((intFirmwareMajor = 2) And (intFirmwareMinor >= 4)) Then
                                    ' Worker 11 must be idle before a status worker starts. If it
                                    ' is busy, it alone is cancelled, and the status worker waits
                                    ' for a later tick.
                                    If Not (bgwThread_Comm_11.IsBusy) Then
                                        If Not (bgwThread_Comm_1B.IsBusy) Then
                                            Thread.Sleep(5)
                                            bgwThread_Comm_1B.RunWorkerAsync()
                                        Else
                                            bgwThread_Comm_1B.CancelAsync()
                                        End If
                                    Else
                                        bgwThread_Comm_11.CancelAsync()
                                    End If
                                Else
                                    If Not (bgwThread_Comm_11.IsBusy) Then
                                        If Not (bgwThread_Comm_03.IsBusy) Then
                                            Thread.Sleep(5)
                                            bgwThread_Comm_03.RunWorkerAsync()
                                        Else
                                            bgwThread_Comm_03.CancelAsync()
                                        End If
                                    Else
                                        bgwThread_Comm_11.CancelAsync()
                                    End If
                                End If
                            Else
                                ' Listed IDs other than 1, 5 and 6 follow the same pattern with
                                ' worker 03 only: wait for worker 11, then start 03 or cancel it
                                ' if it is still busy.
                                If Not (bgwThread_Comm_11.IsBusy) Then
                                    If Not (bgwThread_Comm_03.IsBusy) Then
                                        Thread.Sleep(5)
                                        bgwThread_Comm_03.RunWorkerAsync()
                                    Else
                                        bgwThread_Comm_03.CancelAsync()
                                    End If
                                Else
                                    bgwThread_Comm_11.CancelAsync()
                                End If
                            End If
                        ElseIf gbytTipoConexao = 2 Then ' GPRS Communication
                            ' On type 2 connections every ID in this case uses worker 03, whatever
                            ' its firmware.
                            If Not (bgwThread_Comm_11.IsBusy) Then
                                If Not (bgwThread_Comm_03.IsBusy) Then
                                    Thread.Sleep(5)
                                    bgwThread_Comm_03.RunWorkerAsync()
                                Else
                                    bgwThread_Comm_03.CancelAsync()
                                End If
                            Else
                                bgwThread_Comm_11.CancelAsync()
                            End If
                        End If
                    ' ID 4 always uses the WMP511 variant of worker 03, whatever gbytTipoConexao
                    ' is.
                    Case 4
                        If Not (bgwThread_Comm_11.IsBusy) Then
                            If Not (bgwThread_Comm_03_WMP511.IsBusy) Then
                                Thread.Sleep(5)
                                bgwThread_Comm_03_WMP511.RunWorkerAsync()
                            Else
                                bgwThread_Comm_03_WMP511.CancelAsync()
                            End If
                        Else
                            bgwThread_Comm_11.CancelAsync()
                        End If
                    ' ID 21 uses its own status worker, with the same wait-for-worker-11 rule.
                    Case 21
                        If Not (bgwThread_Comm_11.IsBusy) Then
                            If Not (bgwThread_Comm_Status_WED701.IsBusy) Then
                                Thread.Sleep(5)
                                bgwThread_Comm_Status_WED701.RunWorkerAsync()
                            Else
                                bgwThread_Comm_Status_WED701.CancelAsync()
                            End If
                        Else
                            bgwThread_Comm_11.CancelAsync()
                        End If
                    ' Other IDs start no worker, but the timer is still re-enabled below, so
                    ' polling continues.
                    Case Else
                End Select
            Else
                ' Worker 11 is only started when no cyclic read is running. It also needs every
                ' status worker idle, so it never overlaps them.
                If Not (gblnIsCyclic) Then
                    If Not (bgwThread_Comm_1B.IsBusy) And Not (bgwThread_Comm_03.IsBusy) And Not (bgwThread_Comm_03_WMP511.IsBusy) And Not (bgwThread_Comm_03_WMP511.IsBusy) And Not (bgwThread_Comm_Status_WED701.IsBusy) Then
                        If Not (bgwThread_Comm_11.IsBusy) Then
                            Thread.Sleep(5)
                            bgwThread_Comm_11.RunWorkerAsync()
                        Else
                            bgwThread_Comm_11.CancelAsync()
                        End If
                    Else
                        ' If a status worker is still running, it is asked to cancel so that
                        ' worker 11 can start on a later tick.
                        bgwThread_Comm_1B.CancelAsync()
                        bgwThread_Comm_03.CancelAsync()
                        bgwThread_Comm_03_WMP511.CancelAsync()
                        bgwThread_Comm_03_WMP511.CancelAsync()
                        bgwThread_Comm_Status_WED701.CancelAsync()
                    End If
                End If
            End If
            ' Re-armed only on the on-line path; the off-line path below leaves the timer stopped.
            tmrOnLineComm.Enabled = True
        Else
            ' Off-line: clears the status bits, runs sub_GoOffline, shows a red "Offline" label
            ' and asks all five workers to cancel.
            tmrOnLineComm.Enabled = False
            gintOnLineStatus = 0
            Call sub_GoOffline()
            sbarLbl_Rx.Visible = False
            sbarLbl_Tx.Visible = False
            stBarLblOnOff.Text = "Offline"
            stBarLblOnOff.BackColor = Color.Red
            bgwThread_Comm_1B.CancelAsync()
            bgwThread_Comm_03.CancelAsync()
            bgwThread_Comm_11.CancelAsync()
            bgwThread_Comm_03_WMP511.CancelAsync()
            bgwThread_Comm_Status_WED701.CancelAsync()
        End If
        'Este trecho abre os forms on-line de comunicação automaticamente,
        'por exemplo o grafico (FrmVBChart)
        If gblnShowFormGrafico Then
            ' Only the first flag found set in this chain is handled per tick; the other flags
            ' stay set for later ticks. Each flag is cleared as it is read, so its form is
            ' scheduled once. Each flag maps to its own Interval value, from 1 to 46, so
            ' tmrFormShow fires within milliseconds with a value that differs per form.
            gblnShowFormGrafico = False
            tmrFormShow.Interval = 1
            tmrFormShow.Enabled = True
        ElseIf gblnShowFormMonitoracao Then
            gblnShowFormMonitoracao = False
            tmrFormShow.Interval = 2
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWUI211 Then
            gblnShowfrmConfigWUI211 = False
            tmrFormShow.Interval = 3
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmTestComm Then
            gblnShowfrmTestComm = False
            tmrFormShow.Interval = 4
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarme Then
            gblnShowfrmMonitoraAlarme = False
            tmrFormShow.Interval = 5
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWMP511 Then
            gblnShowfrmWMP511 = False
            tmrFormShow.Interval = 6
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWUC711 Then
            gblnShowfrmConfigWUC711 = False
            tmrFormShow.Interval = 7
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWUC711_Dwl_Up Then
            gblnShowfrmWUC711_Dwl_Up = False
            tmrFormShow.Interval = 8
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWMB101_Dwl_Up Then
            gblnShowfrmWMB101_Dwl_Up = False
            tmrFormShow.Interval = 9
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarmeWMB101 Then
            gblnShowfrmMonitoraAlarmeWMB101 = False
            tmrFormShow.Interval = 10
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWMB101 Then
            gblnShowfrmConfigWMB101 = False
            tmrFormShow.Interval = 11
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWUC401 Then
            gblnShowfrmConfigWUC401 = False
            tmrFormShow.Interval = 12
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWUC401_Dwl_Up Then
            gblnShowfrmWUC401_Dwl_Up = False
            tmrFormShow.Interval = 13
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarmeWUC401 Then
            gblnShowfrmMonitoraAlarmeWUC401 = False
            tmrFormShow.Interval = 14
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarmeI200 Then
            gblnShowfrmMonitoraAlarmeI200 = False
            tmrFormShow.Interval = 15
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmI200_Dwl_Up Then
            gblnShowfrmI200_Dwl_Up = False
            tmrFormShow.Interval = 16
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigI200 Then
            gblnShowfrmConfigI200 = False
            tmrFormShow.Interval = 17
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWBT306_Dwl_Up Then
            gblnShowfrmWBT306_Dwl_Up = False
            tmrFormShow.Interval = 18
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWBT306 Then
            gblnShowfrmConfigWBT306 = False
            tmrFormShow.Interval = 19
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWED701_Comm Then
            gblnShowfrmWED701_Comm = False
            tmrFormShow.Interval = 20
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWED701_Config Then
            gblnShowfrmWED701_Config = False
            tmrFormShow.Interval = 21
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraStatusWED701 Then
            gblnShowfrmMonitoraStatusWED701 = False
            tmrFormShow.Interval = 22
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmKMVirtual Then
            gblnShowfrmKMVirtual = False
            tmrFormShow.Interval = 23
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarmeWBT306 Then
            gblnShowfrmMonitoraAlarmeWBT306 = False
            tmrFormShow.Interval = 24
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarmeC200 Then
            gblnShowfrmMonitoraAlarmeC200 = False
            tmrFormShow.Interval = 25
            tmrFormShow.Enabled = True    'Agendado para exibir o form de monitora alarme do C200
        ElseIf gblnShowfrmC200_Dwl_Up Then
            gblnShowfrmC200_Dwl_Up = False
            tmrFormShow.Interval = 26
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarmeWUI101 Then
            gblnShowfrmMonitoraAlarmeWUI101 = False
            tmrFormShow.Interval = 27
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWUI101 Then
            gblnShowfrmConfigWUI101 = False
            tmrFormShow.Interval = 28
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWUI101_Dwl_Up Then
            gblnShowfrmWUI101_Dwl_Up = False
            tmrFormShow.Interval = 29
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWBT306_DataLog Then
            gblnShowfrmWBT306_DataLog = False
            tmrFormShow.Interval = 30
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarmeWUC211 Then
            gblnShowfrmMonitoraAlarmeWUC211 = False
            tmrFormShow.Interval = 31
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWUC211_Dwl_Up Then
            gblnShowfrmWUC211_Dwl_Up = False
            tmrFormShow.Interval = 32
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWUC211 Then
            gblnShowfrmConfigWUC211 = False
            tmrFormShow.Interval = 33
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarmeWUI301 Then
            gblnShowfrmMonitoraAlarmeWUI301 = False
            tmrFormShow.Interval = 34
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWUI301 Then
            gblnShowfrmConfigWUI301 = False
            tmrFormShow.Interval = 35
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWUI301_Dwl_Up Then
            gblnShowfrmWUI301_Dwl_Up = False
            tmrFormShow.Interval = 36
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWUC712_Dwl_Up Then
            gblnShowfrmWUC712_Dwl_Up = False
            tmrFormShow.Interval = 37
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWUC712 Then
            gblnShowfrmConfigWUC712 = False
            tmrFormShow.Interval = 38
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWCC201 Then
            gblnShowfrmConfigWCC201 = False
            tmrFormShow.Interval = 39
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWCC201_Dwl_Up Then
            gblnShowfrmWCC201_Dwl_Up = False
            tmrFormShow.Interval = 40
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarmeWCC201 Then
            gblnShowfrmMonitoraAlarmeWCC201 = False
            tmrFormShow.Interval = 41
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarmeWTC211 Then
            gblnShowfrmMonitoraAlarmeWTC211 = False
            tmrFormShow.Interval = 42
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWTC211_Dwl_Up Then
            gblnShowfrmWTC211_Dwl_Up = False
            tmrFormShow.Interval = 43
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWMT305_Dwl_Up Then
            gblnShowfrmWMT305_Dwl_Up = False
            tmrFormShow.Interval = 44
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarmeWMT305 Then
            gblnShowfrmMonitoraAlarmeWMT305 = False
            tmrFormShow.Interval = 45
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWMT305_DataLog Then
            gblnShowfrmWMT305_DataLog = False
            tmrFormShow.Interval = 46
            tmrFormShow.Enabled = True

        End If
        ' Converts the monitor period from seconds to milliseconds; for example, 0.5 gives 500.
        ' The Windows Forms Timer rejects an Interval below 1, so the period must give at least 1
        ' ms. The new value takes effect from the next tick.
        tmrOnLineComm.Interval = (gsngMonitorPeriod * 1000)
        If MGE_CheckIsFormOpened("frmPreferencia") Then
            ' Shows the last measured cycle time on the preferences form when it is open.
            ' sub_GoOffline resets this value to 0.
            frmPreferencia.lblCicloReal.Text = gdblTimeCycle
        End If
        ' For equipment ID 2, an open WUC711 download/upload form is asked to refresh its
        ' communication status on every tick.
        If (intEquipmentID = 2) Then
            If MGE_CheckIsFormOpened("frmWUC711_Dwl_Up") Then
                frmWUC711_Dwl_Up.Sub_UpdateStatusComm()
            End If
        End If
        ' Runs at the end of every tick, on-line or off-line: closes the progress form and hides
        ' the third status bar panel.
        frmPrgBar.Close()
        sbStatusBar_Panel3.Visible = False
    End Sub

    ''' <summary>
    ''' Moves the program to the off-line state. It disables actions on forms that are still open,
    ''' resets the cycle and polling globals and the menu and toolbar, then calls the connection
    ''' routine with False arguments. The tick handler calls it when the on-line check fails.
    ''' </summary>
    Public Sub sub_GoOffline()
        Dim cform As Form
        ' Option Compare Text makes these Select Case name checks case-insensitive, so
        ' "FrmVBChart" and "frmmonitoracao" match whatever the casing of the form names.
        For Each cform In My.Application.OpenForms
            Select Case cform.Name
                Case "frmMain", "frmAboutBox"
                Case "frmComunicacao"
                    If gobjFileStatus.FileOpened Then
                    End If
                Case "frmConfigWUI211"
                    frmConfigWUI211.cmdDownload.Enabled = False
                    frmConfigWUI211.cmdUpload.Enabled = False
                Case "frmWMP511", "frmExportToExcel"
                    'Do Nothing
                Case "FrmVBChart"
                    frmVBChart.cmdStart.Enabled = False
                    frmVBChart.cmdStop.Enabled = False
                Case "frmHistorico", "frmMonitoraAlarme"
                    'Do Nothing at all
                Case "frmmonitoracao"
                    ' The buttons are disabled first, then the cyclic button's click handler is
                    ' called directly, so its code runs even though the user can no longer click
                    ' it.
                    frmmonitoracao.cmdCyclic.Enabled = False
                    frmmonitoracao.cmdRead.Enabled = False
                    frmmonitoracao.cmdCyclic_Click(frmmonitoracao.cmdCyclic, New System.EventArgs)
                Case "frmPrgBar", "frmScan", "frmSelecEquip", "frmSelectScan", "frmSplash", "frmTestComm", "frmWebBrowser"
                    'Do Nothing
                Case Else
            End Select
        Next

        ' Resetting the cycle time means the preferences label shows 0 on the next tick.
        gdblTimeCycle = 0
        ' These three calls pass False in different argument positions for the download, go-online
        ' and calibration menu items and toolbar buttons; every other argument is Nothing.
        Call sub_AjustaMenuToolBar(MnuDownload, Nothing, False, Nothing, _tbToolBar_Download, Nothing, False, Nothing)
        Call sub_AjustaMenuToolBar(MnuGoOnline, Nothing, Nothing, False, _tbToolBar_Online, Nothing, Nothing, False)
        Call sub_AjustaMenuToolBar(MnuCalibracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
        ' Clearing both cyclic flags lets the tick handler start worker 11 again, through its Else
        ' branch, once the program is back on-line.
        gblnIsCyclic = False
        gblnStopCyclicRead = False
        gintOnLineStatus = 0
        sbarLbl_Rx.Visible = False
        sbarLbl_Tx.Visible = False
        stBarLblOnOff.Text = "Offline"
        stBarLblOnOff.BackColor = Color.Red
        ' Called only after the status bits, flags and labels have been reset, so the off-line
        ' state is already in place when the connection routine runs.
        Call MCO_FunBool_AbrirConexao(False, False)
        gblnIsCommPolling.IsCommPoll = False
        ' Resets the command lookup value to Nothing, the default value for its type.
        gtypCmdLook = Nothing
    End Sub

End Class
