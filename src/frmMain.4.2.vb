' Reads the application's INI file into global settings and rebuilds the four-entry recent-file
' menu, then drives form start-up around that data. Sub_INISetup parses "key=value" lines into
' globals and menu labels, then compacts the history slots so that entries whose files still exist
' move to the front and get numbered labels. frmMain_Load sizes the history arrays, sets defaults
' and calls Sub_INISetup; the arrays and the default port must be in place before that call. It
' then prepares a private per-instance database folder, opens the constants database from it and
' sets up the status bar, toolbar and any file passed on the command line.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Globalization
Imports VB = Microsoft.VisualBasic

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Sub Sub_INISetup()

        Dim intINI_File As Short
        Dim strLineBuffer As String
        Dim intI As Short
        Dim intRead As Short
        Dim varIniData As Object

        strLineBuffer = ""

        Try

            ' When Dir does not return the expected file name, for example an empty string because
            ' the file is absent, StrComp in text mode is nonzero and Sub_INISave(True) runs
            ' before the file is opened below.
            If VB.StrComp(Dir(gstrAppPath & gcstINIAppName & ".INI"), gcstINIAppName & ".INI", 1) Then
                Sub_INISave(True)
            End If

            ' FreeFile supplies an unused file number, which both the normal path and the Catch
            ' block close.
            intINI_File = FreeFile()
            FileOpen(intINI_File, gstrAppPath & gcstINIAppName & ".INI", OpenMode.Input)

            Do Until EOF(intINI_File)  ' Loop until the end of the file.

                strLineBuffer = LineInput(intINI_File) ' Read a line at a time into a variable
                ' Only the first "=" splits key from value, so values may contain "=". A line with
                ' no "=" gives 0 and is skipped. Keys are trimmed, and Option Compare Text makes
                ' the Select Case matches case-insensitive.
                intI = InStr(1, strLineBuffer, "=", 1)

                If intI Then

                    Select Case Trim(VB.Left(strLineBuffer, intI - 1))
                        Case "Connection Type"

                            ' Val yields 0 for non-numeric text. Only values strictly between 0
                            ' and 3 are kept, so "Connection Type=5" or "abc" falls back to 1.
                            varIniData = Val(Trim(Mid(strLineBuffer, intI + 1)))
                            If (varIniData > 0 And varIniData < 3) Then
                                gbytTipoConexao = varIniData
                            Else
                                'Default value
                                gbytTipoConexao = 1
                            End If

                        Case "Port"

                            varIniData = Val(Trim(Mid(strLineBuffer, intI + 1)))
                            ' An out-of-range port is ignored rather than defaulted, so the value
                            ' set in frmMain_Load before this sub runs remains.
                            If (varIniData > 0 And varIniData < 4) Then
                                gstrNumPortaCom = varIniData
                            End If

                        Case "Time Out User"
                            varIniData = Val(Trim(Mid(strLineBuffer, intI + 1)))
                            glngTimeOutUser = varIniData

                            ' Zero, which is also what non-numeric text gives through Val, is
                            ' replaced by 3000.
                            If (glngTimeOutUser = 0) Then
                                glngTimeOutUser = 3000 'Default Value
                            End If

                        Case "Times of Retry"

                            varIniData = Val(Trim(Mid(strLineBuffer, intI + 1)))
                            ' As with the timeout, 0 or unparsable text becomes the default of 3.
                            gbytNumRetrans = varIniData

                            If (gbytNumRetrans = 0) Then
                                gbytNumRetrans = 3 'Default
                            End If

                        Case "ADLog.mdb File Path"

                            varIniData = Trim(Mid(strLineBuffer, intI + 1))
                            strADLogDBPath = varIniData

                        Case "EN IP"
                            ' An empty value leaves the IP unchanged. Any non-empty IP also fixes
                            ' the Ethernet port at 502.
                            If Len(Trim(Mid(strLineBuffer, intI + 1))) Then
                                gstrENIP = Mid(strLineBuffer, intI + 1)
                                gstrENIP = Trim(gstrENIP)
                                gintENPort = 502
                            End If

                        Case "RTS CTS TimeOut"
                            glngRTSCTSTimerOut = Trim(Mid(strLineBuffer, intI + 1))

                        Case "Monitor Period"
                            ' CDbl throws on non-numeric text, which jumps to the Catch block and
                            ' ends parsing. A value outside 0.01–10 is ignored and the previous
                            ' period is kept.
                            If ((CDbl(Trim(Mid(strLineBuffer, intI + 1))) >= 0.01) And (CDbl(Trim(Mid(strLineBuffer, intI + 1))) <= 10)) Then
                                gsngMonitorPeriod = CDbl(Trim(Mid(strLineBuffer, intI + 1)))
                            End If

                            'Check Bounds
                            If gsngMonitorPeriod < 0.1 Then
                                gsngMonitorPeriod = 0.1
                            ElseIf gsngMonitorPeriod > 5 Then
                                gsngMonitorPeriod = 5
                            End If

                            With tmrOnLineComm
                                ' Seconds are turned into milliseconds, e.g. 0.5 gives an interval
                                ' of 500. The timer is left stopped here.
                                .Interval = (gsngMonitorPeriod * 1000) 'Convert to miliseconds
                                .Enabled = False
                            End With

                            'File history 0
                        Case "File History Path 0"

                            ' Each history path is stored on its own. The menu label is built only
                            ' when the matching Name line arrives, so a Path line must come before
                            ' its Name line to affect the label.
                            If Len(Trim(Mid(strLineBuffer, intI + 1))) Then
                                gstrFileHistoryPath(0) = Trim(Mid(strLineBuffer, intI + 1))
                            End If

                        Case "File History Name 0"

                            If Len(Trim(Mid(strLineBuffer, intI + 1))) Then

                                gstrFileHistoryName(0) = Trim(Mid(strLineBuffer, intI + 1))

                                ' The label uses the full text when path plus name is at most 23
                                ' characters. Otherwise it is the first 3 path characters, "..."
                                ' and the last 20 characters, e.g.
                                ' "C:\Data\Projects\machine01.cfg" (30 chars) gives
                                ' "C:\...ojects\machine01.cfg".
                                If ((Len(gstrFileHistoryPath(0)) <> 0) And (Len(gstrFileHistoryName(0)) <> 0)) Then 'Atualiza menu

                                    If (Len((gstrFileHistoryPath(0) & gstrFileHistoryName(0))) <= 23) Then
                                        Me.mnuHistoryFilePath0.Text = gstrFileHistoryPath(0) & gstrFileHistoryName(0)
                                    Else
                                        Me.mnuHistoryFilePath0.Text = VB.Left(gstrFileHistoryPath(0), 3) & "..." & VB.Right(gstrFileHistoryPath(0) & gstrFileHistoryName(0), 20)
                                    End If

                                    Me.mnuHistoryFilePath0.Visible = True

                                End If

                            End If

                            'File history 1
                        Case "File History Path 1"

                            If Len(Trim(Mid(strLineBuffer, intI + 1))) Then
                                gstrFileHistoryPath(1) = Trim(Mid(strLineBuffer, intI + 1))
                            End If

                        Case "File History Name 1"

                            If Len(Trim(Mid(strLineBuffer, intI + 1))) Then

                                gstrFileHistoryName(1) = Trim(Mid(strLineBuffer, intI + 1))

                                If ((Len(gstrFileHistoryPath(1)) <> 0) And (Len(gstrFileHistoryName(1)) <> 0)) Then

                                    If (Len((gstrFileHistoryPath(1) & gstrFileHistoryName(1))) <= 23) Then
                                        Me.mnuHistoryFilePath1.Text = gstrFileHistoryPath(1) & gstrFileHistoryName(1)
                                    Else
                                        Me.mnuHistoryFilePath1.Text = VB.Left(gstrFileHistoryPath(1), 3) & "..." & VB.Right(gstrFileHistoryPath(1) & gstrFileHistoryName(1), 20)
                                    End If

                                    Me.mnuHistoryFilePath1.Visible = True

                                End If

                            End If

                            'File history 2
                        Case "File History Path 2"

                            If Len(Trim(Mid(strLineBuffer, intI + 1))) Then
                                gstrFileHistoryPath(2) = Trim(Mid(strLineBuffer, intI + 1))
                            End If

                        Case "File History Name 2"

                            If Len(Trim(Mid(strLineBuffer, intI + 1))) Then

                                gstrFileHistoryName(2) = Trim(Mid(strLineBuffer, intI + 1))

                                If ((Len(gstrFileHistoryPath(2)) <> 0) And (Len(gstrFileHistoryName(2)) <> 0)) Then

                                    If (Len((gstrFileHistoryPath(2) & gstrFileHistoryName(2))) <= 23) Then
                                        Me.mnuHistoryFilePath2.Text = gstrFileHistoryPath(2) & gstrFileHistoryName(2)
                                    Else
                                        Me.mnuHistoryFilePath2.Text = VB.Left(gstrFileHistoryPath(2), 3) & "..." & VB.Right(gstrFileHistoryPath(2) & gstrFileHistoryName(2), 20)
                                    End If

                                    Me.mnuHistoryFilePath2.Visible = True

                                End If

                            End If

                            'File history 3
                        Case "File History Path 3"

                            If Len(Trim(Mid(strLineBuffer, intI + 1))) Then
                                gstrFileHistoryPath(3) = Trim(Mid(strLineBuffer, intI + 1))
                            End If

                        Case "File History Name 3"

                            If Len(Trim(Mid(strLineBuffer, intI + 1))) Then

                                gstrFileHistoryName(3) = Trim(Mid(strLineBuffer, intI + 1))

                                If ((Len(gstrFileHistoryPath(3)) <> 0) And (Len(gstrFileHistoryName(3)) <> 0)) Then

                                    If (Len((gstrFileHistoryPath(3) & gstrFileHistoryName(3))) <= 23) Then
                                        Me.mnuHistoryFilePath3.Text = gstrFileHistoryPath(3) & gstrFileHistoryName(3)
                                    Else
                                        Me.mnuHistoryFilePath3.Text = VB.Left(gstrFileHistoryPath(3), 3) & "..." & VB.Right(gstrFileHistoryPath(3) & gstrFileHistoryName(3), 20)
                                    End If

                                    Me.mnuHistoryFilePath3.Visible = True

                                End If

                            End If

                    End Select

                End If

            Loop

            Dim j As Integer
            Dim blnDefineOrdenação As Boolean

            ' Second pass over slots 0–3. A slot whose combined path exists on disk gets its
            ' number prefixed ("1. "), a tooltip with the full path, and the shared separator
            ' shown. Any other slot is hidden and cleared.
            For intRead = 0 To 3 'Resets file history menu

                'Mostra os menus de historico disponíveis
                If ((Len(gstrFileHistoryPath(intRead) & gstrFileHistoryName(intRead)) > 0) And (Dir(gstrFileHistoryPath(intRead) & gstrFileHistoryName(intRead)) <> "")) Then
                    'Mostram o menu em ordem
                    Select Case intRead
                        Case 0
                            Me.mnuHistoryFilePath0.Text = (intRead + 1) & ". " & Me.mnuHistoryFilePath0.Text
                            Me.mnuHistoryFilePath0.ToolTipText = (gstrFileHistoryPath(intRead) & gstrFileHistoryName(intRead))
                            Me.mnuHistoryFilePath0.Visible = True
                            Me.SepHistoryFilePath3.Visible = True
                        Case 1
                            Me.mnuHistoryFilePath1.Text = (intRead + 1) & ". " & Me.mnuHistoryFilePath1.Text
                            Me.mnuHistoryFilePath1.ToolTipText = (gstrFileHistoryPath(intRead) & gstrFileHistoryName(intRead))
                            Me.mnuHistoryFilePath1.Visible = True
                            Me.SepHistoryFilePath3.Visible = True
                        Case 2
                            Me.mnuHistoryFilePath2.Text = (intRead + 1) & ". " & Me.mnuHistoryFilePath2.Text
                            Me.mnuHistoryFilePath2.ToolTipText = (gstrFileHistoryPath(intRead) & gstrFileHistoryName(intRead))
                            Me.mnuHistoryFilePath2.Visible = True
                            Me.SepHistoryFilePath3.Visible = True
                        Case 3
                            Me.mnuHistoryFilePath3.Text = (intRead + 1) & ". " & Me.mnuHistoryFilePath3.Text
                            Me.mnuHistoryFilePath3.ToolTipText = (gstrFileHistoryPath(intRead) & gstrFileHistoryName(intRead))
                            Me.mnuHistoryFilePath3.Visible = True
                            Me.SepHistoryFilePath3.Visible = True
                    End Select

                Else

                    Select Case intRead
                        Case 0
                            Me.mnuHistoryFilePath0.Visible = False
                            Me.mnuHistoryFilePath0.ToolTipText = ""
                            Me.mnuHistoryFilePath0.Text = ""
                        Case 1
                            Me.mnuHistoryFilePath1.Visible = False
                            Me.mnuHistoryFilePath1.ToolTipText = ""
                            Me.mnuHistoryFilePath1.Text = ""
                        Case 2
                            Me.mnuHistoryFilePath2.Visible = False
                            Me.mnuHistoryFilePath2.ToolTipText = ""
                            Me.mnuHistoryFilePath2.Text = ""
                        Case 3
                            Me.mnuHistoryFilePath3.Visible = False
                            Me.mnuHistoryFilePath3.ToolTipText = ""
                            Me.mnuHistoryFilePath3.Text = ""
                    End Select

                    'Ajusta itens do menu para organizar ordem de apresentação
                    If intRead < 3 Then

                        blnDefineOrdenação = False
                        ' This scans from the current slot through slot 2. One non-empty entry
                        ' stops the scan with False, which means a shift is needed. If all of them
                        ' are empty, nothing is moved.
                        For j = intRead To 2 'Verifica se próximos itens da lista estão vazios, ou seja, não há necessidade de ordenação
                            If Len(gstrFileHistoryPath(j) & gstrFileHistoryName(j)) = 0 Then
                                blnDefineOrdenação = True
                            Else
                                blnDefineOrdenação = False
                                Exit For
                            End If
                        Next j

                        If (blnDefineOrdenação = False) Then

                            ' Each later entry moves down one slot, and the slot it came from is
                            ' cleared. The label is rebuilt unnumbered using the same 23-character
                            ' rule, because numbering happens only when the slot is revisited.
                            For j = intRead To 2
                                gstrFileHistoryPath(j) = gstrFileHistoryPath(j + 1)
                                gstrFileHistoryName(j) = gstrFileHistoryName(j + 1)

                                gstrFileHistoryPath(j + 1) = Nothing
                                gstrFileHistoryName(j + 1) = Nothing

                                If (Len((gstrFileHistoryPath(j) & gstrFileHistoryName(j))) <= 23) Then
                                    Select Case j
                                        Case 0
                                            mnuHistoryFilePath0.Text = (gstrFileHistoryPath(j) & gstrFileHistoryName(j))
                                        Case 1
                                            mnuHistoryFilePath1.Text = (gstrFileHistoryPath(j) & gstrFileHistoryName(j))
                                        Case 2
                                            mnuHistoryFilePath2.Text = (gstrFileHistoryPath(j) & gstrFileHistoryName(j))
                                        Case 3
                                            mnuHistoryFilePath3.Text = (gstrFileHistoryPath(j) & gstrFileHistoryName(j))
                                    End Select
                                Else
                                    Select Case j
                                        Case 0
                                            mnuHistoryFilePath0.Text = VB.Left(gstrFileHistoryPath(j), 3) & "..." & VB.Right(gstrFileHistoryPath(j) & gstrFileHistoryName(j), 20)
                                        Case 1
                                            mnuHistoryFilePath1.Text = VB.Left(gstrFileHistoryPath(j), 3) & "..." & VB.Right(gstrFileHistoryPath(j) & gstrFileHistoryName(j), 20)
                                        Case 2
                                            mnuHistoryFilePath2.Text = VB.Left(gstrFileHistoryPath(j), 3) & "..." & VB.Right(gstrFileHistoryPath(j) & gstrFileHistoryName(j), 20)
                                        Case 3
                                            mnuHistoryFilePath3.Text = VB.Left(gstrFileHistoryPath(j), 3) & "..." & VB.Right(gstrFileHistoryPath(j) & gstrFileHistoryName(j), 20)
                                    End Select
                                End If

                            Next j

                            ' Stepping intRead back makes the For loop re-examine the same index,
                            ' which now holds the moved-up entry. For example, if slot 0's file is
                            ' missing and slot 1's exists, slot 1 moves to 0 and is then shown as
                            ' "1. …".
                            If intRead < 3 Then
                                intRead = intRead - 1
                            End If

                        End If

                    End If

                End If

            Next intRead

            'Close cfg file.
            FileClose(intINI_File)

        Catch ex As Exception

            ' Any failure during parsing, such as a CDbl conversion, closes the file and calls
            ' Sub_INISave(True). Settings already read before the failure keep their values.
            FileClose(intINI_File)

            Sub_INISave(True)

        End Try

    End Sub

    ''' <summary>
    ''' Prepares globals, configuration, language text, a private database folder and the initial UI
    ''' state. Any exception, including the ones thrown deliberately here, ends in a critical
    ''' message box and End.
    ''' </summary>
    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Try
            Dim objCultureInfo As CultureInfo = CultureInfo.CreateSpecificCulture(CultureInfo.CurrentUICulture.Name)

            ' The trailing backslash lets later code append file and folder names directly.
            gstrAppPath = My.Application.Info.DirectoryPath & "\" 'Path of Applications

            Sub_GetLanguage()

            ' ReDim(4) gives indexes 0–4 and clears any previous contents. Sub_INISetup uses slots
            ' 0–3, and its shift step reads index j+1 up to 3, so this must precede that call.
            ReDim gstrFileHistoryName(4) 'File history
            ReDim gstrFileHistoryPath(4)

            ' This default survives only when the INI lacks a valid Port entry, because
            ' Sub_INISetup runs afterwards and may overwrite it.
            gstrNumPortaCom = "1"

            Sub_INISetup() 'INI setup and history menu. Also reads startup parameters.

            Dim blnERRMyerror As Boolean = False
            Dim strERRDescription As String = String.Empty

            ' Errors from the language database come back through the flag and description. A set
            ' flag is turned into an exception so the outer handler closes the application.
            Sub_GetDBLinguagemUsingADO(blnERRMyerror, strERRDescription)

            If blnERRMyerror Then
                Throw New Exception("Exception Error. A aplicação será encerrada!")
            End If

            sub_UpdateLanguageMDI()

            'User Enviroment setup
            Dim blnFilesError As Boolean = False

            Dim i As Short


            ' First pass over DB_Inst_1 to DB_Inst_100 removes leftover instance folders. A folder
            ' whose deletion fails, for example one still in use, stays in place and is skipped by
            ' the next loop.
            For i = 1 To 100

                blnFilesError = My.Computer.FileSystem.DirectoryExists(gstrAppPath & "DB_Inst_" & i)

                If blnFilesError Then
                    'Error, directory already exists. Is it being used?
                    Try
                        My.Computer.FileSystem.DeleteFile(gstrAppPath & "DB_Inst_" & i & "\Constante.mdb")
                        My.Computer.FileSystem.DeleteDirectory(gstrAppPath & "DB_Inst_" & i, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Catch ex As Exception
                        ' Err.Number 53 is Visual Basic's file-not-found code. When Constante.mdb
                        ' is already gone, the folder is still removed. An exception from this
                        ' retry is not caught here and reaches the outer handler.
                        If Err.Number = 53 Then
                            My.Computer.FileSystem.DeleteDirectory(gstrAppPath & "DB_Inst_" & i, FileIO.DeleteDirectoryOption.DeleteAllContents)
                        End If
                    End Try

                End If

            Next

            'Create Separate DBs for Current Session

            For i = 1 To 100

                ' The first free index wins. If DB_Inst_1 could not be removed, this instance
                ' creates DB_Inst_2, copies both databases into it and exits the loop with
                ' blnFilesError False.
                blnFilesError = My.Computer.FileSystem.DirectoryExists(gstrAppPath & "DB_Inst_" & i)

                If blnFilesError = False Then
                    'Criase a pasta instace da instancia e copia o DB do power up
                    My.Computer.FileSystem.CreateDirectory(gstrAppPath & "DB_Inst_" & i)
                    My.Computer.FileSystem.CopyFile(gstrAppPath & "Constante.mdb", gstrAppPath & "DB_Inst_" & i & "\Constante.mdb")
                    My.Computer.FileSystem.CopyFile(gstrAppPath & "Branco.mdb", gstrAppPath & "DB_Inst_" & i & "\Branco.mdb")
                    ' gstrAppPathDB ends in a backslash, and it must be set before sub_CriaDBTrab
                    ' and the OpenDatabase call below, which build paths from it.
                    gstrAppPathDB = gstrAppPath & "DB_Inst_" & i & "\"
                    Exit For

                End If


            Next

            ' The flag is still True only when all 100 folders exist after the loop, so no
            ' instance folder could be created.
            If blnFilesError Then
                Throw New Exception("Não foi possível criar diretório. A aplicação será encerrada!")
            End If

            'Criação do Banco Trabalho Vazio inicial
            sub_CriaDBTrab()

            ' The copy inside the instance folder is opened, not the Constante.mdb beside the
            ' executable.
            gdbConst = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstrAppPathDB & "Constante.mdb")

            gstrParidade = "NONE"        'Padrão das comunicações seriais entre o Power Up e o MicroPC
            gstrBaudRate = "19200"
            gbytID = 1                   'ID Default na comunicação para o caso de PowerUp

            ' The text index is offset by gintLanguage, so the same label number selects the text
            ' for the active language.
            stBarLblStatusIDEquip.Text = GetStrings(68 + gintLanguage) & " " & gbytID

            gblnAjustePadrao = True 'Ajusta automaticamente o canal de comunicação

            sbStatusBar_Panel3.Visible = False

            stBarTitle.Text = vbNullString

            stBarLblEquip.Text = vbNullString
            stBarLblOnOff.Text = "Offline"
            stBarLblStatusFileModify.Text = vbNullString

            'Pega o tipo de conexão inicial
            If (gbytTipoConexao < 2) Then
                stBarLblStatusTypeComm.Text = "SERIAL"
            Else
                stBarLblStatusTypeComm.Text = "ETHERNET"
            End If

            sbarLbl_Rx.Visible = False
            sbarLbl_Tx.Visible = False

            stBarLblStatusBetaVersion.Visible = True

            'Ajuste da TOOLBAR 'Inicio
            Sub_EnableMenusStart(False)

            ' Download, calibration, Save and Save As are passed False, along with the toolbar
            ' buttons for download and save where given, right after Sub_EnableMenusStart(False).
            sub_AjustaMenuToolBar(MnuDownload, Nothing, False, Nothing, _tbToolBar_Download, Nothing, False, Nothing)
            sub_AjustaMenuToolBar(MnuCalibracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
            sub_AjustaMenuToolBar(mnuFileSave, Nothing, False, Nothing, _tbToolBar_Save, Nothing, False, Nothing)
            sub_AjustaMenuToolBar(mnuFileSaveAs, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)

            ' These global references let other code reach the receive/transmit indicators, which
            ' are hidden just above.
            gbarLbl_Rx = sbarLbl_Rx
            gbarLbl_Tx = sbarLbl_Tx

            ' Element 0 is the program path, and element 1, when present, is the first user
            ' argument.
            Dim strArguments As String() = Environment.GetCommandLineArgs()

            Call Mod_General.Mod_SubRegistraLogError("Argumento 1" + strArguments(0))

            If strArguments.Length > 1 Then
                Call Mod_General.Mod_SubRegistraLogError("Argumento 2" + strArguments(1))
            End If

            ' Only a non-empty first argument is treated as a file to open at start-up.
            If strArguments.Length > 1 AndAlso strArguments(1).Length > 0 Then 'Tenta abrir arquivo passado por comando de console
                Sub_OpenFileByUser(strArguments(1))
            End If

        Catch ex As Exception

            ' Err.Description holds the text of whichever exception reached here, including the
            ' deliberately thrown messages. End then terminates the whole application.
            MsgBox("Exceção de programa. Favor entrar em contato com a Fenbenix Technology and Innovation e informar o problema (b). " & vbLf & vbCr & Err.Description, MsgBoxStyle.Critical)
            End

        End Try
    End Sub
End Class
