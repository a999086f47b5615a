' Opens a user-chosen project file by copying it into the working database Trab.mdb under
' gstrAppPathDB and reopening gdbTrab on that copy. It then records the file in a four-entry
' recent-files menu. Sub_OpenFileByUser drives the sequence: reset the window, validate the file,
' replace the working copy, stamp it, update history, then react to the stored equipment ID.
' Sub_AddFileHistory reorders the shared arrays gstrFileHistoryPath and gstrFileHistoryName and
' redraws the four history menu items from them. Option Compare Text makes the plain = and <>
' string comparisons here case-insensitive.
Option Compare Text
Imports VB = Microsoft.VisualBasic

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' pstrPathFile is expected to be a full path with backslash separators. On any exception the
    ''' working database is rebuilt from Branco.mdb, so gdbTrab is reopened on either the chosen
    ''' file's copy or a blank one.
    ''' </summary>
    Public Sub Sub_OpenFileByUser(ByVal pstrPathFile As String)

        Dim rsInfo As DAO.Recordset
        Dim strNomeBase As String
        Dim strLocais(), strArqLocal, strArqNew As String
        Dim strRotinaFileBaseTemp As String
        Dim intI As Integer
        Dim aintFlagExit As Integer, aintFlagDev As String
        Dim objForm As Form
        Dim strPath, strPathNoFile, strShortNome, strName As String
        Dim intPosInPath As Short, strHoraModif As String

        Dim strTituloFile, strArquivoAberto, strDateHora As String
        ' Starts True because gdbTrab is still open until the Close below. The Catch block reads
        ' it to avoid closing an already closed database.
        Dim blnTrabAberto As Boolean = True

        Try

            strArquivoAberto = pstrPathFile

            Application.UseWaitCursor = True

            Sub_EnableMenusStart(False)
            Sub_IndicarMudanca(False)
            Me.Text = "Garravel"
            stBarTitle.Text = Nothing
            stBarLblEquip.Text = Nothing
            stBarLblOnOff.Text = Nothing

            ' Child windows are closed before the working database they may be showing is closed
            ' and replaced.
            For Each objForm In Me.MdiChildren
                objForm.Close()
            Next

            strArqLocal = strArquivoAberto

            strNomeBase = gstrAppPathDB & "Trab.mdb"

            ' Dir returns the file name only if Trab.mdb exists, otherwise an empty string. The
            ' result is tested before the Kill further down.
            strRotinaFileBaseTemp = Dir(gstrAppPathDB & "Trab.mdb", FileAttribute.Normal)

            ' For "C:\Proj\a.wbs" the parts are {"C:", "Proj", "a.wbs"}. The upper bound 2 selects
            ' "a.wbs", and the loop below rebuilds "C:\Proj\" from the earlier parts.
            strLocais = strArquivoAberto.Split("\")

            intPosInPath = strLocais.GetUpperBound(0)
            strShortNome = strLocais(intPosInPath)

            stBarTitle.Text = strShortNome

            strPathNoFile = ""

            For intI = 0 To strLocais.GetUpperBound(0) - 1
                strPathNoFile = strPathNoFile & strLocais(intI) & "\"
            Next

            ' Only the text before the first dot is kept, so "my.cfg.wbs" gives "my".
            strLocais = strShortNome.Split(".")

            '   O nome apenas, sem extensão
            strName = strLocais(0)

            ' If the check fails, only the wait cursor is restored. The window stays reset and
            ' gdbTrab has not been closed yet.
            If Not FunBln_CorrigeArquivoAberto(strArquivoAberto) Then
                Application.UseWaitCursor = False
                Exit Sub
            End If
            ' Records the user's file path, not the path of the Trab.mdb working copy.
            gobjFileStatus.FilePath = strArqLocal

            ' The Catch block relies on blnTrabAberto being False from here until the reopen below
            ' succeeds.
            gdbTrab.Close()
            blnTrabAberto = False

            '   Copia e reabre a base temporária
            '   Se ela já existir, mata (deleta)
            If StrComp(strRotinaFileBaseTemp, "Trab.mdb", vbTextCompare) = 0 Then
                Kill(gstrAppPathDB & "Trab.mdb")
            End If
            ' DAO CompactDatabase writes a compacted copy and fails if the destination already
            ' exists, which is why any old Trab.mdb is deleted first. The user's file itself is
            ' only read.
            DAODBEngine_definst.CompactDatabase(strArqLocal, strNomeBase, , , )

            strNomeBase = gstrAppPathDB & "Trab.mdb"
            gdbTrab = DAODBEngine_definst.OpenDatabase(strNomeBase)
            blnTrabAberto = True

            gintFlagControl = giFlagConfigParam.Idle

            '   Inclui nova linha na tabela de Information
            Dim strLastSavedDT As String = ""
            Dim strLastSavedTo As String = ""
            ' Both strings start empty. After the call, only the first one is stored, in
            ' gstrArquivoConfigAtual.
            Call Sub_GetFileTagAndDateTime(strLastSavedDT, strLastSavedTo)

            gstrArquivoConfigAtual = strLastSavedDT

            ' The new Information row, with application version and current time, is written into
            ' the working copy, not into the file the user picked.
            rsInfo = gdbTrab.OpenRecordset("Information", DAO.RecordsetTypeEnum.dbOpenDynaset)
            rsInfo.AddNew()

            rsInfo.Fields("VersionMajor").Value = My.Application.Info.Version.Major
            rsInfo.Fields("VersionMinor").Value = My.Application.Info.Version.Minor
            rsInfo.Fields("VersionBuild").Value = My.Application.Info.Version.Build
            rsInfo.Fields("Revision").Value = My.Application.Info.Version.Revision
            rsInfo.Fields("Data").Value = Date.Now
            rsInfo.Update()

            rsInfo.Close()

            ' The untitled template under gstrAppPath is kept out of the history. With Option
            ' Compare Text, differences in letter case alone do not count here.
            If strArquivoAberto <> gstrAppPath & gcstDNUntitled & ".wbs" Then
                '   Adiciona novo arquivo ao mnuHistoryFilePath do "File.Open"
                Call Sub_AddFileHistory(strPathNoFile, strShortNome)
            End If

            '   Buscar equipamento
            Dim intEquiID As Integer
            Dim strEquiNome As String
            intEquiID = 0
            strEquiNome = ""
            ' intEquiID starts at 0. If the call leaves it at 0, or at any ID not listed below, no
            ' Case matches and nothing is shown.
            Call Sub_GetIDandNomeEqui(intEquiID, strEquiNome)

            Application.UseWaitCursor = False

            ' Every listed ID except 3 shows frmSelecEquip; ID 3 intentionally does nothing.
            Select Case intEquiID
                Case 1, 5, 6
                    '   SNK300 ou SNK310 ou SNK320
                    frmSelecEquip.Show()
                Case 2, 26
                    '   DISCADO ou MODEM HAYES
                    frmSelecEquip.Show()
                Case 3
                    '   TRANSCEIVER
                Case 4
                    '   SDS200
                    frmSelecEquip.Show()
                Case 10
                    '   GRS4e
                    frmSelecEquip.Show()
                Case 11
                    '   IRD 43
                    frmSelecEquip.Show()
                Case 12, 13, 14, 15
                    '   GRS
                    frmSelecEquip.Show()
                Case 19, 34
                    '   SDU02 ou SDU04
                    frmSelecEquip.Show()
                Case 21
                    '   DXR75
                    frmSelecEquip.Show()
                Case 22, 40
                    '   DXR100 ou DXR100-2A
                    frmSelecEquip.Show()
                Case 24, 25
                    '   01M2
                    frmSelecEquip.Show()

                Case 27
                    '   SRS14
                    frmSelecEquip.Show()

                Case 30
                    '   LDU8A
                    frmSelecEquip.Show()

                Case 31
                    '   IRD-4UP
                    frmSelecEquip.Show()

                Case 36, 37, 38, 39, 41, 42
                    '   3xFMP
                    '   1xTAP2
                    '   2xTAP2
                    '   DTL
                    '   DTD
                    '   DCT
                    frmSelecEquip.Show()

            End Select

            Call sub_AjustaMenuToolBar(mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
            Call sub_AjustaMenuToolBar(mnuFileSaveAs, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

            gobjFileStatus.FileOpened = True
            gobjFileStatus.FileSaved = True

            ' Modified is only read here, not set. The status text index is offset by gintLanguage
            ' like the other GetStrings calls.
            If gobjFileStatus.Modified Then
                stBarLblStatusFileModify.Text = GetStrings(191 + gintLanguage)
            Else
                stBarLblStatusFileModify.Text = ""
            End If


        Catch ex As Exception
            MsgBox(GetStrings(190 + gintLanguage), MsgBoxStyle.Information)
            ' Inside a Catch, the VB Err object holds the caught exception, so Err.Description is
            ' its message.
            Call Mod_SubRegistraLogError(Err.Description)

            Call Sub_EnableMenusStart(False)
            Call Sub_IndicarMudanca(False)
            Me.Text = "Garravel"
            stBarTitle.Text = Nothing
            stBarLblEquip.Text = Nothing
            stBarLblOnOff.Text = Nothing

            For Each objForm In Me.MdiChildren
                objForm.Close()
            Next

            strRotinaFileBaseTemp = ""

            If blnTrabAberto Then gdbTrab.Close()

            strRotinaFileBaseTemp = Dir(gstrAppPathDB & "Trab.mdb", FileAttribute.Normal)

            '   Mata (deleta) a base temporária.
            If StrComp(strRotinaFileBaseTemp, "Trab.mdb", vbTextCompare) = 0 Then
                Kill(gstrAppPathDB & "Trab.mdb")
            End If

            '   Copia e reabre a base temporária
            aintFlagDev = 3
            ' Rebuilds the working database as a compacted copy of Branco.mdb so gdbTrab is usable
            ' again. An exception from this recovery is not caught and leaves the sub.
            strArqLocal = gstrAppPathDB & "Branco.mdb"
            strArqNew = gstrAppPathDB & "Trab.mdb"
            DAODBEngine_definst.CompactDatabase(strArqLocal, strArqNew, , , )
            gdbTrab = DAODBEngine_definst.OpenDatabase(strArqNew)
            Application.UseWaitCursor = False
            Exit Sub
        End Try

    End Sub

#Region "Add path files to File.History of menu File.Open"
    ''' <summary>
    ''' Keeps a most-recent-first list of four entries, indexes 0 to 3, and redraws the four menu
    ''' items from it.
    ''' </summary>
    Private Sub Sub_AddFileHistory(ByVal pstrFilePath As String, ByVal pstrFileName As String)
        Dim strTextoInsert As String
        Dim strTextoDelete As String
        Dim strTextoUpdate As String
        Dim strTextoSearch As String

        ' Any error jumps to the label at the end and leaves the sub silently, possibly with the
        ' arrays or menu items only partly updated.
        On Error GoTo Sai_Trata_Erro

        Dim blnFindedPath As Boolean
        Dim intI As Integer
        Dim intJ As Integer
        Dim intPosHistoryPath As Integer
        Dim strPathAux As String
        Dim strNameAux As String


        blnFindedPath = False
        For intI = 0 To 3
            ' Path and name are compared joined and upper-cased, so the same file typed in
            ' different case counts as one entry.
            If UCase(pstrFilePath & pstrFileName) = UCase(gstrFileHistoryPath(intI) & gstrFileHistoryName(intI)) Then
                blnFindedPath = True
                Exit For
            End If
        Next intI

        If blnFindedPath Then
            '   Caso ja' exista, remove da lista e coloca no inicio
            strTextoDelete = 240
            ' Entries above the match shift down one slot and the match moves to slot 0. With
            ' [A,B,C,D], reopening C gives [C,A,B,D]. A match already in slot 0 changes nothing.
            intPosHistoryPath = intI
            If intI > 0 Then
                strPathAux = gstrFileHistoryPath(intI)
                strNameAux = gstrFileHistoryName(intI)
                For intJ = intI To 1 Step -1
                    gstrFileHistoryPath(intJ) = gstrFileHistoryPath(intJ - 1)
                    gstrFileHistoryName(intJ) = gstrFileHistoryName(intJ - 1)
                Next intJ
                gstrFileHistoryPath(0) = strPathAux
                gstrFileHistoryName(0) = strNameAux
            End If
        Else
            '   Caso nao exista, coloca no inicio
            strTextoDelete = 260
            ' New file: every entry shifts down one, slot 3 is dropped and the file goes into slot
            ' 0. With [A,B,C,D], opening E gives [E,A,B,C].
            For intJ = 3 To 1 Step -1
                gstrFileHistoryPath(intJ) = gstrFileHistoryPath(intJ - 1)
                gstrFileHistoryName(intJ) = gstrFileHistoryName(intJ - 1)
            Next intJ
            gstrFileHistoryPath(0) = pstrFilePath
            gstrFileHistoryName(0) = pstrFileName
        End If

        For intI = 0 To 3
            Select Case intI
                Case 0
                    With mnuHistoryFilePath0
                        ' Strings over 23 characters become the first 3 path characters, "...",
                        ' and the last 20 characters, 26 in all. "C:\Projects\Site\config01.wbs"
                        ' (29 characters) becomes "C:\...ts\Site\config01.wbs".
                        If Len(gstrFileHistoryPath(intI) & gstrFileHistoryName(intI)) <= 23 Then
                            .Text = gstrFileHistoryPath(intI) & gstrFileHistoryName(intI)
                        Else
                            ' o arquivo é maior do que 23 caracteres, então troca os caracteres do meio do arquivo por "..."
                            .Text = VB.Left(gstrFileHistoryPath(intI), 3) & _
                                    "..." & _
                                    VB.Right(gstrFileHistoryPath(intI) & gstrFileHistoryName(intI), 20)
                        End If

                        ' The number prefix is added after shortening, so it is not counted in the
                        ' 23-character limit. The tooltip always holds the full, unshortened path.
                        If Len(.Text) > 0 Then
                            .Visible = True
                            .Text = CStr(intI + 1) & ". " & .Text
                            .ToolTipText = gstrFileHistoryPath(intI) & gstrFileHistoryName(intI)
                            SepHistoryFilePath3.Visible = True
                        Else
                            .Visible = False
                            .Text = ""
                            ' Only an empty slot 0 hides the separator. Slots 1 to 3 can show it
                            ' but never hide it, and after this sub slot 0 is always filled.
                            SepHistoryFilePath3.Visible = False
                            .ToolTipText = ""
                        End If

                    End With
                Case 1
                    With mnuHistoryFilePath1
                        If Len(gstrFileHistoryPath(intI) & gstrFileHistoryName(intI)) <= 23 Then
                            .Text = gstrFileHistoryPath(intI) & gstrFileHistoryName(intI)
                        Else
                            ' o arquivo é maior do que 23 caracteres, então troca os caracteres do meio do arquivo por "..."
                            .Text = VB.Left(gstrFileHistoryPath(intI), 3) & _
                                    "..." & _
                                    VB.Right(gstrFileHistoryPath(intI) & gstrFileHistoryName(intI), 20)
                        End If
                        If Len(.Text) > 0 Then
                            .Visible = True
                            .ToolTipText = gstrFileHistoryPath(intI) & gstrFileHistoryName(intI)
                            .Text = CStr(intI + 1) & ". " & .Text
                            SepHistoryFilePath3.Visible = True
                        Else
                            .Visible = False
                            .Text = ""
                            .ToolTipText = ""
                        End If

                    End With
                Case 2
                    With mnuHistoryFilePath2
                        If Len(gstrFileHistoryPath(intI) & gstrFileHistoryName(intI)) <= 23 Then
                            .Text = gstrFileHistoryPath(intI) & gstrFileHistoryName(intI)
                        Else
                            ' o arquivo é maior do que 23 caracteres, então troca os caracteres do meio do arquivo por "..."
                            .Text = VB.Left(gstrFileHistoryPath(intI), 3) & _
                                    "..." & _
                                    VB.Right(gstrFileHistoryPath(intI) & gstrFileHistoryName(intI), 20)
                        End If
                        If Len(.Text) > 0 Then
                            .Visible = True
                            .Text = CStr(intI + 1) & ". " & .Text
                            .ToolTipText = gstrFileHistoryPath(intI) & gstrFileHistoryName(intI)
                            SepHistoryFilePath3.Visible = True
                        Else
                            .Visible = False
                            .Text = ""
                            .ToolTipText = ""
                        End If

                    End With
                Case 3
                    With mnuHistoryFilePath3
                        If Len(gstrFileHistoryPath(intI) & gstrFileHistoryName(intI)) <= 23 Then
                            .Text = gstrFileHistoryPath(intI) & gstrFileHistoryName(intI)
                        Else
                            ' o arquivo é maior do que 23 caracteres, então troca os caracteres do meio do arquivo por "..."
                            .Text = VB.Left(gstrFileHistoryPath(intI), 3) & _
                                    "..." & _
                                    VB.Right(gstrFileHistoryPath(intI) & gstrFileHistoryName(intI), 20)
                        End If
                        If Len(.Text) > 0 Then
                            .Visible = True
                            .Text = CStr(intI + 1) & ". " & .Text
                            .ToolTipText = gstrFileHistoryPath(intI) & gstrFileHistoryName(intI)
                            SepHistoryFilePath3.Visible = True
                        Else
                            .Visible = False
                            .Text = ""
                            .ToolTipText = ""
                        End If

                    End With
            End Select
        Next intI
        Exit Sub

' Reached only through On Error. No message or log is produced.
Sai_Trata_Erro:
    End Sub

#End Region 'Add path files to File.History of menu File.Open
End Class
