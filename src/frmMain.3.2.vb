' Loads a .wbs project by turning it into the application's working database, and resets the main
' window around that database. Both open routines clear the window, validate the chosen file,
' close gdbTrab, replace Trab.mdb with a compacted copy of the file, and reopen gdbTrab on it.
' They then log the open in the Information table, update the recent-files list and offer
' equipment selection. If anything throws, the working database is rebuilt from Branco.mdb so that
' gdbTrab is left open on an empty copy. Sub_AddFileHistory keeps the four-slot history arrays and
' their menu items in step, and Sub_IndicarMudanca keeps gobjFileStatus and the status-bar label
' in agreement.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows an open dialog and, only when the user confirms, loads the chosen file. Cancelling
    ''' returns without touching the window, the database or any flag.
    ''' </summary>
    Public Sub Sub_OpenFile()

        ' -------------------------------------------------------------------------
        '  Sub_OpenFile:  Subroutine invoked to load a file from disk
        ' -------------------------------------------------------------------------
        Dim dlgOpen As New OpenFileDialog
        Dim strDBPath As String
        Dim strFilePnt As String
        Dim strNewDb As String
        Dim strAppCompactDbPath As String
        Dim strFileName As String
        Try
            With dlgOpen
                ' The folder is built by plain concatenation, so gstrAppPath must already end with
                ' a path separator for this to name a subfolder.
                .InitialDirectory = gstrAppPath & "Working"
                .Filter = "Files (*.wbs)|*.wbs"
                .FilterIndex = 2
                .RestoreDirectory = True
                ' Localised texts are fetched by adding the gintLanguage offset to a base index;
                ' the same pattern is used for the error message and the "modified" label below.
                .Title = GetStrings(189 + gintLanguage) 'Abrir
                If .ShowDialog(Me) = DialogResult.OK Then

                    'arranca o diretorio no qual está o arquivo aberto
                    Dim strFullFilePath As String = .FileName


                    'cursor
                    Windows.Forms.Application.UseWaitCursor = True

                    ' The window is reset before any file work starts, so an early exit or an
                    ' exception leaves menus disabled and the title and status bar blank.
                    Call Sub_EnableMenusStart(False)
                    Call Sub_IndicarMudanca(False)
                    Me.Text = "Garravel"
                    stBarTitle.Text = vbNullString
                    stBarLblEquip.Text = vbNullString
                    stBarLblOnOff.Text = vbNullString

                    ' MdiChildren returns an array, so closing each form does not shift the
                    ' entries being iterated.
                    Dim frmMdiChildren() As Form = Me.MdiChildren
                    Dim intCount As Integer
                    For intCount = 0 To frmMdiChildren.Length - 1
                        frmMdiChildren(intCount).Close()
                    Next

                    ' strFilePnt keeps the user's file as the compaction source; the file itself
                    ' is only read, and all later editing happens in the working copy.
                    strFilePnt = strFullFilePath
                    strDBPath = gstrAppPathDB & "Trab.mdb"
                    'compact the app database to a new file from the load file so that we open a fresh file each time

                    strNewDb = Dir$(gstrAppPathDB & "Trab.mdb")

                    'transforma o string com o endereço completo do arquivo
                    'num vector separando os nomes dos diretórios e subdiretórios
                    Dim strAuxPartVectorFilePath() As String = strFullFilePath.Split("\")
                    ' The last element after splitting on backslashes is the file name, e.g.
                    ' "C:\Work\proj.wbs" gives {"C:","Work","proj.wbs"}, upper bound 2, name
                    ' "proj.wbs".
                    Dim srtAuxFilePath As Short = CShort((strAuxPartVectorFilePath.GetUpperBound(0)))
                    strFileName = strAuxPartVectorFilePath(srtAuxFilePath)
                    stBarTitle.Text = strFileName
                    'retira do endereço completo do arquivo o nome e o tipo do arquivo a reter apenas os diretórios
                    Dim strAuxFilePath As String = ""
                    ' Joins every segment except the last, each followed by a backslash, so the
                    ' example above yields "C:\Work\", the form Sub_AddFileHistory stores.
                    For intCount = 0 To strAuxPartVectorFilePath.GetUpperBound(0) - 1
                        strAuxFilePath = strAuxFilePath & strAuxPartVectorFilePath(intCount) & "\"
                    Next
                    ' Element 0 is the text before the first dot, "proj" for "proj.wbs".
                    strAuxPartVectorFilePath = strFileName.Split(".")
                    Dim strFileExtension As String = strAuxPartVectorFilePath(0)
                    ' Validation must come before gdbTrab is closed; on a False result the old
                    ' working database stays open and only the cursor is restored.
                    If Not FunBln_CorrigeArquivoAberto(strFullFilePath) Then
                        Windows.Forms.Application.UseWaitCursor = False
                        Exit Sub
                    End If
                    ' The path is recorded before the database swap, so it remains set even if
                    ' compaction below throws and the handler falls back to Branco.mdb.
                    gobjFileStatus.FilePath = strFilePnt

                    '===============================================================================
                    gdbTrab.Close()

                    ' strNewDb was read by Dir$ before validation and holds the file name only if
                    ' Trab.mdb existed. DAO's CompactDatabase will not write over an existing
                    ' destination, so the old copy is deleted after gdbTrab.Close has released it.
                    If StrComp(strNewDb, "Trab.mdb", vbTextCompare) = 0 Then Kill(gstrAppPathDB & "Trab.mdb")
                    ' Compaction writes a fresh Trab.mdb from the selected file. From here on,
                    ' every read and write through gdbTrab goes to this copy.
                    UpgradeSupport.DAODBEngine_definst.CompactDatabase(strFilePnt, strDBPath)

                    'reopen database
                    strDBPath = gstrAppPathDB & "Trab.mdb"
                    gdbTrab = UpgradeSupport.DAODBEngine_definst.OpenDatabase(strDBPath)
                    ' This flag is set only on a successful open; the error path leaves it as it
                    ' was.
                    gintFlagControl = 1
                    Dim strTransfertFile As String = ""
                    Dim strTimeDateLIne As String = ""
                    ' Only strTransfertFile is kept afterwards, as gstrArquivoConfigAtual;
                    ' strTimeDateLIne is not read again in this routine.
                    Sub_GetFileTagAndDateTime(strTransfertFile, strTimeDateLIne)
                    gstrArquivoConfigAtual = strTransfertFile

                    'grava a data da abertura do ficheiro
                    '--------------------------------------
                    Dim objRcdSetInfo As DAO.Recordset = gdbTrab.OpenRecordset("Information", DAO.RecordsetTypeEnum.dbOpenDynaset)
                    ' Each open appends one row holding the running application's version parts
                    ' and the current time. The row lands in the working copy and reaches the
                    ' user's file only if that copy is later saved.
                    With objRcdSetInfo
                        .AddNew()
                        .Fields("VersionMajor").Value = My.Application.Info.Version.Major
                        .Fields("VersionMinor").Value = My.Application.Info.Version.Minor
                        .Fields("VersionBuild").Value = My.Application.Info.Version.Build
                        .Fields("Revision").Value = My.Application.Info.Version.Revision
                        .Fields("Data").Value = Date.Now
                        .Update()
                        .Close()
                    End With

                    ' Under Option Compare Text this <> is case-insensitive, so the untitled
                    ' template path is kept out of the history whatever its letter case.
                    If strFullFilePath <> gstrAppPath & gcstDNUntitled & ".wbs" Then
                        Call Sub_AddFileHistory(strAuxFilePath, strFileName)
                    End If

                    'chama o formulário em que selecciona o equipamento
                    '---------------------------------------------------------

                    Dim intGotEquip As Integer = 0
                    Dim strGotEquip As String = ""
                    ' The equipment ID obtained here drives the Select Case below.
                    Call Sub_GetIDandNomeEqui(intGotEquip, strGotEquip)

                    ' chama  o formulário indicado para facilitar a selecção do
                    ' equipamento a configurar
                    '-----------------------------------------------------------------
                    Windows.Forms.Application.UseWaitCursor = False
                    ' Every listed ID opens frmSelecEquip; any other ID, including 0, opens
                    ' nothing and the routine continues to the menu setup.
                    Select Case intGotEquip
                        Case 1, 5, 6
                            frmSelecEquip.Show()

                        Case 2, 26
                            frmSelecEquip.Show()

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
                    'forma para preparar as opções do menu
                    Call sub_AjustaMenuToolBar(mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                    Call sub_AjustaMenuToolBar(mnuFileSaveAs, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                    'prepara flags
                    '----------------------------------------------
                    gobjFileStatus.FileOpened = True
                    ' The just-loaded content counts as saved. The label below follows Modified,
                    ' which Sub_IndicarMudanca(False) set earlier in this routine.
                    gobjFileStatus.FileSaved = True
                    If gobjFileStatus.Modified Then
                        stBarLblStatusFileModify.Text = GetStrings(191 + gintLanguage) 'Modificado
                    Else
                        stBarLblStatusFileModify.Text = ""
                    End If
                End If
            End With
        Catch ex As Exception
            ' The handler repeats the window reset so the form looks as it does when no file is
            ' open, whichever step failed.
            MsgBox(GetStrings(190 + gintLanguage), MsgBoxStyle.Information)
            Call Sub_EnableMenusStart(False)
            Call Sub_IndicarMudanca(False)
            Me.Text = "Garravel"
            stBarTitle.Text = vbNullString
            stBarLblEquip.Text = vbNullString
            stBarLblOnOff.Text = vbNullString

            Dim frmMdiChildren() As Form = Me.MdiChildren
            Dim intCount As Integer
            For intCount = 0 To frmMdiChildren.Length - 1
                frmMdiChildren(intCount).Close()
            Next
            '----------------------------------------------
            Try
                ' gdbTrab may already be closed, for example if the failure came after Close but
                ' before OpenDatabase, so any error from Close is ignored.
                gdbTrab.Close()
            Catch
            End Try
            ' Dir$ is evaluated afresh here, because Trab.mdb may or may not exist depending on
            ' where the failure happened.
            If StrComp(Dir$(gstrAppPathDB & "Trab.mdb"), "Trab.mdb", vbTextCompare) = 0 Then Kill(gstrAppPathDB & "Trab.mdb")
            strAppCompactDbPath = 3
            strFilePnt = gstrAppPathDB & "Branco.mdb"
            strDBPath = gstrAppPathDB & "Trab.mdb"
            ' Branco.mdb is compacted into a new Trab.mdb so gdbTrab can be reopened on an empty
            ' database. This call sits outside any Try, so a failure here leaves the routine as an
            ' exception.
            UpgradeSupport.DAODBEngine_definst.CompactDatabase(strFilePnt, strDBPath)

            'reopen database
            gdbTrab = UpgradeSupport.DAODBEngine_definst.OpenDatabase(strDBPath)

            ' The wait cursor is also cleared on this path, since the success path's reset may
            ' never have run.
            Windows.Forms.Application.UseWaitCursor = False
        End Try
    End Sub
    ''' <summary>
    ''' Performs the same load as Sub_OpenFile for a path supplied by the caller, with no dialog.
    ''' Its error handler also writes the error description to the log.
    ''' </summary>
    Public Sub Sub_OpenFileByUser(ByVal pstrPathFile As String)
        ' -------------------------------------------------------------------------
        '  Sub_OpenFileByUser:  Subroutine invoked to load a given file from disk
        ' -------------------------------------------------------------------------
        '
        Dim strDBPath As String
        Dim strFilePnt As String
        Dim strNewDb As String
        Dim strAppCompactDbPath As String
        Dim strFileName As String
        Try
            'arranca o diretorio no qual está o arquivo aberto
            Dim strFullFilePath As String = pstrPathFile


            'cursor
            Windows.Forms.Application.UseWaitCursor = True

            Call Sub_EnableMenusStart(False)
            Call Sub_IndicarMudanca(False)
            Me.Text = "Garravel"
            stBarTitle.Text = vbNullString
            stBarLblEquip.Text = vbNullString
            stBarLblOnOff.Text = vbNullString

            Dim frmMdiChildren() As Form = Me.MdiChildren
            Dim intCount As Integer
            For intCount = 0 To frmMdiChildren.Length - 1
                frmMdiChildren(intCount).Close()
            Next

            ' As in Sub_OpenFile, the caller's file is only the compaction source, and Trab.mdb
            ' becomes the live copy.
            strFilePnt = strFullFilePath
            strDBPath = gstrAppPathDB & "Trab.mdb"
            'compact the app database to a new file from the load file so that we open a fresh file each time

            strNewDb = Dir$(gstrAppPathDB & "Trab.mdb")

            'transforma o string com o endereço completo do arquivo
            'num vector separando os nomes dos diretórios e subdiretórios
            Dim strAuxPartVectorFilePath() As String = strFullFilePath.Split("\")
            Dim srtAuxFilePath As Short = CShort((strAuxPartVectorFilePath.GetUpperBound(0)))
            strFileName = strAuxPartVectorFilePath(srtAuxFilePath)
            stBarTitle.Text = strFileName
            'retira do endereço completo do arquivo o nome e o tipo do arquivo a reter apenas os diretórios
            Dim strAuxFilePath As String = ""
            ' For the example above this builds "D:\Data\Site\".
            For intCount = 0 To strAuxPartVectorFilePath.GetUpperBound(0) - 1 'copiar somente os paths das pastas
                strAuxFilePath = strAuxFilePath & strAuxPartVectorFilePath(intCount) & "\"
            Next
            strAuxPartVectorFilePath = strFileName.Split(".")
            Dim strFileExtension As String = strAuxPartVectorFilePath(0)
            ' A file rejected here leaves the previous working database open, with the window
            ' already cleared.
            If Not FunBln_CorrigeArquivoAberto(strFullFilePath) Then
                Windows.Forms.Application.UseWaitCursor = False
                Exit Sub
            End If
            gobjFileStatus.FilePath = strFilePnt

            '===============================================================================
            gdbTrab.Close()

            ' Closing gdbTrab first releases Trab.mdb so it can be deleted before compaction
            ' writes a new one.
            If StrComp(strNewDb, "Trab.mdb", vbTextCompare) = 0 Then Kill(gstrAppPathDB & "Trab.mdb")
            UpgradeSupport.DAODBEngine_definst.CompactDatabase(strFilePnt, strDBPath)

            'reopen database
            strDBPath = gstrAppPathDB & "Trab.mdb"
            gdbTrab = UpgradeSupport.DAODBEngine_definst.OpenDatabase(strDBPath)
            gintFlagControl = 1
            Dim strTransfertFile As String = ""
            Dim strTimeDateLIne As String = ""
            Sub_GetFileTagAndDateTime(strTransfertFile, strTimeDateLIne)
            gstrArquivoConfigAtual = strTransfertFile

            'grava a data da abertura do ficheiro
            '--------------------------------------
            Dim objRcdSetInfo As DAO.Recordset = gdbTrab.OpenRecordset("Information", DAO.RecordsetTypeEnum.dbOpenDynaset)
            With objRcdSetInfo
                .AddNew()
                .Fields("VersionMajor").Value = My.Application.Info.Version.Major
                .Fields("VersionMinor").Value = My.Application.Info.Version.Minor
                .Fields("VersionBuild").Value = My.Application.Info.Version.Build
                .Fields("Revision").Value = My.Application.Info.Version.Revision
                .Fields("Data").Value = Date.Now
                .Update()
                .Close()
            End With

            ' Under Option Compare Text this comparison ignores case.
            If strFullFilePath <> gstrAppPath & gcstDNUntitled & ".wbs" Then
                Call Sub_AddFileHistory(strAuxFilePath, strFileName)
            End If

            'chama o formulário em que selecciona o equipamento
            '---------------------------------------------------------

            Dim intGotEquip As Integer = 0
            Dim strGotEquip As String = ""
            Call Sub_GetIDandNomeEqui(intGotEquip, strGotEquip)

            ' chama  o formulário indicado para facilitar a selecção do
            ' equipamento a configurar
            '-----------------------------------------------------------------
            Windows.Forms.Application.UseWaitCursor = False
            ' Every listed ID shows frmSelecEquip; unlisted IDs show nothing.
            Select Case intGotEquip
                Case 1, 5, 6
                    frmSelecEquip.Show()

                Case 2, 26
                    frmSelecEquip.Show()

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
            'forma para preparar as opções do menu
            Call sub_AjustaMenuToolBar(mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
            Call sub_AjustaMenuToolBar(mnuFileSaveAs, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
            'prepara flags
            '----------------------------------------------
            gobjFileStatus.FileOpened = True
            ' The freshly loaded copy is marked as saved and opened, and the label then mirrors
            ' Modified.
            gobjFileStatus.FileSaved = True
            If gobjFileStatus.Modified Then
                stBarLblStatusFileModify.Text = GetStrings(191 + gintLanguage) 'Modificado
            Else
                stBarLblStatusFileModify.Text = ""
            End If

        Catch ex As Exception
            MsgBox(GetStrings(190 + gintLanguage), MsgBoxStyle.Information)
            ' Err.Description carries the message of the exception caught by this Catch, so the
            ' log gets the same failure the message box reports.
            Mod_SubRegistraLogError(Err.Description)
            Call Sub_EnableMenusStart(False)
            Call Sub_IndicarMudanca(False)
            Me.Text = "Garravel"
            stBarTitle.Text = vbNullString
            stBarLblEquip.Text = vbNullString
            stBarLblOnOff.Text = vbNullString

            Dim frmMdiChildren() As Form = Me.MdiChildren
            Dim intCount As Integer
            For intCount = 0 To frmMdiChildren.Length - 1
                frmMdiChildren(intCount).Close()
            Next
            '----------------------------------------------
            Try
                ' Close may throw if gdbTrab is already closed; the error is swallowed so the
                ' rebuild below still runs.
                gdbTrab.Close()
            Catch
            End Try
            If StrComp(Dir$(gstrAppPathDB & "Trab.mdb"), "Trab.mdb", vbTextCompare) = 0 Then Kill(gstrAppPathDB & "Trab.mdb")
            strAppCompactDbPath = 3
            strFilePnt = gstrAppPathDB & "Branco.mdb"
            strDBPath = gstrAppPathDB & "Trab.mdb"
            ' The empty database is recreated from Branco.mdb so that gdbTrab is open again after
            ' a failed load.
            UpgradeSupport.DAODBEngine_definst.CompactDatabase(strFilePnt, strDBPath)

            'reopen database
            gdbTrab = UpgradeSupport.DAODBEngine_definst.OpenDatabase(strDBPath)
            Windows.Forms.Application.UseWaitCursor = False
        End Try
    End Sub
    ''' <summary>
    ''' Keeps a most-recent-first list of four files in the shared gstrFileHistoryPath and
    ''' gstrFileHistoryName arrays (slots 0 to 3), then redraws the four history menu items from
    ''' them.
    ''' </summary>
    Private Sub Sub_AddFileHistory(ByVal pstrFilePath As String, ByVal pstrFileName As String)

        Dim blnAlreadyInList As Boolean
        Dim intCount As Integer
        Dim intAddCount As Integer
        Dim strTempStr1 As String
        Dim strTempStr2 As String

        ' The error handler is empty, so any runtime error ends the routine silently, possibly
        ' with the arrays partly shifted and the menu not redrawn.
        On Error GoTo ErrHandler
        '   all of the entries are scanned from 0 to 3.
        '   if one points to the same file, it is moved to the top and the entries above it
        '   are offset-down by one position. If none of the entries is the same, all entries
        '   are pushed down and the new file is placed on top
        blnAlreadyInList = False 'loops to see if file being added is already in file history
        ' Path and name are compared as one upper-cased string, so "C:\W\" + "a.wbs" matches a
        ' stored "c:\w\" + "A.WBS". When nothing matches, the loop ends with intCount = 4.
        intCount = 0
        Do
            'If New pathname is the same as pathname to compare and
            '   New file name is the same as file name to compare then
            If UCase(pstrFilePath & pstrFileName) = UCase(gstrFileHistoryPath(intCount) & gstrFileHistoryName(intCount)) Then
                blnAlreadyInList = True
                Exit Do
            End If
            intCount = intCount + 1
        Loop Until intCount > 3
        If blnAlreadyInList Then 'remove the file and bump the rest up.
            Const cntGetStrings As Integer = 240
            ' A match in slot 0 moves nothing. A match at slot 2 saves that entry, copies slot 1
            ' to 2 and slot 0 to 1, and puts the saved entry in slot 0; slot 3 is untouched. The
            ' stored strings keep their original casing.
            If intCount > 0 Then
                strTempStr1 = gstrFileHistoryPath(intCount)
                strTempStr2 = gstrFileHistoryName(intCount)
                For intAddCount = intCount To 1 Step -1
                    gstrFileHistoryPath(intAddCount) = gstrFileHistoryPath(intAddCount - 1)
                    gstrFileHistoryName(intAddCount) = gstrFileHistoryName(intAddCount - 1)
                Next intAddCount
                gstrFileHistoryPath(0) = strTempStr1
                gstrFileHistoryName(0) = strTempStr2
            End If
        Else
            Const cntGetStrings As Integer = 260
            ' With no match, slots 2, 1 and 0 move down one place, top first, so the old slot 3
            ' entry is dropped and the new file takes slot 0.
            For intAddCount = 3 To 1 Step -1
                gstrFileHistoryPath(intAddCount) = gstrFileHistoryPath(intAddCount - 1)
                gstrFileHistoryName(intAddCount) = gstrFileHistoryName(intAddCount - 1)
            Next intAddCount
            gstrFileHistoryPath(0) = pstrFilePath
            gstrFileHistoryName(0) = pstrFileName
        End If
        ' Preenchimento do menu arquivo
        For intCount = 0 To 3
            Select Case intCount
                Case 0
                    With mnuHistoryFilePath0
                        ' Entries up to 23 characters are shown whole. Longer ones show the first
                        ' 3 path characters, "..." and the last 20 characters, e.g.
                        ' "C:\Projects\Client\plant.wbs" (28) becomes
                        ' "C:\...cts\Client\plant.wbs".
                        If Len(gstrFileHistoryPath(intCount) & gstrFileHistoryName(intCount)) <= 23 Then
                            .Text = gstrFileHistoryPath(intCount) & gstrFileHistoryName(intCount)
                        Else
                            .Text = VB.Left(gstrFileHistoryPath(intCount), 3) & "..." & VB.Right(gstrFileHistoryPath(intCount) & gstrFileHistoryName(intCount), 20)
                        End If
                        ' An empty slot hides its item. Otherwise the full path becomes the
                        ' tooltip and a number is prefixed.
                        If Len(.Text) > 0 Then
                            .Visible = True
                            ' + binds tighter than &, so slot 0 gives 0 + 1 = 1 and the text
                            ' becomes "1. " followed by the display text.
                            .Text = intCount + 1 & ". " & .Text
                            .ToolTipText = gstrFileHistoryPath(intCount) & gstrFileHistoryName(intCount)
                            ' The separator is shown by any non-empty slot but hidden only when
                            ' slot 0 is empty. Because slot 0 is handled first, the separator ends
                            ' up visible exactly when at least one slot is filled.
                            SepHistoryFilePath3.Visible = True
                        Else
                            .Visible = False
                            .Text = ""
                            SepHistoryFilePath3.Visible = False
                            .ToolTipText = ""
                        End If
                    End With
                Case 1
                    With mnuHistoryFilePath1
                        If Len(gstrFileHistoryPath(intCount) & gstrFileHistoryName(intCount)) <= 23 Then
                            .Text = gstrFileHistoryPath(intCount) & gstrFileHistoryName(intCount)
                        Else
                            .Text = VB.Left(gstrFileHistoryPath(intCount), 3) & "..." & VB.Right(gstrFileHistoryPath(intCount) & gstrFileHistoryName(intCount), 20)
                        End If
                        If Len(.Text) > 0 Then
                            .Visible = True

                            ' The tooltip is built from the arrays rather than .Text, so setting
                            ' it before the number prefix gives the same result as the other
                            ' cases.
                            .ToolTipText = gstrFileHistoryPath(intCount) & gstrFileHistoryName(intCount)
                            .Text = intCount + 1 & ". " & .Text
                            SepHistoryFilePath3.Visible = True
                        Else
                            .Visible = False
                            .Text = ""
                            .ToolTipText = ""
                        End If
                    End With
                Case 2
                    With mnuHistoryFilePath2
                        If Len(gstrFileHistoryPath(intCount) & gstrFileHistoryName(intCount)) <= 23 Then
                            .Text = gstrFileHistoryPath(intCount) & gstrFileHistoryName(intCount)
                        Else
                            .Text = VB.Left(gstrFileHistoryPath(intCount), 3) & "..." & VB.Right(gstrFileHistoryPath(intCount) & gstrFileHistoryName(intCount), 20)
                        End If
                        If Len(.Text) > 0 Then
                            .Visible = True
                            .Text = intCount + 1 & ". " & .Text
                            .ToolTipText = gstrFileHistoryPath(intCount) & gstrFileHistoryName(intCount)
                            SepHistoryFilePath3.Visible = True
                        Else
                            .Visible = False
                            .Text = ""
                            .ToolTipText = ""
                        End If
                    End With
                Case 3
                    With mnuHistoryFilePath3
                        If Len(gstrFileHistoryPath(intCount) & gstrFileHistoryName(intCount)) <= 23 Then
                            .Text = gstrFileHistoryPath(intCount) & gstrFileHistoryName(intCount)
                        Else
                            .Text = VB.Left(gstrFileHistoryPath(intCount), 3) & "..." & VB.Right(gstrFileHistoryPath(intCount) & gstrFileHistoryName(intCount), 20)
                        End If
                        If Len(.Text) > 0 Then
                            .Visible = True
                            .Text = intCount + 1 & ". " & .Text
                            .ToolTipText = gstrFileHistoryPath(intCount) & gstrFileHistoryName(intCount)
                            SepHistoryFilePath3.Visible = True
                        Else
                            .Visible = False
                            .Text = ""
                            .ToolTipText = ""
                        End If
                    End With
            End Select
        Next
        ' Exit Sub keeps the normal path from falling into the empty handler label.
        Exit Sub
ErrHandler:
    End Sub
    ''' <summary>
    ''' Records whether the file has changed since the last save; with no argument it marks the file
    ''' as modified.
    ''' </summary>
    Public Sub Sub_IndicarMudanca(Optional ByVal pblnFileChanged As Boolean = True)

        'marca um flag que indica que o ficheiro foi manipulado
        'de forma significativa desde o último save
        If gobjFileStatus.Modified <> pblnFileChanged Then
            gobjFileStatus.SetModifyFlag(pblnFileChanged, mnuFileSave, _tbToolBar_Save)
            If gobjFileStatus.Modified Then
                stBarLblStatusFileModify.Text = GetStrings(191 + gintLanguage) 'Modificado
            Else
                stBarLblStatusFileModify.Text = ""
            End If
        End If
        ' This check runs on every call, not only on a change, so each call made while the file is
        ' modified and a configuration is downloaded sets the modified-after-download flag again.
        If gobjFileStatus.Modified AndAlso gobjFileStatus.ConfigIsDownloaded Then
            gobjFileStatus.SetModifyAfterDwlFlag(True, vbNullString, vbNullString)
        End If
        ' The upload-modify flag is cleared on every call, whichever value was passed.
        gobjFileStatus.SetUploadModifyFlag(False)

    End Sub

End Class
