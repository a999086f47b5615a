' Handles the main window's three recent-file menu items, three BackgroundWorker communication
' cycles and a helper that builds a form from its type name. A recent-file handler with an empty
' slot shifts the history arrays and relabels its item. Otherwise, when a different file is
' chosen, it refuses while online, offers to save pending changes, resets the main window and
' closes every MDI child before reopening through Funbln_OpenRecentFile. Each worker's DoWork
' reports progress 0, runs one exchange off the UI thread, stores a failure code in e.Result and
' reports progress 1. ProgressChanged swaps the Rx/Tx status images, and RunWorkerCompleted
' refreshes the open forms that the bits of gintOnLineStatus select. Option Compare Text makes
' every string comparison in the file case-insensitive.
Option Compare Text

Imports System.Math
Imports Garravel.Mod_General
Imports Garravel.Mod_Comm
Imports Garravel.Mod_PathIniFile

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens history slot 1. Every path that leaves normally or through the error label clears the
    ''' wait cursor set below, so it never stays on after a refusal, a cancel or a failure.
    ''' </summary>
    Private Sub mnuHistoryFilePath1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHistoryFilePath1.Click

        Dim intCont As Integer
        Dim blnAnswer As Boolean
        Dim intAnswerMSGbox As MsgBoxResult
        Dim frmChildren() As Form

        Application.UseWaitCursor = True

        ' Any runtime error from here on jumps to the label at the end, which clears the wait
        ' cursor and shows the error message.
        On Error GoTo Err_mnuHistoryFilePath1_Click

        ' An empty slot has nothing to open, so this branch only shifts later history entries down
        ' and relabels the item, then returns without touching the open file.
        If Len(gstrFileHistoryPath(1) & gstrFileHistoryName(1)) = 0 Then
            ' Each pass reads entry intCont + 1, so the history arrays must reach index 4; a
            ' shorter array raises an error that lands in the handler's error label.
            For intCont = 1 To 3
                If Len(mnuHistoryFilePath1.Text) > 0 Then
                    gstrFileHistoryPath(intCont) = gstrFileHistoryPath(intCont + 1)
                    gstrFileHistoryName(intCont) = gstrFileHistoryName(intCont + 1)
                    ' The number is prepended to the same item on every pass, so with a text X the
                    ' three passes give "2. X", then "3. 2. X", then "4. 3. 2. X".
                    mnuHistoryFilePath1.Text = CStr(intCont + 1) & ". " & mnuHistoryFilePath1.Text
                    mnuHistoryFilePath1.Visible = True
                End If
            Next intCont
            Application.UseWaitCursor = False
            Exit Sub
        End If

        ' The selection is pushed into gobjFileStatus before the path comparison here and again
        ' after the child forms are closed.
        gobjFileStatus.RecentFileNo = 1
        gobjFileStatus.SetFileFromRecentFileList(True, 1)

        ' Under Option Compare Text this comparison ignores case, so choosing the file that is
        ' already open, whatever its letter case, falls straight through to the end with nothing
        ' done.
        If gobjFileStatus.FilePath <> (gstrFileHistoryPath(1) & gstrFileHistoryName(1)) Then
            ' Bit 1 of gintOnLineStatus blocks switching files; the message comes from GetStrings
            ' at a base index offset by gintLanguage, the same pattern used for every text in this
            ' file.
            If (gintOnLineStatus And 1) Then
                MsgBox(GetStrings(366 + gintLanguage), MsgBoxStyle.Information)
                Application.UseWaitCursor = False
                Exit Sub
            Else
                ' A save prompt is needed when an open file was never saved, or was saved and then
                ' modified; a file that is not open skips the prompt.
                If (gobjFileStatus.FileOpened And (Not gobjFileStatus.FileSaved)) Or (gobjFileStatus.FileOpened And gobjFileStatus.FileSaved And gobjFileStatus.Modified) Then
                    ' Yes saves through the Save menu handler and then continues, No continues and
                    ' drops the changes, and Cancel leaves before any window state is reset.
                    intAnswerMSGbox = MsgBox(GetStrings(187 + gintLanguage), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question)
                    Select Case intAnswerMSGbox
                        Case MsgBoxResult.Yes
                            Call mnuFileSave_Click(mnuFileSave, New System.EventArgs())
                        Case MsgBoxResult.Cancel
                            Application.UseWaitCursor = False
                            Exit Sub
                    End Select
                End If
                ' The reset runs before reopening so menus, title, status labels and
                ' gstrucPropTela do not show the old file while the new one loads.
                Call Sub_EnableMenusStart(False)
                Call Sub_IndicarMudanca(False)
                Me.Text = "Garravel"
                stBarTitle.Text = Nothing
                stBarLblEquip.Text = Nothing
                stBarLblOnOff.Text = Nothing
                gstrucPropTela = Nothing
                ' MdiChildren returns an array, so closing forms inside the loop does not change
                ' the collection being walked.
                frmChildren = MdiChildren
                For intCont = 0 To frmChildren.Length - 1
                    frmChildren(intCont).Close()
                Next
                gobjFileStatus.RecentFileNo = 1
                gobjFileStatus.SetFileFromRecentFileList(True, 1)
                blnAnswer = Funbln_OpenRecentFile()
            End If
        End If
        Application.UseWaitCursor = False
        Exit Sub

