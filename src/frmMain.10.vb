' Runs the periodic online polling and opens forms that background workers ask for through shared
' flags. On each tick the handler first checks whether the session is still online. While online,
' it either sends the queued asynchronous commands or starts one BackgroundWorker poll, chosen
' from the status bits, the product id and the connection type. When offline, it closes the
' session down. A worker is started only when it is idle and cancelled when it is busy, so
' overlapping polls are stopped on one tick and started again on a later one. After that, at most
' one pending form flag becomes a tmrFormShow start, the tick period is reloaded from
' gsngMonitorPeriod, and a few status displays are refreshed.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each tick only decides which worker to start or cancel; the serial work itself happens in
    ''' the BackgroundWorker handlers.
    ''' </summary>
    Private Sub tmrOnLineComm_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrOnLineComm.Tick
        Dim sngWaitTime As Double = DateAndTime.Timer
        Dim lngCounter As Long = 0
        Dim ProductId As Integer = 0
        Dim NomeEquip As String = ""
        ' ProductId starts at 0 and is passed here to be filled; if it stays 0, no Case in the
        ' Select below matches, so no read worker is started on this tick.
        Call Mod_Comm.Sub_GetIDandNomeEqui(ProductId, NomeEquip)

        ' The timer is stopped while this tick dispatches work, so ticks cannot overlap. It is
        ' restarted further down only on the online path.
        tmrOnLineComm.Enabled = False

        ' Everything down to the Else runs only while the online check passes; any failure sends
        ' control to the offline teardown instead.
        If (Funbln_CheckIsOnLine()) Then
            '//Verifica se existe algum comando para ser enviado por assincrona
            If (Mod_Comm.gAsyncCmmdSend.Length > 1) Then

                '//Identifica o modo online
                If Not bgwThread_Comm_1B.IsBusy And _
                   Not bgwThread_Comm_03.IsBusy And _
                   Not bgwThread_Comm_11.IsBusy And _
                   Not bgwThread_Comm_03_WMP511.IsBusy And _
                   Not bgwThread_Comm_Status_WED701.IsBusy Then

                    lngCounter = 0
                    ' Slot 0 of gAsyncCmmdSend is never sent, so the loop runs from 1 to UBound.
                    ' For example, with UBound 3 the commands at indexes 1, 2 and 3 are sent in
                    ' order. This is also why the Length > 1 test above means that at least one
                    ' real command is queued.
                    Do While (lngCounter < UBound(Mod_Comm.gAsyncCmmdSend))
                        lngCounter = lngCounter + 1
                        MDOSub_OnlineCmdAssincrono(Mod_Comm.gAsyncCmmdSend(lngCounter).CommandIndex, _
                                                   Mod_Comm.gAsyncCmmdSend(lngCounter).Buffer, _
                                                   Mod_Comm.gAsyncCmmdSend(lngCounter).TimeOut)
                        '//Cria Mecanismo para envio simultaneos de todos os comandos Assincronos
                    Loop

                    ' The queue goes back to a single unused slot 0, so the next tick sees Length
                    ' = 1 and switches back to normal polling.
                    ReDim Mod_Comm.gAsyncCmmdSend(0)

                Else
                    ' While any worker is still running, the queued commands are held back and
                    ' every worker is asked to stop. The queue is sent on a later tick, once all
                    ' of them report not busy.
                    bgwThread_Comm_1B.CancelAsync()
                    bgwThread_Comm_03.CancelAsync()
                    bgwThread_Comm_11.CancelAsync()
                    bgwThread_Comm_03_WMP511.CancelAsync()
                    bgwThread_Comm_Status_WED701.CancelAsync()

                End If

            Else
                '//(bit selecionado para fazer leitura)
                If (gintOnLineStatus And 2) = 2 _
                        Or (gintOnLineStatus And 32) = 32 _
                        Or (gintOnLineStatus And 4) = 4 _
                        Or (gintOnLineStatus And 16) = 16 _
                        Or (gintOnLineStatus And 64) = 64 _
                        Or (gintOnLineStatus And 128) = 128 _
                        Or (gintOnLineStatus And 256) = 256 _
                        Or (gintOnLineStatus And 512) = 512 _
                        Or (gintOnLineStatus And 1024) = 1024 _
                        Or (gintOnLineStatus And 2048) = 2048 _
                        Or (gintOnLineStatus And 4096) = 4096 _
                        Or (gintOnLineStatus And 8192) = 8192 _
                        Or (gintOnLineStatus And 16384) = 16384 _
                        Or (gintOnLineStatus And 32768) = 32768 _
                        Or (gintOnLineStatus And 65536) = 65536 Then

                    ' Read polling is chosen when any of the tested bits of gintOnLineStatus is
                    ' set. Values 1 and 8 are not in the list, so a status of 8 alone goes to the
                    ' Else branch below.
                    Dim blnFlagNowait As Boolean = True
                    ' The product id picks the worker. IDs that appear in no Case, including 0,
                    ' start nothing on this tick.
                    Select Case ProductId

                        Case 1, 5, 6, 10, 11, 12, 13, 14, 15, 19, 22, 24, 25, 27, 30, 31, 34, _
                             36, 37, 38, 39, 40, 41, 42

                            ' These receive the firmware major, minor and revision numbers used by
                            ' the version test for products 1, 5 and 6.
                            Dim bytPrincipal As Integer = 0
                            Dim bytSecundario As Integer = 0
                            Dim bytTerciario As Integer = 0

                            'Obtendo versao do Contador
                            MDC_SubGetFirmwareMajorMinorRevision(bytPrincipal, bytSecundario, bytTerciario)

                            ' The branch depends on gbytTipoConexao: values below 2 and exactly 2
                            ' are handled, and any larger value starts no worker for this product
                            ' group.
                            If gbytTipoConexao < 2 Then

                                'Comando 1B ou 03
                                If ProductId = 1 Or ProductId = 5 Or ProductId = 6 Then

                                    ' Firmware 2.4 or newer uses command 1B. For example, 2.4, 3.1
                                    ' and 3.5 pass, while 2.3 falls through to command 03.
                                    If bytPrincipal > 2 Or (bytPrincipal = 2 And bytSecundario >= 4) Then

                                        ' bgwThread_Comm_11 takes priority here: while it is busy
                                        ' it is only cancelled, and the read worker is started on
                                        ' a later tick once it has stopped. The IsBusy test before
                                        ' RunWorkerAsync is needed because RunWorkerAsync throws
                                        ' if the worker is already running.
                                        If Not bgwThread_Comm_11.IsBusy Then
                                            If Not bgwThread_Comm_1B.IsBusy Then
                                                System.Threading.Thread.Sleep(5)
                                                bgwThread_Comm_1B.RunWorkerAsync()
                                            Else
                                                ' If the previous 1B poll has not finished by the
                                                ' next tick, it is cancelled rather than restarted;
                                                ' the tick after that can start a fresh one.
                                                bgwThread_Comm_1B.CancelAsync()
                                            End If
                                        Else
                                            bgwThread_Comm_11.CancelAsync()
                                        End If
                                    Else
                                        ' Firmware older than 2.4 on products 1, 5 and 6 uses the
                                        ' same 03 worker as the other products in this Case.
                                        If Not bgwThread_Comm_11.IsBusy Then
                                            If Not bgwThread_Comm_03.IsBusy Then
                                                System.Threading.Thread.Sleep(5)
                                                bgwThread_Comm_03.RunWorkerAsync()
                                            Else
                                                bgwThread_Comm_03.CancelAsync()
                                            End If
                                        Else
                                            bgwThread_Comm_11.CancelAsync()
                                        End If
                                    End If
                                Else

                                    If Not bgwThread_Comm_11.IsBusy Then
                                        If Not bgwThread_Comm_03.IsBusy Then
                                            System.Threading.Thread.Sleep(5)
                                            bgwThread_Comm_03.RunWorkerAsync()
                                        Else
                                            bgwThread_Comm_03.CancelAsync()
                                        End If
                                    Else
                                        bgwThread_Comm_11.CancelAsync()
                                    End If

                                End If

                            ElseIf gbytTipoConexao = 2 Then

                                ' With connection type 2, every product in this group polls with
                                ' the 03 worker, whatever its firmware.
                                If Not bgwThread_Comm_11.IsBusy Then
                                    If Not bgwThread_Comm_03.IsBusy Then
                                        System.Threading.Thread.Sleep(5)
                                        bgwThread_Comm_03.RunWorkerAsync()
                                    Else
                                        bgwThread_Comm_03.CancelAsync()
                                    End If
                                Else
                                    bgwThread_Comm_11.CancelAsync()
                                End If

                            End If

                        ' Products 2 and 26 do not check bgwThread_Comm_11 first. Their worker
                        ' choice depends only on the connection type: 1B below 2, 03 at exactly 2.
                        Case 2, 26

                            If gbytTipoConexao < 2 Then
                                If Not bgwThread_Comm_1B.IsBusy Then
                                    System.Threading.Thread.Sleep(5)
                                    bgwThread_Comm_1B.RunWorkerAsync()
                                Else
                                    bgwThread_Comm_1B.CancelAsync()
                                End If

                            ElseIf gbytTipoConexao = 2 Then

                                If Not bgwThread_Comm_03.IsBusy Then
                                    System.Threading.Thread.Sleep(5)
                                    bgwThread_Comm_03.RunWorkerAsync()
                                Else
                                    bgwThread_Comm_03.CancelAsync()
                                End If
                            End If

                        Case 4

                            ' Product 4 uses its own 03 variant worker, again only after
                            ' bgwThread_Comm_11 has stopped.
                            If Not bgwThread_Comm_11.IsBusy Then
                                If Not bgwThread_Comm_03_WMP511.IsBusy Then
                                    System.Threading.Thread.Sleep(5)
                                    bgwThread_Comm_03_WMP511.RunWorkerAsync()
                                Else
                                    bgwThread_Comm_03_WMP511.CancelAsync()
                                End If
                            Else
                                bgwThread_Comm_11.CancelAsync()
                            End If

                        Case 21

                            '--------------------------------
                            If Not bgwThread_Comm_11.IsBusy Then
                                ' Product 21 polls through its status worker, with the same rule
                                ' of waiting for bgwThread_Comm_11 first.
                                If Not bgwThread_Comm_Status_WED701.IsBusy Then
                                    System.Threading.Thread.Sleep(5)
                                    bgwThread_Comm_Status_WED701.RunWorkerAsync()
                                Else
                                    bgwThread_Comm_Status_WED701.CancelAsync()
                                End If
                            Else
                                bgwThread_Comm_11.CancelAsync()
                            End If

                        ' These product ids are listed with no action, so online ticks for them
                        ' start and cancel nothing.
                        Case 3, 7, 8, 9, 16, 17, 18, 20, 23, 28, 29, 32, 33, 35

                    End Select

                Else
                    ' With no read bit set and gblnIsCyclic false, bgwThread_Comm_11 is started,
                    ' but only after all read workers are idle. With gblnIsCyclic true, this tick
                    ' does nothing on this path.
                    If Not gblnIsCyclic Then
                        If Not bgwThread_Comm_1B.IsBusy And _
                           Not bgwThread_Comm_03.IsBusy And _
                           Not bgwThread_Comm_03_WMP511.IsBusy And _
                           Not bgwThread_Comm_03_WMP511.IsBusy And _
                           Not bgwThread_Comm_Status_WED701.IsBusy Then
                            ' A busy bgwThread_Comm_11 is cancelled, so each run it starts lasts
                            ' at most until the next tick that finds it still busy.
                            If Not bgwThread_Comm_11.IsBusy Then
                                System.Threading.Thread.Sleep(5)
                                bgwThread_Comm_11.RunWorkerAsync()
                            Else
                                bgwThread_Comm_11.CancelAsync()
                            End If

                        Else
                            '----------------    
                            bgwThread_Comm_1B.CancelAsync()
                            ' Read workers still running are asked to stop, so that
                            ' bgwThread_Comm_11 can start on a following tick.
                            bgwThread_Comm_03.CancelAsync()
                            bgwThread_Comm_03_WMP511.CancelAsync()
                            bgwThread_Comm_03_WMP511.CancelAsync()
                            bgwThread_Comm_Status_WED701.CancelAsync()

                        End If
                    End If
                End If
                '----------------------------------------  

            End If

            ' Re-enabling the timer only here means ticks continue only while online. The offline
            ' branch leaves the timer stopped.
            tmrOnLineComm.Enabled = True
        Else
            tmrOnLineComm.Enabled = False

            ' Clearing the status bits means that no read bit is selected when the session next
            ' goes online.
            gintOnLineStatus = 0
            sub_GoOffline()
            sbarLbl_Rx.Visible = False
            sbarLbl_Tx.Visible = False
            stBarLblOnOff.Text = "Offline"
            ' The status bar is reset to show the offline state, and the Rx and Tx indicators are
            ' hidden.
            stBarLblOnOff.BackColor = Color.Red

            '//Caso o Online for Cancelado automaticamente o Comms ser matado
            bgwThread_Comm_1B.CancelAsync()
            bgwThread_Comm_03.CancelAsync()
            bgwThread_Comm_11.CancelAsync()
            bgwThread_Comm_03_WMP511.CancelAsync()
            bgwThread_Comm_Status_WED701.CancelAsync()
        End If

        '------------------------------------------------------------------------------------------------------------
        '  Funcoes para executar fazer com que forms sejam abertas apartir do timer tmrOnLineComm.
        '  Pois existe o conflito da variavel compartilhada gblnFormShow que quem lee eh tmrOnLineComm e quem 
        '  seta eh backgourkgroundworker. Ambos nao sao sincronos dando o problema.
        '------------------------------------------------------------------------------------------------------------
        If gblnShowFormGrafico = True Then
            ' Each flag is cleared before tmrFormShow is armed, so the same request is not taken
            ' again on the next tick.
            gblnShowFormGrafico = False
            ' Each flag maps to its own Interval value, from 1 to 48, which makes these values
            ' distinct between requests. Because of the ElseIf chain, only the first set flag is
            ' handled per tick. For example, if the monitoring and alarm flags are both set,
            ' monitoring gets Interval 2 now and the alarm flag waits for a later tick.
            tmrFormShow.Interval = 1
            tmrFormShow.Enabled = True
        ElseIf gblnShowFormMonitoracao = True Then
            gblnShowFormMonitoracao = False
            tmrFormShow.Interval = 2
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWUI211 = True Then
            gblnShowfrmConfigWUI211 = False
            tmrFormShow.Interval = 3
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmTestComm = True Then
            gblnShowfrmTestComm = False
            tmrFormShow.Interval = 4
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmMonitoraAlarme = True Then
            gblnShowfrmMonitoraAlarme = False
            tmrFormShow.Interval = 5
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmWMP511 = True Then
            gblnShowfrmWMP511 = False
            tmrFormShow.Interval = 6
            tmrFormShow.Enabled = True
        ElseIf (gblnShowfrmConfigWUC711) Then
            gblnShowfrmConfigWUC711 = False
            tmrFormShow.Interval = 7
            tmrFormShow.Enabled = True
        ElseIf (gblnShowfrmWUC711_Dwl_Up) Then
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

        ElseIf (gblnShowfrmConfigWUC401) Then
            gblnShowfrmConfigWUC401 = False
            tmrFormShow.Interval = 12
            tmrFormShow.Enabled = True
        ElseIf (gblnShowfrmWUC401_Dwl_Up) Then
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
        ElseIf (gblnShowfrmWBT306_Dwl_Up) Then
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
        ElseIf (gblnShowfrmMonitoraStatusWED701) Then
            gblnShowfrmMonitoraStatusWED701 = False
            tmrFormShow.Interval = 22
            tmrFormShow.Enabled = True
        ElseIf (gblnShowfrmKMVirtual) Then
            gblnShowfrmKMVirtual = False
            tmrFormShow.Interval = 23
            tmrFormShow.Enabled = True

        ElseIf (gblnShowfrmMonitoraAlarmeWBT306) Then
            gblnShowfrmMonitoraAlarmeWBT306 = False
            tmrFormShow.Interval = 24
            tmrFormShow.Enabled = True
        ElseIf (gblnShowfrmMonitoraAlarmeC200) Then
            gblnShowfrmMonitoraAlarmeC200 = False
            tmrFormShow.Interval = 25
            tmrFormShow.Enabled = True
        ElseIf (gblnShowfrmC200_Dwl_Up) Then
            gblnShowfrmC200_Dwl_Up = False
            tmrFormShow.Interval = 26
            tmrFormShow.Enabled = True
        ElseIf (gblnShowfrmMonitoraAlarmeWUI101) Then
            gblnShowfrmMonitoraAlarmeWUI101 = False
            tmrFormShow.Interval = 27
            tmrFormShow.Enabled = True
        ElseIf (gblnShowfrmConfigWUI101) Then
            gblnShowfrmConfigWUI101 = False
            tmrFormShow.Interval = 28
            tmrFormShow.Enabled = True
        ElseIf (gblnShowfrmWUI101_Dwl_Up) Then
            gblnShowfrmWUI101_Dwl_Up = False
            tmrFormShow.Interval = 29
            tmrFormShow.Enabled = True
        ElseIf (gblnShowfrmWBT306_DataLog) Then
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
        ElseIf (gblnShowfrmConfigWUC211) Then
            gblnShowfrmConfigWUC211 = False
            tmrFormShow.Interval = 33
            tmrFormShow.Enabled = True

        ElseIf (gblnShowfrmMonitoraAlarmeWUI301) Then
            gblnShowfrmMonitoraAlarmeWUI301 = False
            tmrFormShow.Interval = 34
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWUI301 Then
            gblnShowfrmConfigWUI301 = False
            tmrFormShow.Interval = 35
            tmrFormShow.Enabled = True
        ElseIf (gblnShowfrmWUI301_Dwl_Up) Then
            gblnShowfrmWUI301_Dwl_Up = False
            tmrFormShow.Interval = 36
            tmrFormShow.Enabled = True

        ElseIf (gblnShowfrmWUC712_Dwl_Up) Then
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
        ElseIf (gblnShowfrmMonitoraAlarmeWCC201) Then
            gblnShowfrmMonitoraAlarmeWCC201 = False
            tmrFormShow.Interval = 41
            tmrFormShow.Enabled = True

        ElseIf (gblnShowfrmMonitoraAlarmeWTC211) Then
            gblnShowfrmMonitoraAlarmeWTC211 = False
            tmrFormShow.Interval = 42
            tmrFormShow.Enabled = True
        ElseIf (gblnShowfrmWTC211_Dwl_Up) Then
            gblnShowfrmWTC211_Dwl_Up = False
            tmrFormShow.Interval = 43
            tmrFormShow.Enabled = True
        ElseIf gblnShowfrmConfigWTC211 Then
            gblnShowfrmConfigWTC211 = False
            ' The WTC211 configuration request uses 48, out of sequence with its neighbours; the
            ' WMT305 requests below use 44 to 47.
            tmrFormShow.Interval = 48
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
        ElseIf gblnShowfrmConfigWMT305 Then
            gblnShowfrmConfigWMT305 = False
            tmrFormShow.Interval = 47
            tmrFormShow.Enabled = True
        End If


        ' gsngMonitorPeriod is in seconds and Interval is in milliseconds. For example, a period
        ' of 0.5 gives 500 and a period of 2 gives 2000. The new value is set on every tick, even
        ' when the timer was left stopped.
        tmrOnLineComm.Interval = gsngMonitorPeriod * 1000

        Debug.Print("frmmain -> tmrOnLineComm_Timer() " & gdblTimeCycle)

        If MGE_CheckIsFormOpened("frmPreferencia") Then
            ' When the preferences form is open, it shows the measured cycle time gdblTimeCycle on
            ' every tick.
            frmPreferencia.lblCicloReal.Text = gdblTimeCycle
        End If

        ' For product 2 only, an open frmWUC711_Dwl_Up form refreshes its communication status on
        ' each tick.
        If ProductId = 2 Then
            If MGE_CheckIsFormOpened("frmWUC711_Dwl_Up") Then
                frmWUC711_Dwl_Up.Sub_UpdateStatusComm()
            End If
        End If

        ' The progress bar form is closed at the end of every tick, whether the session is online
        ' or offline.
        frmPrgBar.Close()

        ' Status bar panel 3 is hidden on every tick, after the form flags and displays above have
        ' been handled.
        sbStatusBar_Panel3.Visible = False

    End Sub

End Class
