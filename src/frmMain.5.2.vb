' Runs the main window's menu and toolbar commands: captions in the current language, starting a
' new empty work database, saving, closing, and opening monitoring, chart, configuration,
' communication and test windows for the current equipment type. The state they share is the
' csOnline bit of gintOnLineStatus, the gobjFileStatus flags and path, and gdbTrab, which stays
' open on Trab.mdb in gstrAppPathDB except while that file is replaced or copied. While online,
' several commands do not open a window; they set a global gblnShow... flag instead. Option
' Compare Text makes string comparisons here case-insensitive, including the Select Case on form
' names and the fm.Name checks.
Option Compare Text

Imports System.Data.OleDb
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.Compatibility

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each caption is looked up by a fixed base index plus the same gintLanguage offset, so
    ''' changing gintLanguage and calling this again relabels every listed item.
    ''' </summary>
    Public Sub sub_UpdateLanguageMDI()
        'Viewer
        FileMenu.Text = GetStrings(11 + gintLanguage)
        mnuFileNew.Text = GetStrings(33 + gintLanguage)
        mnuFileOpen.Text = GetStrings(34 + gintLanguage)
        mnuFileSave.Text = GetStrings(36 + gintLanguage)
        mnuFileSaveAs.Text = GetStrings(37 + gintLanguage)
        mnuFilePrint.Text = GetStrings(35 + gintLanguage)
        mnuFileClose.Text = GetStrings(3 + gintLanguage)
        mnuFileExit.Text = GetStrings(9 + gintLanguage)

        ViewMenu.Text = GetStrings(29 + gintLanguage)
        ToolBarToolStripMenuItem.Text = GetStrings(42 + gintLanguage)
        StatusBarToolStripMenuItem.Text = GetStrings(39 + gintLanguage)

        ToolsMenu.Text = GetStrings(28 + gintLanguage)
        mnuComunicacao.Text = GetStrings(5 + gintLanguage)
        mnuMonitoracao.Text = GetStrings(31 + gintLanguage)
        mnuConfiguracao.Text = GetStrings(7 + gintLanguage)
        mnuTestComm.Text = GetStrings(6 + gintLanguage)
        mnuGrafico.Text = GetStrings(24 + gintLanguage)
        MnuMonitAlarms.Text = GetStrings(32 + gintLanguage)
        MnuGoOnline.Text = GetStrings(159 + gintLanguage)
        MnuDownload.Text = GetStrings(85 + gintLanguage)
        MnuCalibracao.Text = GetStrings(236 + gintLanguage)
        mnuEquipamento.Text = GetStrings(284 + gintLanguage)
        mnuPreferencia.Text = GetStrings(297 + gintLanguage)

        'WindowsMenu Language
        WindowsMenu.Text = GetStrings(30 + gintLanguage)
        CascadeToolStripMenuItem.Text = GetStrings(2 + gintLanguage)
        TileVerticalToolStripMenuItem.Text = GetStrings(41 + gintLanguage)
        TileHorizontalToolStripMenuItem.Text = GetStrings(40 + gintLanguage)
        CloseAllToolStripMenuItem.Text = GetStrings(4 + gintLanguage)

        'HelpMenu Language
        HelpMenu.Text = GetStrings(26 + gintLanguage)
        AboutToolStripMenuItem.Text = GetStrings(1 + gintLanguage)

        'tbToolBar_New.text & .Tooltiptext
        _tbToolBar_New.Text = GetStrings(44 + gintLanguage)
        ' Each toolbar button uses one index for both its text and its tooltip, so the two always
        ' match.
        _tbToolBar_New.ToolTipText = GetStrings(44 + gintLanguage)
        _tbToolBar_Open.Text = GetStrings(45 + gintLanguage)
        _tbToolBar_Open.ToolTipText = GetStrings(45 + gintLanguage)
        _tbToolBar_Save.Text = GetStrings(47 + gintLanguage)
        _tbToolBar_Save.ToolTipText = GetStrings(47 + gintLanguage)
        _tbToolBar_Print.Text = GetStrings(46 + gintLanguage)
        _tbToolBar_Print.ToolTipText = GetStrings(46 + gintLanguage)
        _tbToolBar_Online.Text = GetStrings(389 + gintLanguage)
        _tbToolBar_Online.ToolTipText = GetStrings(389 + gintLanguage)
        _tbToolBar_Download.Text = GetStrings(390 + gintLanguage)
        _tbToolBar_Download.ToolTipText = GetStrings(390 + gintLanguage)
        _tbToolBar_Web.Text = GetStrings(391 + gintLanguage)
        _tbToolBar_Web.ToolTipText = GetStrings(391 + gintLanguage)
        _tbToolBar_Help.Text = GetStrings(43 + gintLanguage)
        _tbToolBar_Help.ToolTipText = GetStrings(43 + gintLanguage)
        _tbToolBar_Grafico.Text = GetStrings(120 + gintLanguage)
        _tbToolBar_Grafico.ToolTipText = GetStrings(120 + gintLanguage)
        _tbToolBar_Monitoracao.Text = GetStrings(150 + gintLanguage)
        _tbToolBar_Monitoracao.ToolTipText = GetStrings(150 + gintLanguage)
        ' This button shares index 7 with mnuConfiguracao, so the menu item and the button read
        ' the same.
        _tbToolBar_Configuracao.Text = GetStrings(7 + gintLanguage)
        _tbToolBar_Configuracao.ToolTipText = GetStrings(7 + gintLanguage)
        _tbToolBar_Exportar.Text = GetStrings(10 + gintLanguage)
        _tbToolBar_Exportar.ToolTipText = GetStrings(10 + gintLanguage)

        mnuLangPortuguese.Text = GetStrings(27 + gintLanguage)

        stBarLblStatusBetaVersion.Text = GetStrings(356 + gintLanguage)
        stBarLblStatusFileModify.Text = GetStrings(191 + gintLanguage)

        ' The window title is fixed and is not looked up through GetStrings.
        Me.Text = "Garravel"
        MenuStrip.Refresh()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Empty handler: clicks on the menu strip itself do nothing beyond each item's own Click
    ''' handler.
    ''' </summary>
    Private Sub MenuStrip_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles MenuStrip.ItemClicked
    End Sub

    ''' <summary>
    ''' Shared by the New menu item and toolbar button: after the online check and save prompt, it
    ''' closes the child windows, rebuilds Trab.mdb from Branco.mdb, resets the file state and then
    ''' shows frmSelecEquip.
    ''' </summary>
    Private Sub mnuFileNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles mnuFileNew.Click, _tbToolBar_New.Click

        Dim useFrom As Form()
        Dim i As Integer
        Dim intResult As MsgBoxResult
        Try

            'online/monitorando
            If gintOnLineStatus And csOnline Then
                MsgBox(GetStrings(366 + gintLanguage), vbInformation)
                Exit Sub
            End If

            '------------------------------------------------------------------------
            If gobjFileStatus.FileOpened = True And gobjFileStatus.FileSaved = False Or _
               gobjFileStatus.FileOpened = True And gobjFileStatus.FileSaved = True And gobjFileStatus.Modified = True Then
                intResult = MsgBox(GetStrings(180 + gintLanguage), _
                    vbYesNoCancel + vbQuestion, _
                    GetStrings(195 + gintLanguage))
                ' Cancel stops the whole command before any window is closed or the database
                ' touched; No continues without saving.
                If intResult = vbCancel Then Exit Sub
                If intResult = vbYes Then
                    Call mnuFileSave_Click(mnuFileSave, New System.EventArgs)
                End If
            End If

            useFrom = Me.MdiChildren
            i = 0
            ' The loop walks the array fetched above, so closing a child inside the loop does not
            ' shift the indices being visited.
            For i = 0 To useFrom.Length - 1
                Select Case useFrom(i).Name
                    ' frmWGE701 is the only child kept open across New; with Option Compare Text
                    ' the name match ignores case.
                    Case "frmWGE701"
                        'Skip
                    Case Else
                        useFrom(i).Close()
                End Select
            Next i

            Dim strSourceFile As String = String.Empty
            Dim strTargetFile As String = String.Empty
            Dim strCurDB As String

            '------------------------------------------------------------------------
            strCurDB = Dir(gstrAppPathDB & "Trab.mdb", vbNormal)
            ' gdbTrab must be closed before Trab.mdb can be deleted and rebuilt.
            gdbTrab.Close()
            If StrComp(strCurDB, "Trab.mdb", CompareMethod.Text) = 0 Then
                Kill(gstrAppPathDB & "Trab.mdb")
            End If

            strSourceFile = gstrAppPathDB & "Branco.mdb"
            strTargetFile = gstrAppPathDB & "Trab.mdb"

            ' Compacting Branco.mdb into Trab.mdb creates a fresh working copy; it needs the
            ' target gone, which the delete above provides.
            DAODBEngine_definst.CompactDatabase(strSourceFile, strTargetFile)

            ' gdbTrab is reopened on the new file, so later code again finds the work database
            ' open.
            gdbTrab = DAODBEngine_definst.OpenDatabase(strTargetFile)

            Sub_EnableMenusStart(False)
            Sub_IndicarMudanca(False)

            gobjFileStatus.FileOpened = False
            gobjFileStatus.FileSaved = False
            gobjFileStatus.FilePath = ""

            Me.Text = "Garravel"

            stBarTitle.Text = Nothing
            stBarLblEquip.Text = Nothing
            stBarLblOnOff.Text = Nothing

            ' gintFlagControl goes back to 0 here; mnuConfiguracao_Click sets it to 1.
            gintFlagControl = 0

            gstrFilePathLOG = ""

            'Display frmSelecEquip
            frmSelecEquip.Visible = False
            frmSelecEquip.Show()

        Catch excepError As Exception
            ' Any exception in the sequence above ends with this generic message and no further
            ' cleanup.
            MsgBox("Erro interno. Por favor feche o aplicativo e abra-o novamente.", vbExclamation + vbOKOnly)
        End Try

    End Sub

    ''' <summary>
    ''' First pushes the current equipment's settings into Trab.mdb, then either defers to
    ''' CmdFileSaveAs for a file that was never saved or copies Trab.mdb over the saved path.
    ''' </summary>
    Public Sub cmdFileSave()
        Dim strSourceFile As String = String.Empty
        Dim strTargetFile As String = String.Empty

        Dim dlgSave As New SaveFileDialog : Dim strFileName As String
        Dim intDBid As Integer
        Dim strNomeEqui As String

        strFileName = dlgSave.FileName
        Call Sub_GetIDandNomeEqui(intDBid, strNomeEqui)

        ' Only the listed equipment types write their settings before saving; any other id skips
        ' straight to the save.
        Select Case intDBid
            Case csWUI211_700037, csWMC101_Part_No_710005, csWUI212_700038 '1, 5, 6
                Call Mod_Sub_AtualizaDataBaseConfig()
            Case csWUC711, csDTM812 '2, 26
                Call Mod_AtualizaDBCanalWUC711()
            Case csWMB101 '11
                Call Mod_AtualizaDBCanalWMB101()
            Case csWUC401V1, csWUC401V2, csWUC401V3, csWUC401V4 '12, 13, 14, 15
                Call Mod_AtualizaDBCanalWUC401()
            Case csWBT306, csWBT306A '19, 34
                ' WBT306 and WMT305 settings are written only when their configuration window is
                ' open, since the write is a method of that form.
                If MGE_CheckIsFormOpened("frmWBT306_Config") Then
                    frmWBT306_Config.FunBlnSalvarConfigDB_WBT306()
                End If
            Case csWUI101, csWUI101a '22, 40
                Call Mod_AtualizaDBCanalWUI101()
            Case csWUC211, csWUC211a '24, 25
                Call Mod_AtualizaDBCanalWUC211()
            Case csWCC201 '30
                Call Mod_AtualizaDBCanalWCC201()
            Case csWTC211 '31
                Call Mod_AtualizaDBCanalWTC211()
            Case csWMT305, csWMT305a, csWMT305a_Part_No_710018, csWMT305a_Part_No_710021, csWMT305b, csWMT305b_Part_No_710023 '36, 37, 38, 39,41,42
                If MGE_CheckIsFormOpened("frmWMT305_Config") Then
                    frmWMT305_Config.FunBlnSalvarConfigDB_WMT305()
                End If
        End Select

        Try
            ' A file that has never been saved has no target path yet, so the whole job goes to
            ' CmdFileSaveAs.
            If gobjFileStatus.FileSaved = False Then
                Call CmdFileSaveAs()
            Else
                Dim rsTemp As DAO.Recordset
                Dim strAuxFilePath As String
                Dim shtIndexofPath As Short
                Dim stbFileNAme As String

                'Update ultima gravação----------------------------------------------------------------
                rsTemp = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)
                If rsTemp.EOF <> True Then
                    rsTemp.Edit()
                    ' The stamp uses day and month without leading zeros, a two-digit year and
                    ' 24-hour time.
                    rsTemp.Fields("DataFinal").Value = VB6.Format(System.DateTime.Now, "d/M/yy HH:mm:ss")

                    Dim fm As Form
                    ' The label is written only when frmSelecEquip is already among the open
                    ' forms, so the save does not create a new instance of it.
                    For Each fm In My.Application.OpenForms
                        If fm.Name = "frmSelecEquip" Then
                            frmSelecEquip.lblDataFinalF.Text = rsTemp.Fields("DataFinal").Value
                        End If
                    Next
                    rsTemp.Update()
                End If
                rsTemp.Close()
                '-------------------------------------------------------------------------------------

                strAuxFilePath = gobjFileStatus.FilePath
                strSourceFile = gstrAppPathDB & "Trab.mdb"
                strTargetFile = gobjFileStatus.FilePath

                ' CompactDatabase will not write over an existing target, so the copy goes to a
                ' temporary file beside the saved one, which is replaced only once the copy exists.
                Dim strTempFile As String = strTargetFile & ".tmp"
                If System.IO.File.Exists(strTempFile) Then System.IO.File.Delete(strTempFile)

                ' The status bar shows only the last segment of the path: "C:\Dados\teste.mdb"
                ' splits into three parts, upper bound 2, giving "teste.mdb"; a path without a
                ' backslash is shown whole.
                Dim arrFile() As String = strAuxFilePath.Split("\"c)
                shtIndexofPath = arrFile.GetUpperBound(0)
                stbFileNAme = arrFile(shtIndexofPath)

                ' Trab.mdb is closed so it can be compacted as the source file.
                gdbTrab.Close()

                Try
                    ' If compacting throws, the delete and move are skipped and the previously
                    ' saved file is left as it was.
                    DAODBEngine_definst.CompactDatabase(strSourceFile, strTempFile)
                    If System.IO.File.Exists(strTargetFile) Then Kill(strTargetFile)
                    ' The old saved file is removed only after the new copy exists, then the
                    ' temporary file takes its name.
                    System.IO.File.Move(strTempFile, strTargetFile)
                Finally
                    ' The Finally block reopens Trab.mdb whether or not the copy worked, so
                    ' gdbTrab is open again before the outer Catch shows its message.
                    strTargetFile = gstrAppPathDB & "Trab.mdb"
                    gdbTrab = DAODBEngine_definst.OpenDatabase(strTargetFile)
                End Try
                stBarTitle.Text = stbFileNAme

                ' The saved flag and the change indicator are reset only when every step above
                ' succeeded.
                gobjFileStatus.FileSaved = True
                Sub_IndicarMudanca(False)
            End If
        Catch ex As Exception
            MsgBox(GetStrings(139 + gintLanguage), vbInformation)
        End Try
    End Sub


    ''' <summary>
    ''' Closes the current file: refuses while online, offers to save unsaved or modified work, then
    ''' disables the menus, clears title and status bar, resets the file state and closes every
    ''' child window.
    ''' </summary>
    Private Sub mnuFileClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileClose.Click

        Dim useFrom As Form()
        Dim i As Integer
        Dim intResult As MsgBoxResult

        'online/monitorando
        If gintOnLineStatus And csOnline Then
            MsgBox(GetStrings(366 + gintLanguage), vbInformation)
            Exit Sub
        End If

        '------------------------------------------------------------------------
        If gobjFileStatus.FileOpened = True And gobjFileStatus.FileSaved = False Or _
           gobjFileStatus.FileOpened = True And gobjFileStatus.FileSaved = True And gobjFileStatus.Modified = True Then
            If mnuHistoryFilePath1.Visible = True Then
                mnuHistoryFilePath1.Visible = mnuHistoryFilePath1.Visible
            End If
            ' The same save test as in New, with its own message; Cancel aborts the close, Yes
            ' saves first and No discards.
            intResult = MsgBox(GetStrings(196 + gintLanguage), vbYesNoCancel + vbQuestion)
            If intResult = vbCancel Then Exit Sub
            If intResult = vbYes Then
                Call mnuFileSave_Click(mnuFileSave, New System.EventArgs)
            End If
        End If
        Sub_EnableMenusStart(False)
        Sub_IndicarMudanca(False)

        '------------------------------------------------------------------------

        Me.Text = "Garravel"

        stBarTitle.Text = Nothing
        stBarLblEquip.Text = Nothing
        stBarLblOnOff.Text = Nothing

        gobjFileStatus.FileOpened = False
        Call sub_AjustaMenuToolBar(mnuFileSaveAs)

        useFrom = Me.MdiChildren
        i = 0

        gobjFileStatus.FilePath = ""
        ' Assigning Nothing to gstrucPropTela resets it to its default value.
        gstrucPropTela = Nothing

        If mnuHistoryFilePath1.Visible = True Then
            i = 0
        End If

        ' Unlike New, this loop closes every child, frmWGE701 included.
        For i = 0 To useFrom.Length - 1
            useFrom(i).Close()
        Next

        Dim fm As Form
        For Each fm In My.Application.OpenForms
            If fm.Name = "frmReportViewer" Then
            End If
        Next

        ' Every close restores gintENPort to 502.
        gintENPort = 502
    End Sub

    ''' <summary>
    ''' Print, from the menu or the toolbar, only reports that the function is unavailable.
    ''' </summary>
    Private Sub mnuFilePrint_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles mnuFilePrint.Click, _tbToolBar_Print.Click

        MsgBox("Função não disponível para este equipamento!", vbInformation)

    End Sub

    '----------------------BUTTON (MONITORAÇAO)---------------------------------------
    Private Sub MonitoringToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles mnuMonitoracao.Click, _tbToolBar_Monitoracao.Click

        Dim intDBid As Integer
        Dim strNomeEqui As String = ""

        Call Sub_GetIDandNomeEqui(intDBid, strNomeEqui)

        ' WED701 equipment has no monitoring window, so the command stops with a message.
        If intDBid = csWED701 Then '21
            MsgBox("Função não disponível para este equipamento!", vbInformation)
            Exit Sub
        End If

        ' Online, the monitoring window is not opened here; setting gblnShowFormMonitoracao leaves
        ' that to whatever code reads the flag, while offline it opens directly.
        If gintOnLineStatus And csOnline Then

            gblnShowFormMonitoracao = True
        Else
            frmmonitoracao.Show()
        End If

        Call sub_AjustaMenuToolBar(mnuMonitoracao, Nothing, False, True, _tbToolBar_Monitoracao, Nothing, False, True)
    End Sub


    ''' <summary>
    ''' Shows the chart window matching the current equipment type, or while online asks for it by
    ''' flag.
    ''' </summary>
    Private Sub mnuGrafico_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
     Handles mnuGrafico.Click, _tbToolBar_Grafico.Click


        Dim intDBid As Integer
        Dim strNomeEqui As String = ""

        Call Sub_GetIDandNomeEqui(intDBid, strNomeEqui)

        If intDBid = csWED701 Then '21
            MsgBox("Função não disponível para este equipamento!", vbInformation)
            Exit Sub
        End If


        If gintOnLineStatus And csOnline Then
            ' While online, a chart is refused while communication polling is running; otherwise
            ' it is requested through gblnShowFormGrafico.
            If gblnIsCommPolling.IsCommPoll Then
                MsgBox(GetStrings(133 + gintLanguage), vbInformation)
            Else
                gblnShowFormGrafico = True
            End If
        Else
            'Offline
            If gobjFileStatus.FileOpened = True Then

                ' Each id maps to its own chart form; csDTM812 uses frmWUC712_Chart, not the
                ' WUC711 form. An id not listed, such as csWTC211, opens nothing, yet the menu and
                ' toolbar are still adjusted below.
                Select Case intDBid
                    Case csWUI211_700037, csWMC101_Part_No_710005, csWUI212_700038 '1, 5, 6
                        frmWUI211_Chart.Show()
                    Case csWUC711 '2
                        frmWUC711_Chart.Show()
                    Case csDTM812 '26
                        frmWUC712_Chart.Show()
                    Case csWMP511 '4
                        frmVBChartWMP511.Show()
                    Case csWMB101 '11
                        frmWMB101_Chart.Show()
                    Case csWUC401V1, csWUC401V2, csWUC401V3, csWUC401V4 '12, 13, 14, 15
                        frmWUC401_Chart.Show()
                    Case csWBT306, csWBT306A '19, 34
                        frmWBT306_Chart.Show()
                    Case csWUI101, csWUI101a '22, 40
                        frmWUI101_Chart.Show()
                    Case csWUC211, csWUC211a '24, 25
                        frmWUC211_Chart.Show()
                    Case csI300 '27
                        frmWUI301_Chart.Show()
                    Case csWCC201 '30
                        frmWCC201_Chart.Show()

                    Case csWMT305, csWMT305a, csWMT305a_Part_No_710018, csWMT305a_Part_No_710021, csWMT305b, csWMT305b_Part_No_710023 '36, 37, 38, 39,41,42
                        frmWMT305_Chart.Show()
                End Select

                Call sub_AjustaMenuToolBar(mnuGrafico, Nothing, False, True, _tbToolBar_Grafico, Nothing, False, True)

            Else
                MsgBox(GetStrings(373 + gintLanguage), vbOKOnly)

            End If
        End If

    End Sub

    Private Sub mnuComunicacao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuComunicacao.Click

        frmComunicacao.Show()

        Call sub_AjustaMenuToolBar(mnuComunicacao)

    End Sub

    'ADLogger 2021-05-16
    Private Sub mnuADLogger_Click(sender As Object, e As EventArgs) Handles mnuADLogger.Click
        ' ShowDialog opens the window modally, so this handler waits until it is closed.
        frmADLogger.ShowDialog()
    End Sub


    Private Sub mnuConfiguracao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuConfiguracao.Click, _tbToolBar_Configuracao.Click

        Dim frmAux As Form

        ' Set to 1 here and reset to 0 by New.
        gintFlagControl = 1 ' Controlar formulário de configuração, 5/04/2011

        Dim intDBid As Integer

        Dim strNomeEqui As String = ""

        Call Sub_GetIDandNomeEqui(intDBid, strNomeEqui)

        ' The online bit decides between opening a configuration window directly and raising a
        ' flag for it.
        If (gintOnLineStatus And csOnline) = 0 Then

            ' frmAux stays Nothing when the id matches no case, and the check below then shows
            ' nothing; csWGE701 has a window only offline.
            Select Case intDBid
                Case csWUI211_700037, csWMC101_Part_No_710005, csWUI212_700038  '1, 5, 6
                    frmAux = frmConfigWUI211

                Case csWUC711 '2
                    frmAux = frmWUC711Explorer

                Case csDTM812 '26
                    frmAux = frmWUC712Explorer

                Case csWMP511 '4
                    frmAux = frmWMP511

                Case csWMB101 '11
                    frmAux = frmWMB101_Explorer

                Case csWUC401V1, csWUC401V2, csWUC401V3, csWUC401V4 '12, 13, 14, 15
                    frmAux = frmWUC401_Explorer

                Case csWGE701 '16
                    frmAux = frmWGE701

                Case csWBT306, csWBT306A '19, 34
                    frmAux = frmWBT306_Explorer

                Case csWED701 '21
                    frmAux = frmWED701_Config

                Case csWUI101, csWUI101a '22, 40
                    frmAux = frmWUI101_Explorer

                Case csWUC211, csWUC211a '24, 25
                    frmAux = frmWUC211_Explorer

                Case csI300 '27

                    frmAux = frmWUI301_Explorer

                Case csWCC201 '30
                    frmAux = frmWCC201_Explorer

                Case csWTC211 '31
                    frmAux = frmWTC211_Explorer

                Case csWMT305, csWMT305a, csWMT305a_Part_No_710018, csWMT305a_Part_No_710021, csWMT305b, csWMT305b_Part_No_710023 '36, 37, 38, 39,41,42
                    frmAux = frmWMT305_Explorer
            End Select


            If frmAux IsNot Nothing Then
                ' Visible is set False before Show, in the same way New opens frmSelecEquip.
                frmAux.Visible = False
                frmAux.Show()
            End If


            Call sub_AjustaMenuToolBar(mnuConfiguracao, Nothing, False, True, _tbToolBar_Configuracao, Nothing, False, True)

        Else
            'Online
            Select Case intDBid
                Case csWUI211_700037, csWMC101_Part_No_710005, csWUI212_700038  '1, 5, 6
                    gblnShowfrmConfigWUI211 = True
                Case csWUC711 '2
                    gblnShowfrmConfigWUC711 = True
                Case csWMP511 '4
                    gblnShowfrmWMP511 = True
                Case csI251 '10
                    gblnShowfrmConfigI200 = True
                Case csWMB101 '11
                    gblnShowfrmConfigWMB101 = True
                Case csWUC401V1, csWUC401V2, csWUC401V3, csWUC401V4 '12, 13, 14, 15
                    gblnShowfrmConfigWUC401 = True
                Case csWBT306, csWBT306A '19, 34
                    gblnShowfrmConfigWBT306 = True
                Case csWED701 '21
                    gblnShowfrmWED701_Config = True
                Case csWUI101, csWUI101a '22, 40
                    gblnShowfrmConfigWUI101 = True
                Case csWUC211, csWUC211a '24, 25
                    gblnShowfrmConfigWUC211 = True
                Case csDTM812 '26
                    gblnShowfrmConfigWUC712 = True
                Case csI300 '27
                    gblnShowfrmConfigWUI301 = True
                Case csWCC201 '30
                    gblnShowfrmConfigWCC201 = True
                Case csWTC211 '31
                    gblnShowfrmConfigWTC211 = True
                Case csWMT305, csWMT305a, csWMT305a_Part_No_710018, csWMT305a_Part_No_710021, csWMT305b, csWMT305b_Part_No_710023 '36, 37, 38, 39,41,42
                    gblnShowfrmConfigWMT305 = True
            End Select

            Call sub_AjustaMenuToolBar(mnuConfiguracao, Nothing, False, True, _tbToolBar_Configuracao, Nothing, False, True)
        End If
    End Sub

    Private Sub mnuTestComm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTestComm.Click

        ' Offline, the test window opens at once; online, only gblnShowfrmTestComm is set and the
        ' window is not opened here.
        If (gintOnLineStatus And csOnline) = 0 Then

            frmTestComm.Visible = False
            frmTestComm.Show()

            Call sub_AjustaMenuToolBar(mnuTestComm)

        Else
            'Online
            gblnShowfrmTestComm = True

        End If
    End Sub
End Class