' Reached through On Error GoTo; the error text is shown after the wait cursor is cleared so the
' message box does not appear under a busy cursor.
Err_mnuHistoryFilePath1_Click:
        Application.UseWaitCursor = False
        MsgBox(Err.Description, MsgBoxStyle.Critical)

    End Sub

    ''' <summary>
    ''' Same flow as slot 1 for entry 2, except that RecentFileNo and SetFileFromRecentFileList are
    ''' set only after the child forms close, not before the path comparison.
    ''' </summary>
    Private Sub mnuHistoryFilePath2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHistoryFilePath2.Click

        Dim intCont As Integer
        Dim blnAnswer As Boolean
        Dim intAnswerMSGbox As MsgBoxResult
        Dim frmChildren() As Form

        Application.UseWaitCursor = True
        On Error GoTo Err_mnuHistoryFilePath2_Click

        If Len(gstrFileHistoryPath(2) & gstrFileHistoryName(2)) = 0 Then
            ' Two passes, reading entries 3 and 4; the same index rule and relabelling as slot 1
            ' apply.
            For intCont = 2 To 3
                If Len(mnuHistoryFilePath2.Text) > 0 Then
                    gstrFileHistoryPath(intCont) = gstrFileHistoryPath(intCont + 1)
                    gstrFileHistoryName(intCont) = gstrFileHistoryName(intCont + 1)
                    mnuHistoryFilePath2.Text = CStr(intCont + 1) & ". " & mnuHistoryFilePath2.Text
                    mnuHistoryFilePath2.Visible = True
                End If
            Next intCont
            Application.UseWaitCursor = False
            Exit Sub
        End If

        If gobjFileStatus.FilePath <> (gstrFileHistoryPath(2) & gstrFileHistoryName(2)) Then
            If (gintOnLineStatus And 1) Then
                MsgBox(GetStrings(366 + gintLanguage), MsgBoxStyle.Information)
                Application.UseWaitCursor = False
                Exit Sub
            Else
                If (gobjFileStatus.FileOpened And (Not gobjFileStatus.FileSaved)) Or (gobjFileStatus.FileOpened And gobjFileStatus.FileSaved And gobjFileStatus.Modified) Then
                    intAnswerMSGbox = MsgBox(GetStrings(187 + gintLanguage), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question)
                    Select Case intAnswerMSGbox
                        Case MsgBoxResult.Yes
                            Call mnuFileSave_Click(mnuFileSave, New System.EventArgs())
                        Case MsgBoxResult.Cancel
                            Application.UseWaitCursor = False
                            Exit Sub
                    End Select
                End If
                Call Sub_EnableMenusStart(False)
                Call Sub_IndicarMudanca(False)
                Me.Text = "Garravel"
                stBarTitle.Text = Nothing
                stBarLblEquip.Text = Nothing
                stBarLblOnOff.Text = Nothing
                gstrucPropTela = Nothing
                frmChildren = MdiChildren
                For intCont = 0 To frmChildren.Length - 1
                    frmChildren(intCont).Close()
                Next
                gobjFileStatus.RecentFileNo = 2
                gobjFileStatus.SetFileFromRecentFileList(True, 2)
                blnAnswer = Funbln_OpenRecentFile()
            End If
        End If
        Application.UseWaitCursor = False
        Exit Sub

