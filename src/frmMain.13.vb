' Handles the main window's Download, web, calibration, equipment, preferences and recent-file
' commands, branching on the equipment type code that Sub_GetIDandNomeEqui returns. A download
' appends one entry to the shared gAsyncCmmdSend array, after first letting an open configuration
' form save its edits to the database. Opening a recent file closes the child windows, compacts
' the chosen file into the working copy Trab.mdb, reopens gdbTrab on that copy and shows the
' equipment selector. Text compare mode makes the path and name comparisons below
' case-insensitive.
Option Compare Text

Imports System.Threading
Imports System.Windows.Forms
Imports System.IO
Imports System.Data.OleDb
Imports DAO
Imports System.Security
Imports System.Security.Permissions

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs only when bit 0 of gintOnLineStatus is set and no comm polling is in progress. The menu
    ''' and toolbar button are adjusted with True before the confirmation prompt, and every path
    ''' that abandons the download calls the same adjustment again with False.
    ''' </summary>
    Private Sub MnuDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tbToolBar_Download.Click, MnuDownload.Click

        Dim lngMessages As Long
        Dim strCommand As String = ""

        If gblnIsCommPolling.IsCommPoll Then
            Dim frase As String = GetStrings(133 + gintLanguage)
            MsgBox(frase, MsgBoxStyle.Information Or MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        ' Tests only bit 0 of the status: a value of 3 gives 3 And 1 = 1 and enters, while 2 gives
        ' 0 and the click does nothing.
        If gintOnLineStatus And 1 Then

            sub_AjustaMenuToolBar(MnuDownload, Nothing, Nothing, True, _tbToolBar_Download, Nothing, Nothing, True)

            Dim vbrespo As MsgBoxResult
            vbrespo = MsgBox(GetStrings(375 + gintLanguage), vbQuestion + vbYesNo, Nothing)

            If vbrespo = vbNo Then
                sub_AjustaMenuToolBar(MnuDownload, Nothing, Nothing, False, _tbToolBar_Download, Nothing, Nothing, False)
                Exit Sub
            End If

            Dim intTipoEquip As Integer = 0
            Dim strNome As String = ""
            Dim strCanal = ""
            Call Sub_GetIDandNomeEqui(intTipoEquip, strNome)


            ' Only equipment types 1, 5 and 6 get the firmware check. For those types, a firmware
            ' older than 2.9 refuses the download when sensorSignal is 1.
            If intTipoEquip = 1 Or intTipoEquip = 5 Or intTipoEquip = 6 Then
                Dim lngFirmware_A As Integer = 0
                Dim lngFirmware_B As Integer = 0
                Dim TypFirmware As Integer = 0

                If FunGetFirmwareVersion(lngFirmware_A, lngFirmware_B, TypFirmware) = False Then
                    ' erro ao obter firmware 
                End If

                ' Major 2 with minor 8 gives 2.8 and is refused, 3.0 passes, and any major below 2
                ' is refused. Parts still at their initial 0 also count as below 2.9.
                If (lngFirmware_A < 2 Or (lngFirmware_A = 2 And lngFirmware_B < 9)) And sensorSignal = 1 Then
                    MsgBox(GetStrings(633 + gintLanguage), vbInformation)
                    sub_AjustaMenuToolBar(MnuDownload, Nothing, Nothing, False, _tbToolBar_Download, Nothing, Nothing, False)
                    Exit Sub
                End If
            End If


            ' Grows the queue by one slot. If the upper bound is 2 (three entries), lngMessages
            ' becomes 3 and the new command goes into index 3.
            lngMessages = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(lngMessages)

            ' Six-character frame that starts with the device ID byte gbytID. Every equipment type
            ' shares this buffer, and only TimeOut and CommandIndex differ per case.
            strCommand = Chr(gbytID) & Chr(3) & Chr(0) & Chr(0) & Chr(0) & Chr(1)

            gAsyncCmmdSend(lngMessages).Buffer = strCommand

            ' A type with no Case here keeps the new entry with only its Buffer set.
            Select Case intTipoEquip
                Case 1, 5, 6
                    ' Open forms are matched by name, so the WUI211 refresh runs only while that
                    ' configuration window is open.
                    For Each ChildForm As Form In My.Application.OpenForms
                        Select Case ChildForm.Name
                            Case "frmConfigWUI211"
                                'chamamos a funcao para atualizar o array de registros da base de dados
                                'do equipamento para que fiquem os dados atuais
                                'para serem visualizados nas telas
                                frmConfigWUI211.Sub_AtualizaArrayEDataBaseWUI211()
                        End Select
                    Next
                    gAsyncCmmdSend(lngMessages).TimeOut = 1000 'Informa o timeout para envio do comando
                    gAsyncCmmdSend(lngMessages).CommandIndex = 3 'Informa qual é o comando
                Case 2
                    Call Mod_AtualizaDBCanalWUC711()
                    gAsyncCmmdSend(lngMessages).TimeOut = 1000 'Informa o timeout para envio do comando
                    gAsyncCmmdSend(lngMessages).CommandIndex = 86 'Informa qual é o comando
                Case 26
                    Call Mod_AtualizaDBCanalWUC712()
                    gAsyncCmmdSend(lngMessages).TimeOut = 1000 'Informa o timeout para envio do comando
                    gAsyncCmmdSend(lngMessages).CommandIndex = 1401 'Informa qual é o comando
                Case 4
                    If gblnReadWMP511 Then
                        MsgBox(GetStrings(275 + gintLanguage), MsgBoxStyle.OkOnly)
                        ' Shrinks the array back to its previous upper bound, so the half-filled
                        ' slot does not stay queued when the download is refused.
                        ReDim Preserve gAsyncCmmdSend(lngMessages - 1)
                        sub_AjustaMenuToolBar(MnuDownload, Nothing, Nothing, False, _tbToolBar_Download, Nothing, Nothing, False)
                        Exit Sub
                    Else
                        gAsyncCmmdSend(lngMessages).TimeOut = 1000 'Informa o timeout para envio do comando
                        gAsyncCmmdSend(lngMessages).CommandIndex = 5 'Informa qual é o comando
                    End If
                Case 11
                    Call Mod_AtualizaDBCanalWMB101()
                    gAsyncCmmdSend(lngMessages).TimeOut = 1000 'Informa o timeout para envio do comando
                    gAsyncCmmdSend(lngMessages).CommandIndex = 200 'Informa qual é o comando
                Case 12, 13, 14, 15
                    Call Mod_AtualizaDBCanalWUC401()
                    gAsyncCmmdSend(lngMessages).TimeOut = 1000 'Informa o timeout para envio do comando
                    gAsyncCmmdSend(lngMessages).CommandIndex = 301 'Informa qual é o comando

                Case 19, 34

                    If Mod_General.MGE_CheckIsFormOpened("frmWBT306_Config") = True Then 'Feito para garantir o download da necessidade do Main_Xs = Main_Rs

                        ' A cell still in edit mode has not pushed its value into the grid, so
                        ' EndEdit commits it before the save reads the grids.
                        If frmWBT306_Config.dgViewLinXS.IsCurrentCellInEditMode() = True Then
                            frmWBT306_Config.dgViewLinXS.EndEdit()
                        End If

                        If frmWBT306_Config.dgViewLinRS.IsCurrentCellInEditMode() = True Then
                            frmWBT306_Config.dgViewLinRS.EndEdit()
                        End If

                        frmWBT306_Config.FunBlnSalvarConfigDB_WBT306()
                    End If

                    gAsyncCmmdSend(lngMessages).TimeOut = 1000 'Informa o timeout para envio do comando
                    gAsyncCmmdSend(lngMessages).CommandIndex = 501 'Informa qual é o comando

                Case 22, 40
                    Call Mod_AtualizaDBCanalWUI101()
                    gAsyncCmmdSend(lngMessages).TimeOut = 1000 'Informa o timeout para envio do comando
                    gAsyncCmmdSend(lngMessages).CommandIndex = 801 'Informa qual é o comando
                Case 24, 25
                    Call Mod_AtualizaDBCanalWUC211()
                    gAsyncCmmdSend(lngMessages).TimeOut = 1000 'Informa o timeout para envio do comando
                    gAsyncCmmdSend(lngMessages).CommandIndex = 1201 'Informa qual é o comando
                Case 27
                    gAsyncCmmdSend(lngMessages).TimeOut = 1000 'Informa o timeout para envio do comando
                    gAsyncCmmdSend(lngMessages).CommandIndex = gcstAsyncOLDownloadOnlineWUI301 'Informa qual é o comando
                Case 30
                    Call Mod_AtualizaDBCanalWCC201()
                    gAsyncCmmdSend(lngMessages).TimeOut = 1000 'Informa o timeout para envio do comando
                    gAsyncCmmdSend(lngMessages).CommandIndex = 1501 'Informa qual é o comando
                Case 31
                    Call Mod_AtualizaDBCanalWTC211()
                    gAsyncCmmdSend(lngMessages).TimeOut = 1000 'Informa o timeout para envio do comando
                    gAsyncCmmdSend(lngMessages).CommandIndex = 1728 'Informa qual é o comando
                Case 36, 37, 38, 39, 41, 42

                    If Mod_General.MGE_CheckIsFormOpened("frmWMT305_Config") = True Then
                        ' If the open WMT305 configuration cannot be saved, the slot is removed
                        ' again and the download is cancelled. The device then never receives
                        ' settings that the database does not hold.
                        If frmWMT305_Config.FunBlnSalvarConfigDB_WMT305() = False Then
                            MsgBox(GetStrings(571 + gintLanguage) & " Download cancelado.", vbCritical + vbOKOnly)
                            ReDim Preserve gAsyncCmmdSend(lngMessages - 1)
                            sub_AjustaMenuToolBar(MnuDownload, Nothing, Nothing, False, _tbToolBar_Download, Nothing, Nothing, False)
                            Exit Sub
                        End If
                    End If

                    gAsyncCmmdSend(lngMessages).TimeOut = 1000 'Informa o timeout para envio do comando
                    gAsyncCmmdSend(lngMessages).CommandIndex = 1902 'Informa qual é o comando

            End Select


            'Parar comandos cíclicos...
            gblnStopCyclicRead = False
            gblnIsCyclic = False

        End If

    End Sub
    ''' <summary>
    ''' Shows the browser window, points it at the fixed start page and puts the same address in its
    ''' address box.
    ''' </summary>
    Private Sub mnuWebBrowser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tbToolBar_Web.Click, mnuWebBrowser.Click

        frmWebBrowser.Show()
        frmWebBrowser.WebBrowser1.Navigate("http://www.device-maker.example")
        frmWebBrowser.Strip_txtURL.Text = "http://www.device-maker.example"
        sub_AjustaMenuToolBar(mnuWebBrowser, Nothing, False, True, _tbToolBar_Web, Nothing, False, True)

    End Sub
    Private Sub VBChartToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        frmWUI211_Chart.Show()
    End Sub

    Private Sub MeterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        frmWMP511.Show()

    End Sub

    Private Sub ToolStripTextBox1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Opens the calibration window that matches the connected equipment type, then adjusts the
    ''' Calibration menu item with False. Types 3, 4 and any code not listed open nothing, and
    ''' nothing happens unless bit 0 of gintOnLineStatus is set.
    ''' </summary>
    Private Sub MnuCalibracao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuCalibracao.Click
        If gintOnLineStatus And 1 Then

            Dim intTipoEquip As Integer = 0
            Dim strNome As String = ""

            Call Sub_GetIDandNomeEqui(intTipoEquip, strNome)

            Select Case intTipoEquip
                Case 1, 5, 6
                    frmGeneralCalibration.Show()

                    sub_AjustaMenuToolBar(MnuCalibracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)

                Case 2, 26
                    frmWUC711Calibration.Show()

                    sub_AjustaMenuToolBar(MnuCalibracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                Case 3

                Case 4

                Case 11
                    frmWMB101_Calibracao.Show()

                    sub_AjustaMenuToolBar(MnuCalibracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                Case 12, 13, 14, 15
                    frmWUC401_Calibracao.Show()

                    sub_AjustaMenuToolBar(MnuCalibracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)

                Case 19, 34
                    frmWBT306_Calibracao.Show()

                    sub_AjustaMenuToolBar(MnuCalibracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)

                Case 22, 40
                    frmWUI101_Calibracao.Show()

                    sub_AjustaMenuToolBar(MnuCalibracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)

                Case 24, 25
                    frmWUC211_Calibracao.Show()

                    sub_AjustaMenuToolBar(MnuCalibracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)

                Case 27
                    frmWUI301_Calibracao.Show()

                    sub_AjustaMenuToolBar(MnuCalibracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)

                Case 30
                    frmWCC201_Calibracao.Show()

                    sub_AjustaMenuToolBar(MnuCalibracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)

                Case 31
                    frmWTC211_Calibracao.Show()

                    sub_AjustaMenuToolBar(MnuCalibracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)

                Case 36, 37, 38, 39, 41, 42

                    frmWMT305_Calibracao.Show()

                    sub_AjustaMenuToolBar(MnuCalibracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)

            End Select

        End If


    End Sub


    ''' <summary>
    ''' gintFlagControl is set to 1 before the selector opens. Funbln_OpenRecentFile does the same
    ''' before showing it.
    ''' </summary>
    Private Sub EquipamentoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEquipamento.Click
        gintFlagControl = 1
        frmSelecEquip.Show()

    End Sub
    Private Sub ToolStripTextBox1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ' abre a tela de preferências...
    Private Sub mnuPreferencia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPreferencia.Click

        frmPreferencia.Show()

    End Sub

    ''' <summary>
    ''' Reopens the first recent-file entry. Any runtime error jumps to Err_Handler, which only
    ''' clears the wait cursor, so a failure here shows no message.
    ''' </summary>
    Private Sub mnuHistoryFilePath0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHistoryFilePath0.Click


        'Abrir o arquivo clicado (em histórico)


        Dim intLastFile As Integer
        System.Windows.Forms.Application.UseWaitCursor = True

        On Error GoTo Err_Handler

        ' An empty first slot means there is nothing to open, and entries 1 to 4 are then shifted
        ' down one place.
        If Len(gstrFileHistoryPath(0) & gstrFileHistoryName(0)) = 0 Then
            For intLastFile = 0 To 3
                If Len(mnuHistoryFilePath0.Text) > 0 Then
                    gstrFileHistoryPath(intLastFile) = gstrFileHistoryPath(intLastFile + 1)
                    gstrFileHistoryName(intLastFile) = gstrFileHistoryName(intLastFile + 1)
                    mnuHistoryFilePath0.Text = CStr(intLastFile + 1) & ". " & mnuHistoryFilePath0.Text
                    mnuHistoryFilePath0.Visible = True
                End If
            Next
        Else
            ' Marks slot 0 as the file to load. Funbln_OpenRecentFile reads these settings rather
            ' than taking parameters.
            gobjFileStatus.RecentFileNo = 0
            Call gobjFileStatus.SetFileFromRecentFileList(True, 0)
            ' FilePath holds the file currently open, so clicking the entry that is already open
            ' does nothing. The comparison ignores case, so "C:\A.wbs" and "c:\a.wbs" count as the
            ' same file.
            If gobjFileStatus.FilePath <> gstrFileHistoryPath(0) & gstrFileHistoryName(0) Then
                ' Switching files is refused while bit 0 of gintOnLineStatus shows the equipment
                ' is online.
                If gintOnLineStatus And 1 Then
                    MsgBox(GetStrings(366 + gintLanguage), vbInformation Or vbOKOnly)
                    System.Windows.Forms.Application.UseWaitCursor = False
                    Exit Sub
                End If

                ' Asks about saving when the open file was never saved, or was saved and then
                ' modified. Yes saves first, No discards the changes, and Cancel aborts the
                ' switch.
                If (gobjFileStatus.FileOpened = True And gobjFileStatus.FileSaved = False) Or (gobjFileStatus.FileOpened = True And gobjFileStatus.FileSaved = True And gobjFileStatus.Modified = True) Then
                    Select Case MsgBox(GetStrings(187 + gintLanguage), MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel, Nothing)
                        Case vbYes
                            Call mnuFileSave_Click(mnuFileSave, New System.EventArgs)
                        Case vbCancel
                            System.Windows.Forms.Application.UseWaitCursor = False
                            Exit Sub
                    End Select
                End If

                ' Resets the menus, title and status bar, clears the screen properties and closes
                ' every MDI child, so no window stays bound to the previous file's data.
                Call Sub_EnableMenusStart(False)
                Call Sub_IndicarMudanca(False)
                Me.Text = "Garravel"
                stBarTitle.Text = Nothing
                stBarLblEquip.Text = Nothing
                stBarLblOnOff.Text = Nothing

                gstrucPropTela = Nothing

                For Each sBarForms As Form In Me.MdiChildren
                    sBarForms.Close()

                Next

                ' Funbln_OpenRecentFile reads FileFromRecentFileList and RecentFileNo on entry, so
                ' both are set again immediately before the call.
                gobjFileStatus.RecentFileNo = 0
                Call gobjFileStatus.SetFileFromRecentFileList(True, 0)
                Call Funbln_OpenRecentFile()
            End If
        End If

        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Sub


Err_Handler:
        System.Windows.Forms.Application.UseWaitCursor = False

    End Sub

    ''' <summary>
    ''' Loads the recent-file slot chosen in gobjFileStatus and returns True only when every step
    ''' completes. If the flag is off or the file no longer exists, nothing changes and the default
    ''' False is returned.
    ''' </summary>
    Public Function Funbln_OpenRecentFile() As Boolean

        Dim str_FilePath As String
        Dim str_DestFile As String
        Dim intCount As Integer
        System.Windows.Forms.Application.UseWaitCursor = True
        Dim blnFileFromRecentFileList As Boolean = gobjFileStatus.FileFromRecentFileList
        Dim intRecentFileNo As Integer = gobjFileStatus.RecentFileNo

        Dim Files_Path As String
        Dim Files_Split() As String
        Dim Files_MaxSplit As Int16
        Dim File_Last As String
        Dim NameFile As String
        Dim Path_Dir As String
        Dim File_Name As String

        On Error GoTo Err_Handler

        Dim recView As Recordset
        Dim intEquip_ID As Integer

        Dim pFileNameDB_Target As String
        Dim pFileNameDB_Source As String

        Dim pFileName As String

        If blnFileFromRecentFileList = True Then
            'check whether file can be found
            str_FilePath = gstrFileHistoryPath(intRecentFileNo) & gstrFileHistoryName(intRecentFileNo)
            If My.Computer.FileSystem.FileExists(gstrFileHistoryPath(intRecentFileNo) & gstrFileHistoryName(intRecentFileNo)) Then
                'abrir arquvivo 
                pFileName = str_FilePath
                pFileNameDB_Target = gstrAppPathDB & "Trab.mdb"
                ' Dir returns "Trab.mdb" only when the working copy exists on disk, otherwise an
                ' empty string. The result decides the delete further down.
                pFileNameDB_Source = Dir(gstrAppPathDB & "Trab.mdb")
                ' For "C:\Data\cfg.wbs" the split gives {"C:", "Data", "cfg.wbs"}. File_Last
                ' becomes "cfg.wbs" and the loop below rebuilds Path_Dir as "C:\Data\".
                Files_Split = str_FilePath.Split("\"c)
                Files_MaxSplit = Files_Split.GetUpperBound(0)
                File_Last = Files_Split(Files_MaxSplit)
                stBarTitle.Text = File_Last.ToString

                Path_Dir = String.Empty

                'Recupera a Pasta onde o arquivo foi aberto
                For intCount = 0 To Files_Split.GetUpperBound(0) - 1
                    Path_Dir = Path_Dir & Files_Split(intCount) & "\"
                Next

                Files_Split = File_Last.Split("."c)
                NameFile = Files_Split(0)

                ' If the opened file cannot be corrected, the load stops here, before gdbTrab is
                ' closed or the working copy is replaced.
                If FunBln_CorrigeArquivoAberto(str_FilePath) = False Then
                    System.Windows.Forms.Application.UseWaitCursor = False
                    Exit Function
                End If
                gobjFileStatus.FilePath = pFileName

                ' The working database must be closed before its file can be deleted and rebuilt.
                gdbTrab.Close()


                ' DAO CompactDatabase fails when the destination file already exists, so any old
                ' Trab.mdb is deleted first.
                If StrComp(pFileNameDB_Source, "Trab.mdb", CompareMethod.Text) = 0 Then
                    Kill(gstrAppPathDB & "Trab.mdb")
                End If

                ' Compacts the chosen file into Trab.mdb. All later edits then go to the working
                ' copy, and the chosen file itself is left as it was.
                UpgradeSupport.DAODBEngine_definst.CompactDatabase(pFileName, pFileNameDB_Target)

                pFileNameDB_Target = gstrAppPathDB & "Trab.mdb"
                gdbTrab = UpgradeSupport.DAODBEngine_definst.OpenDatabase(pFileNameDB_Target)

                gintFlagControl = 1

                gobjFileStatus.FileOpened = True
                Call Sub_EnableMenusStart(True)
                gobjFileStatus.FileSaved = True
                Call Sub_IndicarMudanca(False)
                Dim strTAG As String = ""
                Dim strDateTime As String = ""
                ' The tag read from the newly opened working database becomes the current
                ' configuration name.
                Call Sub_GetFileTagAndDateTime(strTAG, strDateTime)
                gstrArquivoConfigAtual = strTAG
                'Escrever versão usada para salvar arquivo

                recView = gdbTrab.OpenRecordset("Information", RecordsetTypeEnum.dbOpenDynaset)

                ' Each successful open appends one row to Information with the running
                ' application's four version parts and the current time.
                recView.AddNew()
                recView.Fields("VersionMajor").Value = My.Application.Info.Version.Major
                recView.Fields("VersionMinor").Value = My.Application.Info.Version.Minor
                recView.Fields("VersionBuild").Value = My.Application.Info.Version.Build
                recView.Fields("Revision").Value = My.Application.Info.Version.Revision
                recView.Fields("Data").Value = Date.Now
                recView.Update()
                recView.Close()

                ' The default untitled file is never added to the recent list. The comparison
                ' ignores case.
                If str_FilePath <> gstrAppPath & gcstDNUntitled & ".wbs" Then Call Sub_AddFileHistory(Path_Dir, File_Last)

                ' Recupera Equip do arquivo aberto/salvo
                Dim intTipoEquip As Integer = 0
                Dim strNome As String = ""

                Call Sub_GetIDandNomeEqui(intTipoEquip, strNome)

                ' Copies the equipment's table, named after the equipment (for example "ABC" gives
                ' "ABC_Modbus"), from the constants database gdbConst into the working database.
                Dim Arquivo_BDTRab1 As String = strNome & "_Modbus"
                ModSub_CopiaTabela(Arquivo_BDTRab1, gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", Arquivo_BDTRab1)

                ' Every listed type opens the equipment selector. Type 3 and codes not listed open
                ' nothing, but the load still succeeds.
                Select Case intTipoEquip
                    Case 1, 5, 6

                        frmSelecEquip.Show()
                    Case 2, 26
                        frmSelecEquip.Show()
                    Case 3

                    Case 4
                        frmSelecEquip.Show()
                    Case 10
                        frmSelecEquip.Show()
                    Case 11
                        frmSelecEquip.Show()
                    Case 12, 13, 14, 15
                        frmSelecEquip.Show()
                    Case 19, 34
                        frmSelecEquip.Show()
                    Case 21
                        frmSelecEquip.Show()
                    Case 22, 40
                        frmSelecEquip.Show()
                    Case 24, 25
                        frmSelecEquip.Show()
                    Case 27
                        frmSelecEquip.Show()
                    Case 30
                        frmSelecEquip.Show()
                    Case 31
                        frmSelecEquip.Show()
                    Case 36, 37, 38, 39, 41, 42
                        frmSelecEquip.Show()
                End Select

                sub_AjustaMenuToolBar(mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                sub_AjustaMenuToolBar(mnuFileSaveAs, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                Funbln_OpenRecentFile = True

            End If
        End If


        System.Windows.Forms.Application.UseWaitCursor = False
        Exit Function

' Any runtime error during the load shows its description and returns False. Steps already done,
' such as closing gdbTrab, are not undone.
Err_Handler:
        System.Windows.Forms.Application.UseWaitCursor = False
        MsgBox(Err.Description, vbCritical Or vbOKOnly)
        Funbln_OpenRecentFile = False

    End Function

    ''' <summary>
    ''' Looks for a path and name pair in the four recent-file slots, 0 to 3, comparing without
    ''' case. The first match sets the slot index and returns True. With no match the index is set
    ''' to -1 and False is returned; for example, a file held in slot 2 returns 2 and True.
    ''' </summary>
    Private Function Funbln_FileinRecentList(ByRef pintRecentFileNo As Integer, ByVal pstrFilePath As String, ByVal pstrFileName As String) As Boolean

        Dim intcount As Integer
        For intcount = 0 To 3
            If pstrFilePath = gstrFileHistoryPath(intcount) And pstrFileName = gstrFileHistoryName(intcount) Then
                pintRecentFileNo = intcount
                Return True
            End If
        Next

        pintRecentFileNo = -1
        Return False

    End Function


End Class
