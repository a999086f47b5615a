' Holds the module-wide state, the startup entry point and the helpers that forms share. The state
' covers the working and other DAO databases, the language offset, per-model integer flags, chart
' and error-message settings, and the device connection records. Text is loaded from the Linguagem
' table into gdtLinguagem by Sub_GetDBLinguagemUsingADO and read back through GetStrings, using an
' index plus gintLanguage, so both that load and Sub_GetLanguage have to run before any translated
' message can be found. sub_CriaDBTrab rebuilds gdbTrab from a blank template, and
' Sub_AtualizaArray and Sub_AskToSaveGraPh then read and clear its tables. Option Compare Text
' makes every string "=" test and string Select Case in this module case-insensitive.
Option Compare Text

Module Mod_General
    Public fMainForm As frmMain
    Public gblnMDI_Loaded As Boolean
    Public gblnGeraArqCaliDM As Boolean = False
    Public gintLanguage As Integer = 0
    Public gblnComesFromUpdWMP As Boolean = False
    Public gintSenhaCalibWUI211 As Integer = 0
    Public gintSenhaCalibWMB101 As Integer = 0
    Public gintSenhaCalibWUC401 As Integer = 0
    Public gintSenhaCalibI200 As Integer = 0
    Public gintSenhaCalibWBT306 As Integer = 0
    Public gintSenhaCalibWUI101 As Integer = 0
    Public gintSenhaCalibWUI301 As Integer = 0
    Public gintSenhaCalibWUC211 As Integer = 0
    Public gintSenhaCalibWCC201 As Integer = 0
    Public gintSenhaCalibWTC211 As Integer = 0
    Public gintENGDP_WCC201 As Integer = 0
    Public gintSenhaCalibWMT305 As Integer = 0
    Public gblnIsUserEscaleTrend As Boolean = False
    Public gblnIsChanged As Boolean = False
    Public DefColorError As Color = Color.OrangeRed
    Public DefColorOK As Color = Color.GreenYellow
    Public gdtLinguagem As New DataTable
    Public gstrCopyTelaControl As String = ""
    ''' <summary>
    ''' Backing field of the gblnCancelTransfData property. It is public too, so writing through
    ''' either name changes the same flag.
    ''' </summary>
    Public _blnCancelTransfData As Boolean = False
    Public ginSelectScreeen As Integer = 0
    ' variável que guarda o IP do computador quando o usuário escolhe uma interface de rede específica, caso ele tenha mais de uma interface de rede no computador
    Public gstrIP_InterfaceSel As String = ""
    ''' <summary>
    ''' A 4 by 1 array of connection records (indexes 0 to 3 in the first dimension, only 0 in the
    ''' second), all starting with default field values.
    ''' </summary>
    Public typDataCurrent(3, 0) As DataCurrent

    ''' <summary>
    ''' Plain wrapper around _blnCancelTransfData with no extra logic, so reading or writing it is
    ''' the same as using the field directly.
    ''' </summary>
    Public Property gblnCancelTransfData() As Boolean
        Get
            ' In VB, assigning to the property's own name inside Get sets the value that Get
            ' returns.
            gblnCancelTransfData = _blnCancelTransfData
        End Get
        Set(ByVal Value As Boolean)
            _blnCancelTransfData = Value
        End Set
    End Property

    ''' <summary>
    ''' Entry point. Both forms are shown before Application.Run starts the message loop, and Run
    ''' makes frmMain the form whose closing ends the application.
    ''' </summary>
    Public Sub Main()
        frmMain.Show()
        frmSplash.Show()
        ' No window messages are pumped until Application.Run, so Refresh forces the splash to
        ' paint at once instead of showing a blank frame.
        frmSplash.Refresh()
        Application.Run(frmMain)
    End Sub

    Public gintFlagControl As Int16

    ''' <summary>
    ''' Values of gintFlagControl: Idle once a configuration file is open (frmSelecEquip then keeps
    ''' its tables); 0 is a new configuration, whose working tables are built anew.
    ''' </summary>
    Public Enum giFlagConfigParam
        Idle = 1
    End Enum
    Public gcstINIDeviceID As String
    Public gcstINIBaudRate As String
    Public gcstINIParity As String

    ''' <summary>
    ''' Fills pByte with the four bytes of the Single in the machine's byte order. On a
    ''' little-endian machine 1.0 gives 00 00 80 3F. Any array passed in is replaced, not filled in
    ''' place.
    ''' </summary>
    Public Function FunBln_Convert_FloatTo4Bytes(ByVal psngValue As Single, _
                                                   ByRef pByte() As Byte) As Boolean
        pByte = BitConverter.GetBytes(psngValue)
    End Function

    ''' <summary>
    ''' Same as the float version for an Int32. On a little-endian machine, 1 gives 01 00 00 00 and
    ''' -1 gives FF FF FF FF.
    ''' </summary>
    Public Function FunBln_Convert_Int32To4Bytes(ByVal pintValue As Integer, _
                                                   ByRef pByte() As Byte) As Boolean
        pByte = BitConverter.GetBytes(pintValue)
    End Function

    ''' <summary>
    ''' Inverse of FunBln_Convert_FloatTo4Bytes. It reads bytes 0 to 3 in machine byte order, so an
    ''' array with fewer than four bytes makes BitConverter throw.
    ''' </summary>
    Public Function FunBln_Convert_4BytesToFloat(ByVal bytes() As Byte, _
                                                 ByRef psngValue As Single) As Boolean

        psngValue = BitConverter.ToSingle(bytes, 0)

    End Function
    ''' <summary>
    ''' Reads bytes 0 to 3 as a signed Int32 and widens the result into the Double out-parameter.
    ''' For example, FF FF FF FF gives -1.0.
    ''' </summary>
    Public Function FunBln_Convert_4BytesToInt32(ByVal bytes() As Byte, _
                                                 ByRef pdblValue As Double) As Boolean

        pdblValue = BitConverter.ToInt32(bytes, 0)

    End Function

    ''' <summary>
    ''' Rebuilds gstrucPropTela from the TelasDef table of gdbTrab, one entry per row, with each
    ''' entry placed at the row's Indice and not at its position in the table.
    ''' </summary>
    Public Sub Sub_AtualizaArray()
        Dim i As Integer
        Dim sstrNome As String
        Dim sstrDesc As String
        Dim bRun As Boolean
        Dim strSql As String

        ' Discards the previous array, so entries from an earlier load cannot survive when the
        ' table now holds fewer rows.
        gstrucPropTela = Nothing

        ' Ascending Indice means each ReDim Preserve grows the array and never cuts off an entry
        ' that was filled earlier.
        strSql = "SELECT * FROM TelasDef Order by Indice ASC ;"
        Dim dyTable As DAO.Recordset = gdbTrab.OpenRecordset(strSql, DAO.RecordsetTypeEnum.dbOpenDynaset)
        If dyTable.EOF = False Then
            Do While dyTable.EOF = False
                sstrNome = CStr(dyTable.Fields("Nome").Value)
                i = CInt(dyTable.Fields("Indice").Value)
                sstrDesc = CStr(dyTable.Fields("Comentario").Value)
                bRun = CBool(dyTable.Fields("Run").Value)

                ' Grows the array to upper bound Indice. If Indice skips numbers, for example 0
                ' then 3, entries 1 and 2 stay at default values (Nothing names, False run). A
                ' repeated Indice overwrites the earlier row.
                ReDim Preserve gstrucPropTela(i)

                ' Every entry points at the same default instance My.Forms.frmScreen, so all
                ' screens share one form object.
                gstrucPropTela(i).frmTela = My.Forms.frmScreen
                gstrucPropTela(i).sstrNomeTela = sstrNome
                gstrucPropTela(i).sstrDescTela = sstrDesc
                gstrucPropTela(i).run = bRun
                dyTable.MoveNext()
            Loop
        End If
        dyTable.Close()

    End Sub

    ''' <summary>
    ''' Sets or clears bit &amp;H200 of gintOnLineStatus, but only while bit &amp;H1 is set. For
    ''' example, status &amp;H1 with pblnActive True becomes &amp;H201, and False turns &amp;H201
    ''' back into &amp;H1. With bit &amp;H1 clear, bit &amp;H200 is left as it is.
    ''' </summary>
    Public Sub Sub_RunAnimation(ByVal pblnActive As Boolean)

        'Verifica se pelo menos uma interface de comunicacao esta on_line
        If (gintOnLineStatus And &H1) = 0 Then
            Exit Sub
        End If

        If pblnActive Then
            gintOnLineStatus = gintOnLineStatus Or &H200
        Else
            gintOnLineStatus = gintOnLineStatus And Not &H200
        End If

    End Sub

    ''' <summary>
    ''' Saves the channel data of frmWUC711AlarmeConfig if that form is open and its channel panel
    ''' is showing. Matching is by form name, case-insensitive under Option Compare Text.
    ''' </summary>
    Public Sub Mod_AtualizaDBCanalWUC711()
        Dim frmForm As Form

        For Each frmForm In My.Application.OpenForms
            Select Case frmForm.Name
                Case "frmWUC711AlarmeConfig"
                    ' The work goes through the default form instance, not through frmForm, using
                    ' the channel in its fintCanal field.
                    With frmWUC711AlarmeConfig
                        If frmWUC711AlarmeConfig.panelConfigCanal.Visible Then
                            Call .FunBlnSalvarBDDadosCanal(.fintCanal)
                        End If
                    End With

            End Select

        Next

    End Sub

    ''' <summary>
    ''' Same as Mod_AtualizaDBCanalWUC711, for frmWUC712AlarmeConfig.
    ''' </summary>
    Public Sub Mod_AtualizaDBCanalWUC712()
        Dim frmForm As Form

        For Each frmForm In My.Application.OpenForms
            Select Case frmForm.Name
                Case "frmWUC712AlarmeConfig"
                    With frmWUC712AlarmeConfig
                        If frmWUC712AlarmeConfig.panelConfigCanal.Visible Then
                            Call .FunBlnSalvarBDDadosCanal(.fintCanal)
                        End If
                    End With

            End Select

        Next

    End Sub

    ''' <summary>
    ''' Saves the WMB101 configuration through the default frmWMB101_ConfigR instance whenever a
    ''' form with that name is open. Unlike the two channel versions, it has no panel-visibility
    ''' condition.
    ''' </summary>
    Public Sub Mod_AtualizaDBCanalWMB101()
        Dim frmForm As Form

        For Each frmForm In My.Application.OpenForms
            Select Case frmForm.Name
                Case "frmWMB101_ConfigR"
                    With frmWMB101_ConfigR
                        Call .FunBlnSalvarConfigDB_WMB101()
                    End With

            End Select

        Next

    End Sub
    Public Sub Sub_GetLanguage()
        Dim lngLanguage As Integer

        ' The key is opened read-only; only a missing key or value (read as 0) opens it for writing,
        ' so the first run writes "1" (Portuguese). The value is stored as a string, and a
        ' non-numeric value makes the implicit conversion raise.
        Using keyLang As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\Fenbenix\Garravel")
            If keyLang IsNot Nothing Then lngLanguage = keyLang.GetValue("linguagem")
        End Using
        If lngLanguage = 0 Then
            Using keyLang As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.CreateSubKey("Software\Fenbenix\Garravel")
                keyLang.SetValue("linguagem", "1")
            End Using
            lngLanguage = 1
        End If

        ' Any number other than 1 or 2 falls back to Portuguese without rewriting the registry.
        Select Case lngLanguage
            Case 1 'Portuguese
                ' The offset is added to every GetStrings index. Portuguese text is read at the
                ' bare ID, and English at ID plus 10000, so message 387 in English is row 10387 of
                ' the Linguagem table.
                gintLanguage = 0
                ' The menu item of the active language gets False as the third argument and the
                ' other language's item gets True. The Case Else branch repeats the Portuguese
                ' settings.
                frmMain.sub_AjustaMenuToolBar(frmMain.mnuLangEnglish, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                frmMain.sub_AjustaMenuToolBar(frmMain.mnuLangPortuguese, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
            Case 2 'English
                gintLanguage = 10000
                frmMain.sub_AjustaMenuToolBar(frmMain.mnuLangEnglish, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                frmMain.sub_AjustaMenuToolBar(frmMain.mnuLangPortuguese, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
            Case Else
                gintLanguage = 0
                frmMain.sub_AjustaMenuToolBar(frmMain.mnuLangEnglish, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
                frmMain.sub_AjustaMenuToolBar(frmMain.mnuLangPortuguese, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
        End Select
    End Sub
    '---------------------------------------------------------------------------------------
    ' Procedure : Sub_GetDBLinguagemUsingADO
    ' Purpose   : Pesquisa por banco de dados com idioma de escolha
    ' Params    : pblnIsError as Boolean - Se houver erro retorna true
    '             <string> pstrErrorMessage - Mensagem de erro
    ' Returns   : false se nao ocorreu erro
    '---------------------------------------------------------------------------------------
    '
    Public Sub Sub_GetDBLinguagemUsingADO(ByRef pblnIsError As Boolean, ByRef pstrErrorMessage As String)

        Dim cnnLinguagem As New OleDb.OleDbConnection
        Dim cmdLinguagem As New OleDb.OleDbCommand
        Dim datLinguagem As New OleDb.OleDbDataAdapter

        ' Emptied first so that a reload does not add a second copy of every row. It is emptied
        ' before the error handler is armed.
        gdtLinguagem.Clear()

        On Error GoTo ErrorHandler

        ' Linguagem.mdb is expected in gstrAppPath, which is joined without a separator, so
        ' gstrAppPath has to end with a backslash.
        cnnLinguagem.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPath & "Linguagem.mdb"
        cmdLinguagem.Connection = cnnLinguagem
        cmdLinguagem.CommandText = "Select * From Linguagem  ORDER BY ID ASC ;"
        datLinguagem.SelectCommand = cmdLinguagem

        ' The adapter opens the closed connection itself and closes it again after filling. Rows
        ' arrive in ascending ID order. GetStrings later looks them up by ID, not by position.
        datLinguagem.Fill(gdtLinguagem)

        cnnLinguagem.Close()
        cmdLinguagem.Dispose()

        ' On success pstrErrorMessage is left untouched, so callers should check pblnIsError
        ' before reading the message.
        pblnIsError = False

        Exit Sub

' Any failure in the block above lands here. The table may then be empty or only partly filled,
' and the caller gets the error text.
ErrorHandler:
        pblnIsError = True
        pstrErrorMessage = Err.Description

        cnnLinguagem.Close()
        cmdLinguagem.Dispose()

    End Sub

    '---------------------------------------------------------------------------------------
    ' Function  : MGE_CheckIsFormOpened
    ' Purpose   : Checks whether the form specified has been opend before
    '-------------------------------------------------------------------------------------
    Public Function MGE_CheckIsFormOpened(ByVal pstrForm As String) As Boolean
        ' Returns True as soon as one open form's Name equals pstrForm, ignoring case. Forms that
        ' were never shown or are already closed are not in OpenForms.
        Dim frmForm As Form
        Dim blnIsOpend As Boolean = False

        For Each frmForm In My.Application.OpenForms
            If String.Compare(frmForm.Name, pstrForm, True) = 0 Then
                blnIsOpend = True
                Exit For
            End If
        Next

        MGE_CheckIsFormOpened = blnIsOpend
    End Function

    ''' <summary>
    ''' Returns the first open form whose Name matches pstrForm, or Nothing when none does. Option
    ''' Compare Text makes the "=" test case-insensitive, like MGE_CheckIsFormOpened.
    ''' </summary>
    Public Function MGE_GetFormOpened(ByVal pstrForm As String) As Form
        Dim frmForm As Form
        Dim frmFormFound As Form = Nothing

        For Each frmForm In My.Application.OpenForms
            If frmForm.Name = pstrForm Then
                frmFormFound = frmForm
                Exit For
            End If
        Next

        MGE_GetFormOpened = frmFormFound
    End Function

    ''' <summary>
    ''' Looks up the text for pintIndex in gdtLinguagem. Callers pass a base message number plus
    ''' gintLanguage, so the same call gives Portuguese or English.
    ''' </summary>
    Public Function GetStrings(ByVal pintIndex As Integer) As String
        Dim strFilter As String
        Dim ListOfDataRow() As DataRow

        On Error GoTo ErrorHandler

        ' Builds a DataTable.Select filter such as "ID = 10387", so the Linguagem table needs a
        ' numeric ID column.
        strFilter = "ID = " & CStr(pintIndex) & ""
        ListOfDataRow = gdtLinguagem.Select(strFilter)

        ' Takes the String column of the first matching row. With no match, indexing the empty
        ' array raises an error and control jumps to ErrorHandler.
        Return CStr(ListOfDataRow(0)("String"))

        Exit Function
' Shows the error text and ends the function without a Return, so the caller gets Nothing instead
' of a message.
ErrorHandler:
        MsgBox("Error: " & Err.Description, MsgBoxStyle.Critical)
    End Function

    ''' <summary>
    ''' Positions and sizes a form against a container form. With both move flags set, it centres
    ''' the form in the container. When pblnScale is True the method does nothing.
    ''' </summary>
    Public Sub MvcsSub_CenterControl(ByRef pctlControl As Form, ByRef pctlContainer As Form, _
                                 ByVal pblnMoveLeft As Boolean, ByVal pblnMoveTop As Boolean, ByVal pblnScale As Boolean, _
                                 Optional ByVal psglWidth As Object = Nothing, _
                                 Optional ByVal psglHeight As Object = Nothing)


        Dim lngLeft As Single, lngTop As Single

        ' A container partly off-screen to the left or top is treated as starting at 0, so the
        ' centred form is not pushed off-screen.
        If pctlContainer.Left < 0 Then lngLeft = 0 Else lngLeft = pctlContainer.Left
        If pctlContainer.Top < 0 Then lngTop = 0 Else lngTop = pctlContainer.Top
        'should we save the original height and width of pctlControl
        'if so, must be oriented as pixels
        If IsNothing(psglWidth) Then psglWidth = pctlControl.Width
        ' With no size given, the form keeps its current size. For example, a container at Left
        ' 100 with Width 800 and a control of Width 200 places the control at Left 100 + (800 -
        ' 200) / 2 = 400.
        If IsNothing(psglHeight) Then psglHeight = pctlControl.Height
        With pctlContainer
            If Not pblnScale Then
                If pblnMoveLeft And pblnMoveTop Then
                    If (pctlContainer.Width > pctlControl.Width And _
                        pctlContainer.Height > pctlControl.Height) Then

                        pctlControl.SetBounds(lngLeft + (pctlContainer.Width - pctlControl.Width) / 2, _
                            lngTop + (pctlContainer.Height - pctlControl.Height) / 2, psglWidth, psglHeight)

                    Else
                        'if the height and/or width of pctlControl is larger than the pctlControl,
                        'the control can be moved to the right or up by itself.
                        pctlControl.SetBounds(lngLeft, pctlContainer.Top, psglWidth, psglHeight)
                        ' Fallback when the control is larger in at least one direction. It first
                        ' snaps to the container's corner, then centres only along the axes where
                        ' the container is larger.
                        If pctlContainer.Width > pctlControl.Width Then
                            pctlControl.SetBounds(lngLeft + (pctlContainer.Width - pctlControl.Width) / 2, _
                              pctlContainer.Top, pctlControl.Width, pctlControl.Height)
                        End If

                        If pctlContainer.Height > pctlControl.Height Then
                            pctlControl.SetBounds(pctlControl.Left, lngTop + (pctlContainer.Height - pctlControl.Height) _
                            / 2, pctlControl.Width, pctlControl.Height)
                        End If

                    End If
                Else
                    If pblnMoveLeft Then
                        If pctlContainer.Width > pctlControl.Width Then
                            ' In the single-axis cases the offset is measured from 0, not from the
                            ' container's Left or Top, and the form is only moved when the
                            ' container is wider or taller.
                            pctlControl.SetBounds((pctlContainer.Width - pctlControl.Width) / 2, pctlControl.Top, _
                            psglWidth, psglHeight)
                        End If

                    ElseIf pblnMoveTop Then
                        If pctlContainer.Height > pctlControl.Height Then
                            pctlControl.SetBounds(pctlControl.Left, (pctlContainer.Height - pctlControl.Height) / 2, _
                            psglWidth, psglHeight)
                        End If
                    Else
                        ' Neither move flag: position is kept and only the size is applied.
                        pctlControl.SetBounds(pctlControl.Left, pctlControl.Top, psglWidth, psglHeight)
                    End If
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' At the end of a session with trended data, offers to save the current device's chart table
    ''' to a .his file, then empties that table. If the table has no rows, nothing is asked and
    ''' nothing is deleted.
    ''' </summary>
    Public Sub Sub_AskToSaveGraPh()
        Dim strSQL As String = ""
        Dim intResponse As Int16 = 0
        Dim dbHistory As DAO.Database = Nothing
        Dim dyTable As DAO.Recordset
        Dim lngFilePos As Integer = 0
        Dim idxFileName As Integer = 0
        Dim intFilePos As Integer = 0
        Dim strDestDB As String = ""
        Dim strSourceDB As String = ""
        Dim strFileOnly As String = ""
        Dim strFileToDel As String = ""
        Dim arrstring() As String
        Dim blnIsProtektPwd As Boolean = False
        Dim objSaveFileDlg As System.Windows.Forms.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Dim strNomeArquivoHistorico As String
        Dim intIdEquipamento As Int32 = 0
        Dim strNomeEquipamento As String = ""
        Dim strTable As String = ""

        ' Fills the device id and name, which choose the chart table and the parent form for the
        ' dialogs.
        Sub_GetIDandNomeEqui(intIdEquipamento, strNomeEquipamento)
        Dim frmForm As Object = Nothing

        ' IDs 1, 5, 6 and 2 all take the table <equipment name>_Grafico and frmVBChart. ID 4 uses
        ' a fixed table and its own chart form. ID 3 (WMP301, no chart table) and unknown IDs stop at
        ' message 387 before the database is touched.
        Select Case intIdEquipamento
            Case 1, 5, 6
                strTable = strNomeEquipamento & "_Grafico"
                frmForm = frmVBChart

            Case 2 'WMB101
                strTable = strNomeEquipamento & "_Grafico"
                frmForm = frmVBChart

            Case 4 'WMP511
                strTable = "WMP511_Grafico"
                frmForm = frmVBChartWMP511

            Case Else
                MsgBox(GetStrings(387 + gintLanguage), MsgBoxStyle.Critical)
                Exit Sub
        End Select
        ' The table name is wrapped in brackets, so a name made from the equipment name still
        ' works if it contains spaces.
        strSQL = "SELECT * FROM [" & strTable & "] ;"

        dyTable = gdbTrab.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)

        'Primeira possibilidade, há dados
        If dyTable.EOF = False Then
            ' Message 137 asks whether to save. Answering No skips the save and goes straight to
            ' deleting the table rows in the Else branch.
            If MsgBox(GetStrings(137 + gintLanguage), MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                'grava histórico em banco
                Try
                    ' The dialog opens in the Working folder under gstrAppPath and offers only
                    ' *.his files. Cancelling leaves the table and its rows untouched.
                    objSaveFileDlg.InitialDirectory = gstrAppPath & gcsWorking
                    objSaveFileDlg.Filter = "Files (*.his)|*.his"
                    objSaveFileDlg.Title = GetStrings(138 + gintLanguage)
                    If objSaveFileDlg.ShowDialog(frmForm) = Windows.Forms.DialogResult.OK Then
                        strNomeArquivoHistorico = objSaveFileDlg.FileName
                        ' Creates dbHistTemp.mdb in gstrAppPath, copies the chart table into it
                        ' from gdbTrab under the same name, and later compacts it into the chosen
                        ' file, so a .his file is an Access database holding one table.
                        Call ModSub_CriaBancoDeDados(gstrAppPath, "dbHistTemp", True, blnIsProtektPwd)

                        dbHistory = UpgradeSupport.DAODBEngine_definst.OpenDatabase(gstrAppPath & "dbHistTemp.mdb")
                        Call ModSub_CopiaTabela(strTable, gdbTrab, dbHistory, gstrAppPath, "dbHistTemp.mdb", strTable)
                        strDestDB = gstrAppPath & "dbHistTemp.mdb"
                        ' The names are reversed. strDestDB holds the temporary database, which is
                        ' the source of the compaction, and strSourceDB holds the user's chosen
                        ' file, which is its target.
                        strSourceDB = strNomeArquivoHistorico

                        ' Dir returns only the file name when the file exists. It is compared with
                        ' the last "\" segment of the chosen path to decide whether an older file
                        ' of that name must go.
                        strFileToDel = Dir(strSourceDB)
                        arrstring = strNomeArquivoHistorico.Split("\")
                        intFilePos = arrstring.GetUpperBound(0)
                        strFileOnly = arrstring(intFilePos)

                        ' CompactDatabase fails if the target file already exists. The dialog may
                        ' already have confirmed overwriting, so the old file is deleted first.
                        If StrComp(strFileToDel, strFileOnly, vbTextCompare) = 0 Then
                            Kill(strSourceDB)
                        End If

                        ' The temporary database must be closed before it can be compacted.
                        dbHistory.Close()
                        dbHistory = Nothing

                        Call UpgradeSupport.DAODBEngine_definst.CompactDatabase(strDestDB, strSourceDB)

                        ' Rows are removed only after the file was written. An exception in any
                        ' step above skips this line, so the data stays for another try.
                        gdbTrab.Execute("Delete * From [" & strTable & "] ;")
                    End If
                Catch ex As Exception
                    ' Closes the temporary database if it was opened, then reports failure with
                    ' message 388. dbHistTemp.mdb itself stays on disk.
                    If Not dbHistory Is Nothing Then dbHistory.Close()
                    MsgBox(GetStrings(388 + gintLanguage), MsgBoxStyle.Information)
                End Try
            Else
                ' remove somente o histório do equipamento que o usuário está atualmente conectado
                gdbTrab.Execute("Delete * From [" & strTable & "] ;")
            End If
        End If
        ' Reached on every path except the early Exit Sub for an unknown device, so the recordset
        ' is closed whether or not data was saved.
        dyTable.Close()

    End Sub

    ''' <summary>
    ''' Appends one line to the error log file in gstrAppPath, prefixed with the current date and
    ''' time in brackets followed by " - ".
    ''' </summary>
    Public Sub Mod_SubRegistraLogError(ByVal pstrPrintTxt As String)
        Dim intFile As Integer = 0
        Dim strDateTime As String = ""

        ' Today and TimeOfDay are formatted with CStr, so the prefix follows the machine's
        ' regional date and time format.
        strDateTime = "[" & CStr(System.DateTime.Today) & "]" & "[" & CStr(TimeOfDay) & "] - "

        ' FreeFile returns a file number not in use, so this cannot clash with another open legacy
        ' file handle.
        intFile = FreeFile()
        ' Append mode creates the file if it is missing. Shared access lets another reader keep
        ' the log open during the write.
        FileOpen(intFile, gstrAppPath & "GarravelLogError.txt", OpenMode.Append, OpenAccess.Write, OpenShare.Shared)
        PrintLine(intFile, strDateTime + pstrPrintTxt)

        FileClose(intFile)
    End Sub

    ''' <summary>
    ''' Closes every MDI child of frmMain except the ones whose Name equals pstrForm, ignoring case.
    ''' An empty or unknown name closes them all.
    ''' </summary>
    Public Sub sub_CloseFormsAbertos(ByVal pstrForm As String)

        For Each frmTmp As Form In My.Forms.frmMain.MdiChildren
            ' StrComp returns 0 for equal text, so a child is closed only when its name differs.
            If StrComp(frmTmp.Name, pstrForm, vbTextCompare) <> 0 Then
                frmTmp.Close()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Recreates the working database by compacting the blank template over the working file's
    ''' path, then opens it as gdbTrab. Any data in the old working file is lost.
    ''' </summary>
    Public Sub sub_CriaDBTrab()
        Dim strRetDir As String = ""
        Dim strOrigDB As String = ""
        Dim strDestDB As String = ""
        Dim strDBTrabDeleted As String = ""
        Dim strFileLog As String = ""
        Dim strBuffer As String = ""
        Dim strKeyReg As String = ""
        Dim strNameReg As String = ""
        Dim strTagCompact As String = ""


        On Error GoTo ErrorHandler

        strTagCompact = 1

        ' Dir returns the bare file name when the working database exists, which is compared with
        ' the expected name before deleting it.
        strRetDir = Dir(gstrAppPathDB & gcstTrab & gcstExtMDB)
        strTagCompact = 2
        ' The old file has to be deleted because CompactDatabase will not write over an existing
        ' target.
        If StrComp(strRetDir, gcstTrab & gcstExtMDB, vbTextCompare) = 0 Then
            Kill(gstrAppPathDB & gcstTrab & gcstExtMDB)
        End If
        strTagCompact = 3

        strOrigDB = gstrAppPathDB & gcstBranco & gcstExtMDB
        strDestDB = gstrAppPathDB & gcstTrab & gcstExtMDB

        ' Compacting into a new path produces a fresh copy of the template.
        UpgradeSupport.DAODBEngine_definst.CompactDatabase(strOrigDB, strDestDB)

        strTagCompact = 4
        ' gdbTrab is assigned only on success. After an error it still refers to whatever it held
        ' before, or Nothing.
        gdbTrab = UpgradeSupport.DAODBEngine_definst.OpenDatabase(strDestDB)

        Exit Sub

ErrorHandler:
        ' Error 55 is the runtime's "file already open", raised when the working file cannot be
        ' deleted. It gets message 402, and other errors show their own description, both followed
        ' by message 403.
        If Err.Number = 55 Then
            MsgBox(GetStrings(402 + gintLanguage) & " " & GetStrings(403 + gintLanguage), MsgBoxStyle.Critical)
        Else
            MsgBox(Err.Description & " " & GetStrings(403 + gintLanguage), MsgBoxStyle.Critical)
        End If

    End Sub

    ''' <summary>
    ''' Late-bound twin of MvcsSub_CenterControl. Both arguments are Objects, so the control needs a
    ''' Move method and the container needs Left, Top, Width, Height and, when pblnScale is set,
    ''' ScaleWidth and ScaleHeight. A missing member fails at run time, not at compile time.
    ''' </summary>
    Public Sub Mod_AjustaForm(ByRef pctlControl As Object, ByRef pctlContainer As Object, _
                                ByVal pblnMoveLeft As Boolean, ByVal pblnMoveTop As Boolean, ByVal pblnScale As Boolean, _
                                Optional ByVal psglWidth As Object = Nothing, _
                                Optional ByVal psglHeight As Object = Nothing)


        Dim lngLeft As Single, lngTop As Single


        ' As in MvcsSub_CenterControl, a container at a negative Left or Top counts as 0 for
        ' centring.
        If pctlContainer.Left < 0 Then lngLeft = 0 Else lngLeft = pctlContainer.Left
        If pctlContainer.Top < 0 Then lngTop = 0 Else lngTop = pctlContainer.Top
        'should we save the original height and width of pctlControl
        'if so, it must be oriented as pixels
        If IsNothing(psglWidth) Then psglWidth = pctlControl.Width
        If IsNothing(psglHeight) Then psglHeight = pctlControl.Height
        With pctlContainer
            ' Without scaling, centring uses the container's outer Width and Height and is offset
            ' by its Left and Top.
            If Not pblnScale Then
                If pblnMoveLeft And pblnMoveTop Then
                    If (pctlContainer.Width > pctlControl.Width And _
                      pctlContainer.Height > pctlControl.Height) Then

                        ' The extra parentheses make no difference. For a container at Top 50,
                        ' Height 600 and a control of Height 200, the new Top is 50 + 200 = 250.
                        pctlControl.Move(lngLeft + ((pctlContainer.Width - pctlControl.Width) / 2), _
                                          lngTop + ((pctlContainer.Height - pctlControl.Height) / 2), _
                                          psglWidth, psglHeight)

                    Else
                        'if the height and/or width of pctlControl is larger than the pctlControl,
                        'the control can be moved to the right or up by itself.
                        pctlControl.Move(lngLeft, pctlContainer.Top, psglWidth, psglHeight)
                        ' The two-argument Move calls change only the position, keeping the size
                        ' set by the three lines above.
                        If pctlContainer.Width > pctlControl.Width Then
                            pctlControl.Move(lngLeft + ((pctlContainer.Width - pctlControl.Width) / 2), pctlContainer.Top)
                        End If
                        If pctlContainer.Height > pctlControl.Height Then
                            pctlControl.Move(pctlControl.Left, lngTop + ((pctlContainer.Height - pctlControl.Height) / 2))
                        End If
                    End If
                Else
                    If pblnMoveLeft Then
                        If pctlContainer.Width > pctlControl.Width Then
                            pctlControl.Move((pctlContainer.Width - pctlControl.Width) / 2, pctlControl.Top, _
                                              psglWidth, psglHeight)
                        End If
                    ElseIf pblnMoveTop Then
                        If pctlContainer.Height > pctlControl.Height Then
                            pctlControl.Move(pctlControl.Left, (pctlContainer.Height - pctlControl.Height) / 2, _
                                             psglWidth, psglHeight)
                        End If
                    Else
                        pctlControl.Move(pctlControl.Left, pctlControl.Top, psglWidth, psglHeight)
                    End If
                End If
            Else
                ' With scaling, centring uses the container's inner ScaleWidth and ScaleHeight and
                ' is measured from 0, the container's own coordinate origin, not from its Left or
                ' Top.
                If (pblnMoveLeft And pblnMoveTop) Then
                    If (pctlContainer.ScaleWidth > pctlControl.Width And _
                        pctlContainer.ScaleHeight > pctlControl.Height) Then

                        pctlControl.Move((pctlContainer.ScaleWidth - pctlControl.Width) / 2, _
                                         (pctlContainer.ScaleHeight - pctlControl.Height) / 2, _
                                         psglWidth, psglHeight)
                    Else
                        'if the height and/or width of pctlControl is larger than the pctlControl,
                        'the control can be moved to the right or up by itself.
                        pctlControl.Move(lngLeft, pctlContainer.Top, psglWidth, psglHeight)
                        If pctlContainer.ScaleWidth > pctlControl.Width Then
                            pctlControl.Move((pctlContainer.ScaleWidth - pctlControl.Width) / 2, pctlContainer.Top)
                        End If
                        If pctlContainer.ScaleHeight > pctlControl.Height Then
                            ' Unlike the unscaled fallback, this vertical centring resets Left to
                            ' lngLeft instead of keeping the horizontal position just computed.
                            pctlControl.Move(lngLeft, (pctlContainer.ScaleHeight - pctlControl.Height) / 2)
                        End If
                    End If

                Else
                    If pblnMoveLeft Then
                        If pctlContainer.ScaleWidth > pctlControl.Width Then
                            pctlControl.Move((pctlContainer.ScaleWidth - pctlControl.Width) / 2, pctlControl.Top, _
                                              psglWidth, psglHeight)
                        End If
                    ElseIf pblnMoveTop Then
                        If pctlContainer.ScaleHeight > pctlControl.Height Then
                            pctlControl.Move(pctlControl.Left, (pctlContainer.ScaleHeight - pctlControl.Height) / 2, _
                                             psglWidth, psglHeight)
                        End If
                    Else
                        pctlControl.Move(pctlControl.Left, pctlControl.Top, psglWidth, psglHeight)
                    End If
                End If

            End If
        End With
    End Sub

    ''' <summary>
    ''' Shows or focuses the shared error form with a message and a hint, sets its title by action
    ''' type, and appends the message to the error log.
    ''' </summary>
    Public Sub Mod_ShowFormMessageError(ByVal pstrMessageError As String, ByVal pstrDica As String, ByVal pintTipoAction As String)

        ' The three fields are set before the form is shown or focused, so they are already in
        ' place when it opens or gets focus.
        gstrMessageError.MessageError = pstrMessageError
        gstrMessageError.Dica = pstrDica
        ' pintTipoAction arrives as a String. CInt accepts text like " 2", but the Select below
        ' compares exact text, so " 2" would be stored as 2 yet get no title of its own.
        gstrMessageError.TipoAction = CInt(pintTipoAction)

        ' Checks by name so that an open instance is reused instead of calling Show on it again.
        If MGE_CheckIsFormOpened("frmMessageError") = False Then
            frmMessageError.Show()
        Else
            frmMessageError.Focus()
        End If

        ' Reset on every call, so a button hidden by an earlier type 3 call does not stay hidden
        ' for the next message.
        frmMessageError.cmdOffline.Visible = True
        Select Case pintTipoAction
            Case CStr(2)
                ' Type 2 titles the form with message 408 plus the current time, for example "...
                ' 5/3/24 14:07:09". Types other than 2, 3 and 4 keep whatever title the form
                ' already had.
                frmMessageError.Text = GetStrings(408 + gintLanguage) & " " & Compatibility.VB6.Support.Format(System.DateTime.Now, "d/M/yy HH:mm:ss", FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
            Case CStr(3)
                frmMessageError.Text = "Configuração WMB101 "
                ' Only type 3 hides the offline button.
                frmMessageError.cmdOffline.Visible = False
            Case CStr(4)
                frmMessageError.Text = "Configuração WED-701 "
        End Select
        ' The log receives the title text 408 followed by pstrMessageError.
        Call Mod_SubRegistraLogError(GetStrings(408 + gintLanguage) & " " & pstrMessageError)

    End Sub

    ''' <summary>
    ''' Firmware version as three Int16 parts, nested in DataCurrent.
    ''' </summary>
    Public Structure FirmVersion
        Dim Major As Int16
        Dim Minor As Int16
        Dim Revision As Int16
    End Structure

    ''' <summary>
    ''' One device connection record (addressing, serial settings, firmware version and address
    ''' range). typDataCurrent holds four of these.
    ''' </summary>
    Public Structure DataCurrent
        Dim ID As Integer
        Dim IP As String
        Dim Mac As String
        Dim Mask As String
        Dim BR As Int16
        Dim TimeOut As Integer
        Dim Parity As Int16
        Dim serial As Integer
        Dim FirmV As FirmVersion
        Dim EndInit As Integer
        Dim EndFinal As Integer
        Dim FlagByPass As Integer
        Dim Gateway As String
        Dim OffsetCmd As Long
        Dim KeepAlive As Integer
    End Structure

    ''' <summary>
    ''' The VBFixedArray attribute describes a 2-byte array (bounds 0 to 1) but allocates nothing.
    ''' Bytes stays Nothing until Initialize runs.
    ''' </summary>
    Public Structure Cnv2Bytes
        <VBFixedArray(1)> Dim Bytes() As Byte

        Public Sub Initialize()
            ReDim Bytes(1)
        End Sub
    End Structure

    ''' <summary>
    ''' Bytes stays Nothing until Initialize gives it four elements (0 to 3). Each copy of the
    ''' structure must be initialised before use.
    ''' </summary>
    Public Structure Cnv4Bytes
        Dim Bytes() As Byte

        Public Sub Initialize()
            ReDim Bytes(3)
        End Sub
    End Structure

    ''' <summary>
    ''' Single-field wrappers for a 16-bit integer and a Single.
    ''' </summary>
    Public Structure CnvInteger
        Dim intVar As Int16
    End Structure

    Public Structure CnvSingle
        Dim sngVar As Single
    End Structure

    ''' <summary>
    ''' Parallel arrays of recent history file names and paths. Entry i of one goes with entry i of
    ''' the other.
    ''' </summary>
    Public gstrFileHistoryName() As String
    Public gstrFileHistoryPath() As String
    Public Const gstrEmptyDescr As String = "..."
    ''' <summary>
    ''' Size limits for shortened names, plus the number of recent files kept (4).
    ''' </summary>
    Public Const gcstMaxLength As Byte = 23
    Public Const gcstDrive As Byte = 3
    Public Const gcstAbbr As Byte = 3
    Public Const gcstTotalRecentFile As Byte = 4

    ''' <summary>
    ''' Two-dimensional history array and one-dimensional scan array of strings, both unallocated
    ''' until assigned.
    ''' </summary>
    Public gArrayHist(,) As String
    Public gArrayScan() As String

    Public gstrEquip As String = ""
    Public strADLogDBPath As String = ""

    ''' <summary>
    ''' Name of the configuration file and equipment currently open. Both are empty until one is
    ''' loaded.
    ''' </summary>
    Public gstrArquivoConfigAtual As String = ""
    Public gstrEquipConfigAtual As String = ""

    Public gstrENIP As String = ""

    ''' <summary>
    ''' INI section name, taken from the assembly's product name at start-up and not from a
    ''' constant. The constants below are the key names read and written under it.
    ''' </summary>
    Public gcstINIAppName As String = My.Application.Info.ProductName
    Public Const gcstINIRS232 As String = "RS232"
    Public Const gcstINIRS485 As String = "RS485"

    Public Const gcstINIPort As String = "Port"
    Public Const gcstINITimeOutUser As String = "Time Out User"

    Public Const gcstINIConnecttype As String = "Connection Type"
    Public Const gcstINITimesOfRetry As String = "Times of Retry"

    Public Const gcstINIENAdd As String = "EN Address"
    Public Const gcstINIENIP As String = "EN IP"
    Public Const gcstINIENPort As String = "EN Port"
    Public Const gcstRTS_CTS_TimeOut As String = "RTS CTS TimeOut"

    Public Const gcstINIMonitorPeriod As String = "Monitor Period"
    Public Const gcstINIADLogPath As String = "ADLog.mdb File Path"

    Public Const gcstINIFileHistoryPath As String = "File History Path"
    Public Const gcstINIFileHistoryName As String = "File History Name"

    ''' <summary>
    ''' gstrAppPath is joined directly to file names such as "Linguagem.mdb" and "dbHistTemp.mdb",
    ''' so it must end with a path separator. gstrAppPathDB follows the same rule for the .mdb
    ''' files.
    ''' </summary>
    Public gstrAppPath As String = ""
    Public gstrAppPathDB As String = ""

    Public gcstDNUntitled As String = "Untitled"
    Public gstrFilePathLOG As String = ""

    ''' <summary>
    ''' One screen entry of gstrucPropTela, filled by Sub_AtualizaArray from the Nome, Comentario
    ''' and Run columns of TelasDef.
    ''' </summary>
    Public Structure typPropTela
        Dim sstrNomeTela As String
        Dim sstrDescTela As String
        Dim frmTela As Form
        Dim run As Boolean
    End Structure

    ''' <summary>
    ''' Identifies the selected control by type, instance and screen number.
    ''' </summary>
    Public Structure typSelectedControl
        Dim sintTipoControl As Integer
        Dim sintInstancia As Integer
        Dim Tela As Integer
    End Structure

    Public Structure strPrmLeitura
        Dim valor As Single
        Dim datatime As Date
    End Structure

    Public Structure strTrendFile
        Dim strPathFileHistoricoTrend As String
        Dim sintHistoricoSequencia As Integer
        Dim sintSizeSequencia As Integer
        Dim sstrNameTabela As String
        Dim sintIdTabela As Integer
    End Structure

    ''' <summary>
    ''' Indexed by TelasDef.Indice, so gaps in that column leave empty entries here.
    ''' </summary>
    Public gstrucPropTela() As typPropTela
    Public gstrucSelectedControl As typSelectedControl
    Public gstructDadosTrend As strTrendFile

    ''' <summary>
    ''' Working database opened by sub_CriaDBTrab. Sub_AtualizaArray and Sub_AskToSaveGraPh need it
    ''' open first.
    ''' </summary>
    Public gdbTrab As DAO.Database
    Public gdbConst As DAO.Database
    Public gdbBranco As DAO.Database
    Public gdbADLog As DAO.Database, gdbUsers As DAO.Database
    Public frmGeneralCalibration As Form


    ''' <summary>
    ''' Y-axis scale as integer maximum, minimum and number of divisions.
    ''' </summary>
    Public Structure gtypEscalaY
        Dim ValoMaxY As Int32
        Dim ValorMinY As Int32
        Dim QtdeDivY As Int32
    End Structure

    Public Structure gtypGridTrend
        Dim GridX As Boolean
        Dim GridY As Boolean
    End Structure

    ''' <summary>
    ''' Set by Mod_ShowFormMessageError just before the error form is shown. TipoAction holds the
    ''' converted action type.
    ''' </summary>
    Public Structure gtypeMessageError
        Dim MessageError As String
        Dim Dica As String
        Dim TipoAction As Int32
    End Structure

    ''' <summary>
    ''' Chart settings: sweep, points per window, markers, scale type with user Y limits, grid
    ''' flags, history point range and background colour.
    ''' </summary>
    Public Structure gtypSetChart
        Dim Varredura As Int32
        Dim PontosJanela As Int32
        Dim VerMarcador As Boolean
        Dim VerValor As Boolean
        Dim TipoChart As String
        Dim TipoEscala As Int32
        Dim EsUsVMaxY As Decimal
        Dim EsUsVMinY As Decimal
        Dim EsUsDivY As Decimal
        Dim VerGridX As Boolean
        Dim VerGridY As Boolean
        Dim TPontosHis As Integer
        Dim PlotPontoInicial As Integer
        Dim PlotPontoFinal As Integer
        Dim CorFundo As Color
    End Structure

    ''' <summary>
    ''' Alarm parameters: hysteresis, condition code, wait time and set point.
    ''' </summary>
    Public Structure gytpPrmAlarme
        Dim Histerese As Decimal
        Dim CondAlarme As Int32
        Dim Espera As Int32
        Dim SetPoint As Decimal
    End Structure

    ''' <summary>
    ''' Per-channel setup. Alarme_1 and Alarme_2 are integer fields alongside the alarm table
    ''' gStrParamAlarm.
    ''' </summary>
    Public Structure gtypPrmCanal
        Dim TipoSensor As Int32
        Dim Offset As Decimal
        Dim PDecimal As Int32
        Dim IndicMin As Decimal
        Dim IndicMax As Decimal
        Dim Alarme_1 As Int32
        Dim Alarme_2 As Int32
        Dim Tipo_Retrans_PV As Int32
        Dim Tipo_Retrans_LHigh As Decimal
        Dim Tipo_Retrans_LLow As Decimal
        Dim Retrans_AutoOuLocal As Int32
        Dim Canal_Inicial As Int32
        Dim Tempo_Varredura As Int32
        Dim Modo_Rele As Integer
    End Structure

    ''' <summary>
    ''' One gtypPrmCanal per channel, while the alarm table is two-dimensional. Both are unallocated
    ''' until assigned.
    ''' </summary>
    Public gStrParamCanal() As gtypPrmCanal
    Public gStrParamAlarm(,) As gytpPrmAlarme

    Public Const gcstExtINI As String = ".INI"

    Public gStrBlnTrendGrid As gtypGridTrend

    Public gstrEscalaY As gtypEscalaY

    Public gstrucChart As gtypSetChart

    Public gstrMessageError As gtypeMessageError

    Public gintIndexNode As Int16

    Public Const gcstTNInformation As String = "Information"


    Public Const gcstOffSetSerialWMP511 As Integer = 22222

    ''' <summary>
    ''' Building blocks of database file names: gcstTrab and gcstBranco with gcstExtMDB give the
    ''' working and blank database files used by sub_CriaDBTrab.
    ''' </summary>
    Public Const gcstExtMDB As String = ".mdb"
    Public Const gcstConst As String = "Constante"
    Public Const gcstBranco As String = "Branco"
    Public Const gcstTrab As String = "Trab"
    Public Const gcsWorking As String = "Working"
    Public Const gcstExtWBS As String = ".wbs"

    'Valores para calibração do WUI101
    Public Const WUI101Zero10VMin As Integer = 39
    ''' <summary>
    ''' Each quantity in this block has a Min and a Max constant, and in every pair Min is not above
    ''' Max.
    ''' </summary>
    Public Const WUI101Zero10VMax As Integer = 98
    Public Const WUI101Zero5VMin As Integer = 71
    Public Const WUI101Zero5VMax As Integer = 190
    Public Const WUI101Zero100mVMin As Integer = 269
    Public Const WUI101Zero100mVMax As Integer = 756
    Public Const WUI101ZeroCurr0mAMin As Integer = 15
    Public Const WUI101ZeroCurr0mAMax As Integer = 32
    Public Const WUI101ZeroCurr4mAMin As Integer = 25220
    Public Const WUI101ZeroCurr4mAMax As Integer = 29722

    Public Const WUI101Span10VMin As Integer = 113688
    Public Const WUI101Span10VMax As Integer = 114976
    Public Const WUI101Span5VMin As Integer = 109934
    Public Const WUI101Span5VMax As Integer = 111557
    Public Const WUI101Span100mVMin As Integer = 34748
    Public Const WUI101Span100mVMax As Integer = 40239
    Public Const WUI101SpanCurr20mAMin As Integer = 126298
    Public Const WUI101SpanCurr20mAMax As Integer = 126659
    Public Const WUI101ZeroSpanSAnalogCurrMin As Integer = 26946
    Public Const WUI101ZeroSpanSAnalogCurrMax As Integer = 27397

    Public Const WUI101ZeroPT100Min As Integer = 6171
    Public Const WUI101ZeroPT100Max As Integer = 6351
    Public Const WUI101SpanPT100Min As Integer = 20792
    Public Const WUI101SpanPT100Max As Integer = 21364

    'Valores para calibração do WMB101
    Public Const WMB101ZeroEntTensaoMin As Integer = 0
    ''' <summary>
    ''' Several WMB101 pairs below have equal Min and Max, so each of those allows only one value.
    ''' </summary>
    Public Const WMB101ZeroEntTensaoMax As Integer = 0
    Public Const WMB101EntCorrente1mAMin As Integer = 0
    Public Const WMB101EntCorrente1mAMax As Integer = 0
    Public Const WMB101SaidaTensaoMin As Integer = 10
    Public Const WMB101SaidaTensaoMax As Integer = 10
    Public Const WMB101SpanEntCurr20mAMin As Integer = 59762
    Public Const WMB101SpanEntCurr20mAMax As Integer = 60368
    Public Const WMB101SpanEntCurr4mAMin As Integer = 11908
    Public Const WMB101SpanEntCurr4mAMax As Integer = 12055

    Public Const WMB101Span10VMin As Integer = 62739
    Public Const WMB101Span10VMax As Integer = 63645
    Public Const WMB101Span5VMin As Integer = 60779
    Public Const WMB101Span5VMax As Integer = 62210

    Public Const WMB101SaidaCorrenteMin As Integer = 20
    Public Const WMB101SaidaCorrenteMax As Integer = 20

    'Valores para calibração do WUC201
    Public Const WUC201Zero10VMin As Integer = 82
    ''' <summary>
    ''' Same Min and Max pairing for this model. The two WUC211 constants at the end of this block
    ''' use the WUC211 prefix, not WUC201.
    ''' </summary>
    Public Const WUC201Zero10VMax As Integer = 97
    Public Const WUC201Zero5VMin As Integer = 162
    Public Const WUC201Zero5VMax As Integer = 189
    Public Const WUC201Zero100mVMin As Integer = 660
    Public Const WUC201Zero100mVMax As Integer = 757
    Public Const WUC201ZeroCurr0mAMin As Integer = 27
    Public Const WUC201ZeroCurr0mAMax As Integer = 32
    Public Const WUC201ZeroCurr4mAMin As Integer = 24667
    Public Const WUC201ZeroCurr4mAMax As Integer = 28633
    Public Const WUC201Span10VMin As Integer = 113666
    Public Const WUC201Span10VMax As Integer = 114768
    Public Const WUC201Span5VMin As Integer = 109936
    Public Const WUC201Span5VMax As Integer = 111261
    Public Const WUC201Span100mVMin As Integer = 39019
    Public Const WUC201Span100mVMax As Integer = 40008
    Public Const WUC201SpanCurr20mAMin As Integer = 126248
    Public Const WUC201SpanCurr20mAMax As Integer = 130903

    Public Const WUC201SpanSAnalogCurr1Min As Integer = 26958
    Public Const WUC201SpanSAnalogCurr1Max As Integer = 28118

    Public Const WUC201ZeroPT100Min As Integer = 6127
    Public Const WUC201ZeroPT100Max As Integer = 6307
    Public Const WUC201SpanPT100Min As Integer = 20833
    Public Const WUC201SpanPT100Max As Integer = 21167

    Public Const WUC211SpanSAnalogCurr2Min As Integer = 27052
    Public Const WUC211SpanSAnalogCurr2Max As Integer = 28174

    'Valores para calibração do WTC211
    Public Const WTC211ZeroPT100C0Min As Integer = 15620
    ''' <summary>
    ''' Channels C0 to C4 share identical limits in each PT100 and mV group of this block.
    ''' </summary>
    Public Const WTC211ZeroPT100C0Max As Integer = 17268
    Public Const WTC211ZeroPT100C1Min As Integer = 15620
    Public Const WTC211ZeroPT100C1Max As Integer = 17268
    Public Const WTC211ZeroPT100C2Min As Integer = 15620
    Public Const WTC211ZeroPT100C2Max As Integer = 17268
    Public Const WTC211ZeroPT100C3Min As Integer = 15620
    Public Const WTC211ZeroPT100C3Max As Integer = 17268
    Public Const WTC211ZeroPT100C4Min As Integer = 15620
    Public Const WTC211ZeroPT100C4Max As Integer = 17268

    Public Const WTC211SpanPT100C0Min As Integer = 9543
    Public Const WTC211SpanPT100C0Max As Integer = 10352
    Public Const WTC211SpanPT100C1Min As Integer = 9543
    Public Const WTC211SpanPT100C1Max As Integer = 10352
    Public Const WTC211SpanPT100C2Min As Integer = 9543
    Public Const WTC211SpanPT100C2Max As Integer = 10352
    Public Const WTC211SpanPT100C3Min As Integer = 9543
    Public Const WTC211SpanPT100C3Max As Integer = 10352
    Public Const WTC211SpanPT100C4Min As Integer = 9543
    Public Const WTC211SpanPT100C4Max As Integer = 10352

    Public Const WTC211ZeromVC0Min As Integer = 45056
    Public Const WTC211ZeromVC0Max As Integer = 64512
    Public Const WTC211ZeromVC1Min As Integer = 45056
    Public Const WTC211ZeromVC1Max As Integer = 64512
    Public Const WTC211ZeromVC2Min As Integer = 45056
    Public Const WTC211ZeromVC2Max As Integer = 64512
    Public Const WTC211ZeromVC3Min As Integer = 45056
    Public Const WTC211ZeromVC3Max As Integer = 64512
    Public Const WTC211ZeromVC4Min As Integer = 45056
    Public Const WTC211ZeromVC4Max As Integer = 64512

    Public Const WTC211SpanmVC0Min As Integer = 16118
    Public Const WTC211SpanmVC0Max As Integer = 16507
    Public Const WTC211SpanmVC1Min As Integer = 16118
    Public Const WTC211SpanmVC1Max As Integer = 16507
    Public Const WTC211SpanmVC2Min As Integer = 16118
    Public Const WTC211SpanmVC2Max As Integer = 16507
    Public Const WTC211SpanmVC3Min As Integer = 16118
    Public Const WTC211SpanmVC3Max As Integer = 16507
    Public Const WTC211SpanmVC4Min As Integer = 16118
    Public Const WTC211SpanmVC4Max As Integer = 16507


    'Valores para calibração do WUI301
    Public Const WUI301Zero10VMin As Integer = 91
    ''' <summary>
    ''' Same pairing as the WUI101 block, with narrower ranges for most quantities.
    ''' </summary>
    Public Const WUI301Zero10VMax As Integer = 94
    Public Const WUI301Zero5VMin As Integer = 177
    Public Const WUI301Zero5VMax As Integer = 184
    Public Const WUI301Zero100mVMin As Integer = 714
    Public Const WUI301Zero100mVMax As Integer = 738
    Public Const WUI301ZeroCurr0mAMin As Integer = 29
    Public Const WUI301ZeroCurr0mAMax As Integer = 31
    Public Const WUI301ZeroCurr4mAMin As Integer = 25268
    Public Const WUI301ZeroCurr4mAMax As Integer = 25307

    Public Const WUI301Span10VMin As Integer = 113926
    Public Const WUI301Span10VMax As Integer = 114367
    Public Const WUI301Span5VMin As Integer = 110341
    Public Const WUI301Span5VMax As Integer = 110707
    Public Const WUI301Span100mVMin As Integer = 39271
    Public Const WUI301Span100mVMax As Integer = 39539
    Public Const WUI301SpanCurr20mAMin As Integer = 126401
    Public Const WUI301SpanCurr20mAMax As Integer = 126500
    Public Const WUI301ZeroSpanSAnalogCurrMin As Integer = 27085
    Public Const WUI301ZeroSpanSAnalogCurrMax As Integer = 27302

    Public Const WUI301ZeroPT100Min As Integer = 6195
    Public Const WUI301ZeroPT100Max As Integer = 6242
    Public Const WUI301SpanPT100Min As Integer = 20846
    Public Const WUI301SpanPT100Max As Integer = 21026

    'Valores para calibração do WUC711
    Public Const WUC711Zero10VMin As Integer = 2
    ''' <summary>
    ''' Same Min and Max pairing. The 20 mA span limits for channels 1 to 16 are all the same pair.
    ''' </summary>
    Public Const WUC711Zero10VMax As Integer = 10
    Public Const WUC711Zero5VMin As Integer = 2
    Public Const WUC711Zero5VMax As Integer = 25
    Public Const WUC711Zero88mVMin As Integer = 8
    Public Const WUC711Zero88mVMax As Integer = 79
    Public Const WUC711Zero44mVMin As Integer = 0
    Public Const WUC711Zero44mVMax As Integer = 148

    Public Const WUC711Span44mVMin As Integer = 29512
    Public Const WUC711Span44mVMax As Integer = 29694
    Public Const WUC711Span88mVMin As Integer = 31623
    Public Const WUC711Span88mVMax As Integer = 31756
    Public Const WUC711Span10VMin As Integer = 30909
    Public Const WUC711Span10VMax As Integer = 31177
    Public Const WUC711Span5VMin As Integer = 30902
    Public Const WUC711Span5VMax As Integer = 31162

    Public Const WUC711ZeroCurr20mAC1Min As Integer = 2
    Public Const WUC711ZeroCurr20mAC1Max As Integer = 24
    Public Const WUC711SpanCurr20mAC1Min As Integer = 31573
    Public Const WUC711SpanCurr20mAC1Max As Integer = 31897

    ''' <summary>
    ''' Channels C2 to C16 repeat the C1 span limits exactly.
    ''' </summary>
    Public Const WUC711SpanCurr20mAC2Min As Integer = 31573
    Public Const WUC711SpanCurr20mAC2Max As Integer = 31897
    Public Const WUC711SpanCurr20mAC3Min As Integer = 31573
    Public Const WUC711SpanCurr20mAC3Max As Integer = 31897
    Public Const WUC711SpanCurr20mAC4Min As Integer = 31573
    Public Const WUC711SpanCurr20mAC4Max As Integer = 31897
    Public Const WUC711SpanCurr20mAC5Min As Integer = 31573
    Public Const WUC711SpanCurr20mAC5Max As Integer = 31897
    Public Const WUC711SpanCurr20mAC6Min As Integer = 31573
    Public Const WUC711SpanCurr20mAC6Max As Integer = 31897
    Public Const WUC711SpanCurr20mAC7Min As Integer = 31573
    Public Const WUC711SpanCurr20mAC7Max As Integer = 31897
    Public Const WUC711SpanCurr20mAC8Min As Integer = 31573
    Public Const WUC711SpanCurr20mAC8Max As Integer = 31897
    Public Const WUC711SpanCurr20mAC9Min As Integer = 31573
    Public Const WUC711SpanCurr20mAC9Max As Integer = 31897
    Public Const WUC711SpanCurr20mAC10Min As Integer = 31573
    Public Const WUC711SpanCurr20mAC10Max As Integer = 31897
    Public Const WUC711SpanCurr20mAC11Min As Integer = 31573
    Public Const WUC711SpanCurr20mAC11Max As Integer = 31897
    Public Const WUC711SpanCurr20mAC12Min As Integer = 31573
    Public Const WUC711SpanCurr20mAC12Max As Integer = 31897
    Public Const WUC711SpanCurr20mAC13Min As Integer = 31573
    Public Const WUC711SpanCurr20mAC13Max As Integer = 31897
    Public Const WUC711SpanCurr20mAC14Min As Integer = 31573
    Public Const WUC711SpanCurr20mAC14Max As Integer = 31897
    Public Const WUC711SpanCurr20mAC15Min As Integer = 31573
    Public Const WUC711SpanCurr20mAC15Max As Integer = 31897
    Public Const WUC711SpanCurr20mAC16Min As Integer = 31573
    Public Const WUC711SpanCurr20mAC16Max As Integer = 31897

    Public Const WUC711ZeroPT100Min As Integer = 5177
    Public Const WUC711ZeroPT100Max As Integer = 5211
    Public Const WUC711SpanPT100Min As Integer = 17837
    Public Const WUC711SpanPT100Max As Integer = 17891

    'Valores para fazer autocalibração do modulo WMT305
    Public Const WMT305ZeroPT100Min As Integer = 6171
    ''' <summary>
    ''' WMT305 PT100 limits, equal to the WUI101 PT100 limits above.
    ''' </summary>
    Public Const WMT305ZeroPT100Max As Integer = 6351
    Public Const WMT305SpanPT100Min As Integer = 20792
    Public Const WMT305SpanPT100Max As Integer = 21364

    ''' <summary>
    ''' Device ids (Equipamento.EqId) of the models that frmMain's status screens tell apart.
    ''' </summary>
    Public Enum eConfigTipoEquipamento
        WMB101_4Ent_2Out = 11
        WUC401_10Canais_Triac = 13
        WUC401_6Canais_Rele = 14
        WUC401_10Canais_Rele = 15
    End Enum

    ''' <summary>
    ''' Equipment ids whose span nominal frmWUC401_Calibracao tells apart (the ids its other copy tests).
    ''' </summary>
    Public Enum enumFrmWUCSAP
        frmWU_701_SAP_Brasil = 1
        frmWUC_701_CO_GasSimulator = 5
        frmWUC_401_GasSimulator = 6
    End Enum

End Module