Err_mnuHistoryFilePath2_Click:
        Application.UseWaitCursor = False
        MsgBox(Err.Description, MsgBoxStyle.Critical)

    End Sub

    ''' <summary>
    ''' Same flow as slot 1 for entry 3, with the separator after this item made visible when the
    ''' item is.
    ''' </summary>
    Private Sub mnuHistoryFilePath3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHistoryFilePath3.Click

        Dim intCont As Integer
        Dim blnAnswer As Boolean
        Dim intAnswerMSGbox As MsgBoxResult
        Dim frmChildren() As Form

        Application.UseWaitCursor = True
        On Error GoTo Err_mnuHistoryFilePath3_Click

        If Len(gstrFileHistoryPath(3) & gstrFileHistoryName(3)) = 0 Then
            ' A single pass, copying entry 4 into entry 3.
            For intCont = 3 To 3
                If Len(mnuHistoryFilePath3.Text) > 0 Then
                    gstrFileHistoryPath(intCont) = gstrFileHistoryPath(intCont + 1)
                    gstrFileHistoryName(intCont) = gstrFileHistoryName(intCont + 1)
                    mnuHistoryFilePath3.Text = CStr(intCont + 1) & ". " & mnuHistoryFilePath3.Text
                    mnuHistoryFilePath3.Visible = True
                End If
            Next intCont
            ' The separator follows the item's visibility only here, after the shift; it is never
            ' hidden by this handler.
            If mnuHistoryFilePath3.Visible = True Then
                SepHistoryFilePath3.Visible = True
            End If
            Application.UseWaitCursor = False
            Exit Sub
        End If

        gobjFileStatus.RecentFileNo = 3
        gobjFileStatus.SetFileFromRecentFileList(True, 3)

        If gobjFileStatus.FilePath <> (gstrFileHistoryPath(3) & gstrFileHistoryName(3)) Then
            If (gintOnLineStatus And 1) Then
                MsgBox(GetStrings(366 + gintLanguage), MsgBoxStyle.Information)
                Application.UseWaitCursor = False
                Exit Sub
            Else
                If (gobjFileStatus.FileOpened And (Not gobjFileStatus.FileSaved)) Or (gobjFileStatus.FileOpened And gobjFileStatus.FileSaved And gobjFileStatus.Modified) Then
                    intAnswerMSGbox = MsgBox(GetStrings(187 + gintLanguage), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question)
                    Select Case intAnswerMSGbox
                        Case MsgBoxResult.Yes
                            Call mnuFileSave_Click(mnuFileSave, New System.EventArgs())
                        Case MsgBoxResult.Cancel
                            Application.UseWaitCursor = False
                            Exit Sub
                    End Select
                End If
                Call Sub_EnableMenusStart(False)
                Call Sub_IndicarMudanca(False)
                Me.Text = "Garravel"
                stBarTitle.Text = Nothing
                stBarLblEquip.Text = Nothing
                stBarLblOnOff.Text = Nothing
                gstrucPropTela = Nothing
                frmChildren = MdiChildren
                For intCont = 0 To frmChildren.Length - 1
                    frmChildren(intCont).Close()
                Next
                gobjFileStatus.RecentFileNo = 3
                gobjFileStatus.SetFileFromRecentFileList(True, 3)
                blnAnswer = Funbln_OpenRecentFile()
            End If
        End If
        Application.UseWaitCursor = False
        Exit Sub

