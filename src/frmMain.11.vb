' Switches the main window between online and offline communication states. sub_GoOffline and
' Sub_GoOnline each walk the open forms and set the command buttons of the configuration, chart
' and monitoring windows. They then set menu and toolbar entries through sub_AjustaMenuToolBar and
' update shared globals such as gintOnLineStatus and the cyclic-read flags. Going offline shows
' Offline in red and calls MCO_FunBool_AbrirConexao with False, False. Going online reads the
' equipment code to decide whether calibration is offered, then starts tmrOnLineComm. Text
' comparison makes every Select Case on form names ignore case, and relaxed strictness lets the
' timer interval take a Single product.
Option Compare Text
Option Strict Off
Option Explicit On


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts the program offline by disabling the online-only buttons on open child windows,
    ''' resetting menus, flags and status bar, making the connection call, and finally clearing the
    ''' polling flag and gtypCmdLook.
    ''' </summary>
    Public Sub sub_GoOffline()

        'fecha todas as janelas internas
        For Each TempForm As Form In My.Application.OpenForms
            ' Only the configuration, chart and monitoring windows get any action; the other
            ' listed names and any unlisted form pass through untouched. Buttons are changed on
            ' the default form instances named in each case, not through TempForm.
            Select Case TempForm.Name

                Case "frmMain"

                Case "frmAboutBox"

                Case "frmComunicacao" 'eh MDI Filho
                    If gobjFileStatus.FileOpened Then
                    End If

                ' Download and Upload are disabled together here, and Sub_GoOnline enables both
                ' again.
                Case "frmConfigWUI211" 'eh MDI Filho
                    frmConfigWUI211.cmdDownload.Enabled = False
                    frmConfigWUI211.cmdUpload.Enabled = False

                Case "frmWMP511"

                Case "frmExportToExcel"

                ' Also matches a form named frmVBChart, since Option Compare Text makes this
                ' comparison ignore case.
                Case "FrmVBChart"
                    frmVBChart.cmdStart.Enabled = False
                    frmVBChart.cmdStop.Enabled = False

                Case "frmHistorico"


                Case "frmMonitoraAlarme"


                ' Matches frmMonitoracao in any letter case for the same reason.
                Case "frmmonitoracao" 'eh MDI Filho
                    ' Both buttons are disabled before the handler runs. Calling cmdCyclic_Click
                    ' directly runs it whatever the button's Enabled state.
                    frmmonitoracao.cmdCyclic.Enabled = False
                    frmmonitoracao.cmdRead.Enabled = False
                    'call para click para enviar comando de stop cyclic read
                    frmmonitoracao.cmdCyclic_Click(frmmonitoracao.cmdCyclic, New System.EventArgs())

                Case "frmPrgBar"

                Case "frmScan"
                    'eh MDI Filho


                Case "frmSelecEquip"


                Case "frmSelectScan"


                Case "frmSplash"


                Case "frmTestComm"


                Case "frmWebBrowser" 'eh MDI Filho

            End Select

        Next

        ' Resets gdblTimeCycle, which Sub_GoOnline does not set. The three sub_AjustaMenuToolBar
        ' calls below pass False where Sub_GoOnline passes True. The Go Online call puts its flag
        ' in the fourth and eighth slots rather than the third and seventh.
        gdblTimeCycle = 0

        'desabilita MnuDownLoad
        sub_AjustaMenuToolBar(
            MnuDownload,
            Nothing,
            False,
            Nothing,
            _tbToolBar_Download,
            Nothing,
            False,
            Nothing
            )

        'mudo menu Go Online para GoOffLine
        sub_AjustaMenuToolBar(
            MnuGoOnline,
            Nothing,
            Nothing,
            False,
            _tbToolBar_Online,
            Nothing,
            Nothing,
            False
            )

        'desabilita selecao e calibracao equip
        sub_AjustaMenuToolBar(
            MnuCalibracao,
            Nothing,
            False,
            Nothing,
            Nothing,
            Nothing,
            Nothing,
            Nothing
            )

        ' status
        gblnIsCyclic = False
        gblnStopCyclicRead = False

        ' variaveis globais
        gintOnLineStatus = 0

        ' Label de Rx
        sbarLbl_Rx.Visible = False

        ' Label de Tx
        sbarLbl_Tx.Visible = False

        ' Sub_GoOnline leaves this label's text and colour unchanged.
        stBarLblOnOff.Text = "Offline"
        stBarLblOnOff.BackColor = Color.Red


        'fecha porta com
        MCO_FunBool_AbrirConexao(False, False)

        ' variaveis globais
        gblnIsCommPolling.IsCommPoll = False
        ' Assigning Nothing resets gtypCmdLook to its type's default: empty fields for a
        ' structure, no reference for a class.
        gtypCmdLook = Nothing
    End Sub

    ''' <summary>
    ''' Mirrors sub_GoOffline. It enables the config, chart Start and monitoring buttons, sets bit 0
    ''' of gintOnLineStatus and resets gAsyncCmmdSend to a single element. It enables Download and
    ''' the online menu state, and enables calibration only for listed equipment codes. Last, it
    ''' starts the polling timer.
    ''' </summary>
    Public Sub Sub_GoOnline()

        Dim intCodigoEquip As Integer
        Dim strNomeEquip As String

        For Each TempForm As Form In My.Application.OpenForms
            Select Case TempForm.Name

                Case "frmMain"

                Case "frmAboutBox"

                Case "frmComunicacao" 'eh MDI Filho

                Case "frmConfigWUI211" 'eh MDI Filho
                    frmConfigWUI211.cmdDownload.Enabled = True
                    frmConfigWUI211.cmdUpload.Enabled = True

                Case "frmWMP511"

                Case "frmExportToExcel"

                Case "FrmVBChart"
                    frmVBChart.cmdStart.Enabled = True
                    ' Start is enabled while Stop stays disabled, unlike sub_GoOffline, which
                    ' disables both.
                    frmVBChart.cmdStop.Enabled = False

                Case "frmHistorico"


                Case "frmMonitoraAlarme"


                Case "frmmonitoracao" 'eh MDI Filho
                    ' The click handler is called directly here too, right after the buttons are
                    ' enabled, under the same existing note.
                    frmmonitoracao.cmdCyclic.Enabled = True
                    frmmonitoracao.cmdRead.Enabled = True
                    'call para click para enviar comando de stop cyclic read
                    frmmonitoracao.cmdCyclic_Click(frmmonitoracao.cmdCyclic, New System.EventArgs())

                Case "frmPrgBar"

                Case "frmScan"

                Case "frmSelecEquip"


                Case "frmSelectScan"


                Case "frmSplash"


                Case "frmTestComm"


                Case "frmWebBrowser" 'eh MDI Filho

            End Select

        Next

        ' Or sets bit 0 and keeps the other bits, so a status of 2 becomes 3 and 1 stays 1.
        ' sub_GoOffline clears every bit by assigning 0.
        gintOnLineStatus = gintOnLineStatus Or 1

        'inicializa estrutura para monitoracao
        ReDim gAsyncCmmdSend(0)

        'habilita MnuDownLoad
        sub_AjustaMenuToolBar(
            MnuDownload,
            Nothing,
            True,
            Nothing,
            _tbToolBar_Download,
            Nothing,
            True,
            Nothing
            )

        'mudo menu Go OffLine para GoOn Line
        sub_AjustaMenuToolBar(
            MnuGoOnline,
            Nothing,
            Nothing,
            True,
            _tbToolBar_Online,
            Nothing,
            Nothing,
            True
            )


        'habilita selecao e calibracao equip
        gblnStopLooking = False

        'procura codigo equipamento
        intCodigoEquip = 0
        ' Both outputs are preset. If Sub_GetIDandNomeEqui leaves them unset, code 0 falls to Case
        ' Else and calibration is not enabled here.
        strNomeEquip = ""
        Sub_GetIDandNomeEqui(intCodigoEquip, strNomeEquip)

        ' Every branch that acts makes the same call enabling MnuCalibracao. Codes 3 and 4 and any
        ' unlisted code leave it as it was. A new model needs its code added to one of the
        ' enabling cases.
        Select Case intCodigoEquip
            Case 1, 5, 6 'wmp521
                sub_AjustaMenuToolBar(
                    MnuCalibracao,
                    Nothing,
                    True,
                    Nothing,
                    Nothing,
                    Nothing,
                    Nothing,
                    Nothing
                    )

            ' Codes 2 and 26 here and code 30 further down carry the same model note. They are
            ' separate cases with identical effect, as are 24, 25 and 31.
            Case 2, 26 'wmm5318
                sub_AjustaMenuToolBar(
                    MnuCalibracao,
                    Nothing,
                    True,
                    Nothing,
                    Nothing,
                    Nothing,
                    Nothing,
                    Nothing
                    )

            Case 3 'wmpi511e

            Case 4 'wme511e

            Case 10 'win511e
                sub_AjustaMenuToolBar(
                    MnuCalibracao,
                    Nothing,
                    True,
                    Nothing,
                    Nothing,
                    Nothing,
                    Nothing,
                    Nothing
                    )

            Case 11 'wpt511e
                sub_AjustaMenuToolBar(
                    MnuCalibracao,
                    Nothing,
                    True,
                    Nothing,
                    Nothing,
                    Nothing,
                    Nothing,
                    Nothing
                    )

            Case 12 'wde511e
                sub_AjustaMenuToolBar(
                    MnuCalibracao,
                    Nothing,
                    True,
                    Nothing,
                    Nothing,
                    Nothing,
                    Nothing,
                    Nothing
                    )

            Case 13, 14, 15 'wps511e
                sub_AjustaMenuToolBar(
                    MnuCalibracao,
                    Nothing,
                    True,
                    Nothing,
                    Nothing,
                    Nothing,
                    Nothing,
                    Nothing
                    )

            Case 19, 34 'wmm5317
                sub_AjustaMenuToolBar(
                    MnuCalibracao,
                    Nothing,
                    True,
                    Nothing,
                    Nothing,
                    Nothing,
                    Nothing,
                    Nothing
                    )

            Case 22, 40 'wmm5321
                sub_AjustaMenuToolBar(
                    MnuCalibracao,
                    Nothing,
                    True,
                    Nothing,
                    Nothing,
                    Nothing,
                    Nothing,
                    Nothing
                    )

            Case 24, 25 'wmp511
                sub_AjustaMenuToolBar(
                    MnuCalibracao,
                    Nothing,
                    True,
                    Nothing,
                    Nothing,
                    Nothing,
                    Nothing,
                    Nothing
                    )


            Case 27 'wu511e
                sub_AjustaMenuToolBar(
                    MnuCalibracao,
                    Nothing,
                    True,
                    Nothing,
                    Nothing,
                    Nothing,
                    Nothing,
                    Nothing
                    )

            Case 30 'wmm5318
                sub_AjustaMenuToolBar(
                    MnuCalibracao,
                    Nothing,
                    True,
                    Nothing,
                    Nothing,
                    Nothing,
                    Nothing,
                    Nothing
                    )
            Case 31 'wmp511
                sub_AjustaMenuToolBar(
                     MnuCalibracao,
                     Nothing,
                     True,
                     Nothing,
                     Nothing,
                     Nothing,
                     Nothing,
                     Nothing
                     )

            ' These six codes carry no model note but get the same calibration enabling as the
            ' others.
            Case 36, 37, 38, 39, 41, 42
                sub_AjustaMenuToolBar(
                    MnuCalibracao,
                    Nothing,
                    True,
                    Nothing,
                    Nothing,
                    Nothing,
                    Nothing,
                    Nothing
                    )

            Case Else

        End Select

        ' The timer is enabled first and its interval set second. The interval is seconds times
        ' 1000, so a gsngMonitorPeriod of 2.5 gives 2500 ms. With Option Strict Off the Single
        ' product is converted to Integer implicitly, so 0.0015 s, which is 1.5 ms, rounds to 2.
        With tmrOnLineComm
            .Enabled = True
            .Interval = (gsngMonitorPeriod * 1000&)
        End With
    End Sub

    ''' <summary>
    ''' Empty handler: clicking a status bar item does nothing.
    ''' </summary>
    Private Sub sbStatusBar_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles sbStatusBar.ItemClicked

    End Sub

End Class