Err_mnuHistoryFilePath3_Click:
        Application.UseWaitCursor = False
        MsgBox(Err.Description, MsgBoxStyle.Critical)

    End Sub


    ''' <summary>
    ''' Creates a form by name by qualifying it with Application.ProductName, so FormName must be a
    ''' type in a namespace equal to the product name.
    ''' </summary>
    Public Function CarregaForm(ByVal FormName As String) As Form

        Dim TmpFormName As String
        TmpFormName = Application.ProductName & "." & FormName
        ' GetType is called with throwOnError and ignoreCase both True, so an unknown name raises
        ' an exception rather than returning Nothing, and letter case in FormName does not matter.
        ' The type also needs a public parameterless constructor.
        CarregaForm = CType(Activator.CreateInstance(Type.GetType(TmpFormName, True, True)), Form)

    End Function
    ''' <summary>
    ''' A plain form made non-top-level can be hosted as an ordinary control; it is docked to the
    ''' right edge of the main window.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim F As New Form()
        F.TopLevel = False
        Me.Controls.Add(F)
        F.Dock = DockStyle.Right
        F.Show()
    End Sub

    ''' <summary>
    ''' ReportProgress throws unless the worker has WorkerReportsProgress enabled; progress 0 marks
    ''' the start of the exchange and 1 its end, which the ProgressChanged handler turns into the
    ''' status lights.
    ''' </summary>
    Private Sub bgwThread_Comm_1B_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwThread_Comm_1B.DoWork

        Dim intNumBytes As Integer
        Dim blnAnswer As Boolean

        bgwThread_Comm_1B.ReportProgress(0)

        intNumBytes = 0
        blnAnswer = Funbln_UpdateTabelaModbusCmd1B(intNumBytes)
        ' e.Result is written only on failure, so on success it stays Nothing and the completion
        ' handler reads it as 0.
        If Not blnAnswer Then
            e.Result = intNumBytes
        End If
        bgwThread_Comm_1B.ReportProgress(1)

    End Sub

    ''' <summary>
    ''' Runs on the UI thread, so it may set the status label images directly; 1 shows transmit lit
    ''' and receive dark, and any other value the reverse.
    ''' </summary>
    Private Sub bgwThread_Comm_1B_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwThread_Comm_1B.ProgressChanged

        If CInt(e.ProgressPercentage) = 1 Then
            sbarLbl_Rx.Image = My.Resources.CommLightOff1
            sbarLbl_Tx.Image = My.Resources.CommLightOn1
        Else
            sbarLbl_Rx.Image = My.Resources.CommLightOn1
            sbarLbl_Tx.Image = My.Resources.CommLightOff1
        End If

    End Sub

    ''' <summary>
    ''' The worker's result decides between the success and failure branches; each bit of
    ''' gintOnLineStatus then gates the refresh of one kind of open form.
    ''' </summary>
    Private Sub bgwThread_Comm_1B_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwThread_Comm_1B.RunWorkerCompleted

        Dim blnRetorno As Boolean = False
        Dim intIDEqui As Integer
        Dim strNomeEqui As String
        Dim blnAnswer As Boolean

        intIDEqui = 0
        strNomeEqui = ""
        ' Fills the equipment id by reference; the id picks which chart and calibration forms are
        ' refreshed below.
        Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)
        ' Nothing compares equal to 0 here, so only a nonzero code left in intNumBytes by a failed
        ' call reaches the Else branch.
        If e.Result = 0 Then
            blnRetorno = True
            If (gintOnLineStatus And 2) = 2 Then
                blnRetorno = frmmonitoracao.Funbln_AtualizaCamposDataGrid()
            End If
            If (gintOnLineStatus And 32) = 32 Then
                blnRetorno = frmMonit_Alarmes.funblnUpdateStatusALarm()
            End If
            ' The chart update gets the negation of blnRetorno at this moment. In this branch that
            ' is False unless an earlier grid or alarm update returned False.
            If (gintOnLineStatus And 4) = 4 Then
                If intIDEqui = 1 Or intIDEqui = 5 Or intIDEqui = 6 Then
                    blnRetorno = frmWUI211_Chart.FunblnUpdateChartWUI211(Not blnRetorno)
                ElseIf intIDEqui = 4 Then
                    blnRetorno = frmVBChartWMP511.FunblnUpdateChartWMP511(Not blnRetorno)
                ElseIf intIDEqui = 2 Then
                    blnRetorno = frmWUC711_Chart.FunblnUpdateChartWUC711(Not blnRetorno)
                ElseIf intIDEqui = 26 Then
                    blnRetorno = frmWUC712_Chart.FunblnUpdateChartWUC712(Not blnRetorno)
                End If
            End If
            If (gintOnLineStatus And 16) = 16 Then
                If intIDEqui = 4 Then
                    blnRetorno = frmWMP511.funBlnUpdateFormWMP511()
                End If
            End If
            ' Ids 2 and 26 share one calibration form, 12 through 15 use another, and every other
            ' id falls back to the general calibration form.
            If (gintOnLineStatus And 64) = 64 Then
                If intIDEqui = 2 Or intIDEqui = 26 Then
                    blnRetorno = frmWUC711Calibration.funBlnUpdateCanais()
                ElseIf intIDEqui >= 12 And intIDEqui <= 15 Then
                    blnRetorno = frmWUC401_Calibracao.funBlnUpdateRegCalib()
                Else
                    blnRetorno = frmGeneralCalibration.funBlnUpdateCanais()
                End If
            End If
            ' Success increments only the transmission count; for example, after 10 cycles with 2
            ' failures the monitor shows 10 transmissions and 2 errors.
            If (gintOnLineStatus And 2) = 2 Then
                gtypMonitTxError.intTotalTx += 1
                frmmonitoracao.txtTx.Text = CStr(gtypMonitTxError.intTotalTx)
            End If

        Else
            ' Clearing blnRetorno first means each chart update below always receives True in this
            ' branch.
            blnRetorno = False
            ' Code 1 shows an error window and sets the online/offline label; code 2 and any other
            ' code only fall through to the chart and counter updates.
            Select Case e.Result
                Case 1
                    Call Mod_ShowFormMessageError(GetStrings(99 + gintLanguage), GetStrings(409 + gintLanguage), 2)
                    stBarLblOnOff.Text = GetStrings(158 + gintLanguage)
                Case 2
            End Select
            If (gintOnLineStatus And 4) = 4 Then
                If intIDEqui = 1 Or intIDEqui = 5 Or intIDEqui = 6 Then
                    blnRetorno = frmWUI211_Chart.FunblnUpdateChartWUI211(Not blnRetorno)
                ElseIf intIDEqui = 4 Then
                    blnRetorno = frmVBChartWMP511.FunblnUpdateChartWMP511(Not blnRetorno)
                ElseIf intIDEqui = 2 Then
                    blnRetorno = frmWUC711_Chart.FunblnUpdateChartWUC711(Not blnRetorno)
                ElseIf intIDEqui = 26 Then
                    blnRetorno = frmWUC712_Chart.FunblnUpdateChartWUC712(Not blnRetorno)
                End If
            End If
            ' A failure counts as both an error and a transmission.
            If (gintOnLineStatus And 2) = 2 Then
                gtypMonitTxError.intTotalError += 1
                frmmonitoracao.txtErros.Text = CStr(gtypMonitTxError.intTotalError)
                gtypMonitTxError.intTotalTx += 1
                frmmonitoracao.txtTx.Text = CStr(gtypMonitTxError.intTotalTx)
            End If
        End If

        ' Runs after both branches, so the screen animation is refreshed whether the exchange
        ' succeeded or failed.
        blnAnswer = funBln_ScreenAnimation()

    End Sub

    Private Sub bgwThread_Comm_11_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwThread_Comm_11.DoWork

        Dim intNumBytes As Integer
        Dim blnAnswer As Boolean

        bgwThread_Comm_11.ReportProgress(0)

        intNumBytes = 0
        ' Same pattern as the other workers: e.Result is set only when the call reports failure.
        blnAnswer = MolFunbln_OnLineSendingNetwork(intNumBytes)
        If Not blnAnswer Then
            e.Result = intNumBytes
        End If
        bgwThread_Comm_11.ReportProgress(1)

    End Sub

    ''' <summary>
    ''' Besides the main status lights, the configuration form's lights are updated, but only while
    ''' MGE_CheckIsFormOpened finds it open by name.
    ''' </summary>
    Private Sub bgwThread_Comm_11_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwThread_Comm_11.ProgressChanged

        If CInt(e.ProgressPercentage) = 1 Then
            sbarLbl_Rx.Image = My.Resources.CommLightOff1
            sbarLbl_Tx.Image = My.Resources.CommLightOn1
            If MGE_CheckIsFormOpened("frmWMB101_Config") = True Then
                frmWMB101_Config.LedsCommFrmWMB101_Config(False, True)
            End If
        Else
            sbarLbl_Rx.Image = My.Resources.CommLightOn1
            sbarLbl_Tx.Image = My.Resources.CommLightOff1
            If MGE_CheckIsFormOpened("frmWMB101_Config") = True Then
                frmWMB101_Config.LedsCommFrmWMB101_Config(True, False)
            End If
        End If

    End Sub

    Private Sub bgwThread_Comm_11_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwThread_Comm_11.RunWorkerCompleted

        ' Only code 1 reports an error, and only when gblnStopLooking is False and
        ' gintOnLineStatus is nonzero. The message names the error log file under gstrAppPath.
        If e.Result = 1 Then
            If Not gblnStopLooking Then
                If gintOnLineStatus = 0 Then Exit Sub
                Select Case e.Result
                    Case 1
                        Call Mod_ShowFormMessageError(GetStrings(99 + gintLanguage), GetStrings(409 + gintLanguage) & " " & GetStrings(410 + gintLanguage) & " " & gstrAppPath & "GarravelLogError.txt", 2)
                        stBarLblOnOff.Text = GetStrings(158 + gintLanguage)
                    Case 2
                End Select
            End If
        Else
            ' Every other result, including an unset one, refreshes the open configuration form's
            ' display for gintIndexMenuWMB101 and its three lights.
            If MGE_CheckIsFormOpened("frmWMB101_Config") = True Then
                Call frmWMB101_Config.Sub_AtualizaDisplay(gintIndexMenuWMB101)
                ' The three light arguments are the masked bits 4, 2 and 1 of
                ' gintStatusAlarmeWMB101, passed as 4/0, 2/0 and 1/0 rather than as True/False.
                Call frmWMB101_Config.Sub_AtualizaLedsStatus(gintStatusAlarmeWMB101 And 4, gintStatusAlarmeWMB101 And 2, gintStatusAlarmeWMB101 And 1)
            End If
        End If

    End Sub

    Private Sub bgwThread_Comm_03_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwThread_Comm_03.DoWork

        Dim intNumBytes As Integer
        Dim blnAnswer As Boolean = False
        Dim intIDEqui As Integer
        Dim strNomeEqui As String

        bgwThread_Comm_03.ReportProgress(0)

        intNumBytes = 0
        intIDEqui = 0
        strNomeEqui = ""
        ' The equipment id is read inside DoWork, so the choice of read routine reflects the
        ' equipment set when this cycle starts.
        Call Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)
        ' Id 11 uses its own read-table routine; every other id uses the common one.
        If intIDEqui = 11 Then
            blnAnswer = Funbln_UpdateTabelaModbusCmd03_WMB101(intNumBytes)
        Else
            blnAnswer = Funbln_UpdateTabelaModbusCmd03(intNumBytes)
        End If
        If Not blnAnswer Then
            e.Result = intNumBytes
        End If

        bgwThread_Comm_03.ReportProgress(1)

    End Sub

    Private Sub bgwThread_Comm_03_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwThread_Comm_03.ProgressChanged

        If CInt(e.ProgressPercentage) = 1 Then
            sbarLbl_Rx.Image = My.Resources.CommLightOff1
            sbarLbl_Tx.Image = My.Resources.CommLightOn1
            If MGE_CheckIsFormOpened("frmWMB101_Config") = True Then
                ' The configuration form's light arguments here are the reverse of those passed by
                ' the worker above at the same progress value.
                frmWMB101_Config.LedsCommFrmWMB101_Config(True, False)
            End If
        Else
            sbarLbl_Rx.Image = My.Resources.CommLightOn1
            sbarLbl_Tx.Image = My.Resources.CommLightOff1
            If MGE_CheckIsFormOpened("frmWMB101_Config") = True Then
                frmWMB101_Config.LedsCommFrmWMB101_Config(False, True)
            End If
        End If

    End Sub

End Class
