' Main MDI window: it starts the program and handles the File, View, Window and Edit menus. At
' load it reads the language and INI settings and claims a numbered folder DB_Inst_n holding
' private copies of Constante.mdb and Branco.mdb. It then builds the working database, sets up the
' status bar and menus, and opens any file named on the command line. New and Close check the
' shared gobjFileStatus flags (FileOpened, FileSaved, Modified) to decide whether to offer a save;
' both refuse to run while bit 0 of gintOnLineStatus is set. Saving first writes device data from
' open forms into the working Trab.mdb (reached through gdbTrab), then compacts it onto the user's
' file. Option Compare Text makes every string comparison here ignore case, including the
' form-name checks.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports System.Globalization
Imports System.IO

Partial Public Class frmMain
	Inherits System.Windows.Forms.Form
	
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim i As Integer = 0 'Utilizado para controle de erro


        Try
            Dim strLanguageLCID As System.Globalization.CultureInfo


            ' CreateSpecificCulture maps the UI culture name to a specific culture, so a neutral
            ' name such as "pt" yields a region culture such as "pt-BR".
            strLanguageLCID = System.Globalization.CultureInfo.CreateSpecificCulture(CultureInfo.CurrentUICulture.Name)

            ' gstrAppPath ends in a backslash; every path below is built by plain concatenation
            ' onto it.
            gstrAppPath = My.Application.Info.DirectoryPath & "\"

            Call Sub_GetLanguage()

            i = 1

            ' An upper bound of 4 gives five slots, indexed 0 to 4, and ReDim without Preserve
            ' leaves them empty before Sub_INISetup runs.
            ReDim gstrFileHistoryName(4)    'Redimensiona vetor de historico de nomes de arquivos
            ReDim gstrFileHistoryPath(4)    'Redimensiona vetor de historico de caminhos de arquivos

            ' Port "1" is set before Sub_INISetup, so it is the value left if that call does not
            ' assign one.
            gstrNumPortaCom = "1"

            Call Sub_INISetup()


            Dim bDBLinguagemErro As Boolean = False
            Dim strDBLinguagemErro As String = String.Empty

            ' The flag is tested on return; when it is True the load throws, and the Catch below
            ' shows the message and ends the process.
            Call Mod_General.Sub_GetDBLinguagemUsingADO(bDBLinguagemErro, strDBLinguagemErro)

            i = 2

            If bDBLinguagemErro Then

                Throw New Exception("Exception Error. A aplicação será encerrada!")

            End If

            Call sub_UpdateLanguageMDI()

            i = 3

            Dim a As Boolean
            Dim c As Short
            Dim s() As String

            c = 1
            a = False

            ' First pass, c = 1 to 100: each DB_Inst_c folder that already exists is removed,
            ' first its Constante.mdb and then the whole folder. If deleting the file fails with
            ' Err 53 (file not found), only the folder delete is retried; any other failure leaves
            ' the folder in place, and the next pass skips it.
            Do While c <= 100
                a = My.Computer.FileSystem.DirectoryExists(gstrAppPath & "DB_Inst_" & CStr(c))


                If a Then
                    Try
                        My.Computer.FileSystem.DeleteFile(gstrAppPath & "DB_Inst_" & CStr(c) & "\" & "Constante.mdb")
                        My.Computer.FileSystem.DeleteDirectory(gstrAppPath & "DB_Inst_" & CStr(c), FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Catch ex As Exception
                        'Alterado por respostas inválidas do sistema operacional nos diferentes computadores
                        If Err.Number = 53 Then 'Not Exists
                            My.Computer.FileSystem.DeleteDirectory(gstrAppPath & "DB_Inst_" & CStr(c), FileIO.DeleteDirectoryOption.DeleteAllContents)
                        End If
                    End Try

                End If

                c = c + 1
            Loop

            c = 1

            ' Second pass takes the lowest-numbered DB_Inst_c folder that does not exist. Example:
            ' if DB_Inst_1 and DB_Inst_2 survived the cleanup, this run creates DB_Inst_3, copies
            ' both template databases into it and stops.
            Do While c <= 100
                a = My.Computer.FileSystem.DirectoryExists(gstrAppPath & "DB_Inst_" & CStr(c))
                If a = False Then
                    My.Computer.FileSystem.CreateDirectory(gstrAppPath & "DB_Inst_" & CStr(c))

                    My.Computer.FileSystem.CopyFile(gstrAppPath & "Constante.mdb", _
                               gstrAppPath & "DB_Inst_" & CStr(c) & "\Constante.mdb")

                    My.Computer.FileSystem.CopyFile(gstrAppPath & "Branco.mdb", _
                               gstrAppPath & "DB_Inst_" & CStr(c) & "\Branco.mdb")

                    ' From here on, every database path uses gstrAppPathDB, the instance folder,
                    ' not the application folder.
                    gstrAppPathDB = gstrAppPath & "DB_Inst_" & CStr(c) & "\"

                    Exit Do
                End If
                c = c + 1
            Loop

            ' a is still True only when the loop ran all 100 numbers without finding a free one;
            ' Exit Do leaves it False.
            If a Then
                Throw New Exception("Não foi possível criar diretório. A aplicação será encerrada!")
            End If

            ' The working database is built only after gstrAppPathDB points at the new instance
            ' folder.
            Call sub_CriaDBTrab()

            i = 4
            ' This opens the instance's own copy of Constante.mdb, made in the loop above.
            gdbConst = DAODBEngine_definst.OpenDatabase(gstrAppPathDB & "Constante.mdb")

            i = 5
            'Inicializa porta e id do usuário
            gstrParidade = "NONE"
            gstrBaudRate = "19200"

            ' The status label joins localized text entry 68 with the ID, so ID 1 shows that text
            ' followed by " 1".
            gbytID = 1
            stBarLblStatusIDEquip.Text = GetStrings(68 + gintLanguage) + " " + CStr(gbytID)
            gblnAjustePadrao = True

            i = 6

            sbStatusBar_Panel3.Visible = False
            stBarTitle.Text = Nothing         'Arquivo aberto
            stBarLblEquip.Text = Nothing
            stBarLblOnOff.Text = "Offline"
            stBarLblStatusFileModify.Text = Nothing
            ' gbytTipoConexao values 0 and 1 show SERIAL; 2 and above show ETHERNET.
            If gbytTipoConexao < 2 Then
                stBarLblStatusTypeComm.Text = "SERIAL"
            Else
                stBarLblStatusTypeComm.Text = "ETHERNET"
            End If

            sbarLbl_Rx.Visible = False
            sbarLbl_Tx.Visible = False

            Dim boolBetaversion As Boolean = True
            stBarLblStatusBetaVersion.Visible = True

            ' No file is open at start, so the file-dependent menus begin disabled.
            Call Sub_EnableMenusStart(False)

            i = 7

            ' Download, Calibration, Save and Save As are each adjusted with the same False flag;
            ' Download and Save also pass their toolbar buttons, the others pass Nothing there.
            sub_AjustaMenuToolBar(MnuDownload, Nothing, False, Nothing, _tbToolBar_Download, Nothing, False, Nothing)
            sub_AjustaMenuToolBar(MnuCalibracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
            sub_AjustaMenuToolBar(mnuFileSave, Nothing, False, Nothing, _tbToolBar_Save, Nothing, False, Nothing)
            sub_AjustaMenuToolBar(mnuFileSaveAs, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)

            ' The globals hold references to the Rx/Tx status labels, so code outside this form
            ' can show traffic on them.
            gbarLbl_Rx = sbarLbl_Rx
            gbarLbl_Tx = sbarLbl_Tx

            ' Element 0 is the program path and element 1 the first argument; both are logged. A
            ' non-empty first argument is opened as a file.
            s = Environment.GetCommandLineArgs
            Mod_SubRegistraLogError("Argumento 1" + s(0))
            If s.Length > 1 Then
                Mod_SubRegistraLogError("Argumento 2" + s(1))
            End If
            If s.Length > 1 Then
                If s(1).Length > 0 Then
                    Call Sub_OpenFileByUser(s(1))
                End If
            End If
        Catch ex As Exception
            ' Any failure during load lands here. It shows Err.Description in a critical box, and
            ' End then stops the process at once.
            Call MsgBox("Exceção de programa. Favor entrar em contato com a Fenbenix Technology and Innovation e informar o problema (b). " & vbLf & vbCr & Err.Description, MsgBoxStyle.Critical, Nothing)
            End 'Adicionado pois a aplicação fica travada.
        End Try

    End Sub

    ''' <summary>
    ''' Relabels menus, toolbar and status bar in the current language. Each caption is GetStrings(n
    ''' + gintLanguage), where n picks the text and gintLanguage offsets it to the chosen language.
    ''' The form's Load calls it after the language data is read; it is Public, so it can be run
    ''' again after gintLanguage changes.
    ''' </summary>
    Public Sub sub_UpdateLanguageMDI()

        FileMenu.Text = GetStrings(11 + gintLanguage) 'Arquivo
        mnuFileNew.Text = GetStrings(33 + gintLanguage) 'Novo
        mnuFileOpen.Text = GetStrings(34 + gintLanguage) 'Abrir
        mnuFileSave.Text = GetStrings(36 + gintLanguage) 'Salvar
        mnuFileSaveAs.Text = GetStrings(37 + gintLanguage) 'SalvarComo
        mnuFilePrint.Text = GetStrings(35 + gintLanguage) 'Imprimir
        mnuFileClose.Text = GetStrings(3 + gintLanguage) 'Fechar
        mnuFileExit.Text = GetStrings(9 + gintLanguage) 'Sair
        ViewMenu.Text = GetStrings(29 + gintLanguage) 'Exibir
        ToolBarToolStripMenuItem.Text = GetStrings(42 + gintLanguage) 'Barra de Ferramentas
        StatusBarToolStripMenuItem.Text = GetStrings(39 + gintLanguage) 'Barra de Status
        ToolsMenu.Text = GetStrings(28 + gintLanguage) 'Ferramentas
        mnuComunicacao.Text = GetStrings(5 + gintLanguage) 'Comunicação
        mnuMonitoracao.Text = GetStrings(31 + gintLanguage)
        mnuConfiguracao.Text = GetStrings(7 + gintLanguage)
        mnuTestComm.Text = GetStrings(6 + gintLanguage) 'Teste de Comunicação
        mnuGrafico.Text = GetStrings(24 + gintLanguage)
        MnuMonitAlarms.Text = GetStrings(32 + gintLanguage)
        MnuGoOnline.Text = GetStrings(159 + gintLanguage)
        MnuDownload.Text = GetStrings(85 + gintLanguage)
        MnuCalibracao.Text = GetStrings(236 + gintLanguage)
        mnuEquipamento.Text = GetStrings(284 + gintLanguage) 'Equipamento
        mnuPreferencia.Text = GetStrings(297 + gintLanguage) 'Preferências
        WindowsMenu.Text = GetStrings(30 + gintLanguage) 'Janela
        CascadeToolStripMenuItem.Text = GetStrings(2 + gintLanguage) 'Cascata
        TileVerticalToolStripMenuItem.Text = GetStrings(41 + gintLanguage) 'Lado-a-lado vertical
        TileHorizontalToolStripMenuItem.Text = GetStrings(40 + gintLanguage) 'Lado-a-lado horizontal
        CloseAllToolStripMenuItem.Text = GetStrings(4 + gintLanguage) 'Fechar todas as janelas
        HelpMenu.Text = GetStrings(26 + gintLanguage) 'Ajuda
        AboutToolStripMenuItem.Text = GetStrings(1 + gintLanguage) 'Sobre

        '-----------------------------------TOOLBAR-------------------------------------------
        _tbToolBar_New.Text = GetStrings(44 + gintLanguage)
        ' Text and ToolTipText read the same entry, so each button's hover text matches its
        ' caption.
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

        ' This reuses entry 7, the same one as mnuConfiguracao, so the menu item and the button
        ' change text together.
        _tbToolBar_Configuracao.Text = GetStrings(7 + gintLanguage)
        _tbToolBar_Configuracao.ToolTipText = GetStrings(7 + gintLanguage)

        _tbToolBar_Exportar.Text = GetStrings(10 + gintLanguage)
        _tbToolBar_Exportar.ToolTipText = GetStrings(10 + gintLanguage)
        '------------------------------------------------------------------------------------


        '--------------------------------CONFIG ATUALIZAÇÂO DE IDIOMA-------------------------
        mnuLangPortuguese.Text = GetStrings(27 + gintLanguage)   'Português (Brasil)

        '------------------------------------------------------------------------------------

        '--------------------------------STATUS BAR------------------------------------------

        stBarLblStatusBetaVersion.Text = GetStrings(356 + gintLanguage) 'Beta version
        stBarLblStatusFileModify.Text = GetStrings(191 + gintLanguage)  'Alterado
        '------------------------------------------------------------------------------------
        Me.Text = "Garravel"

        ' The refresh repaints the menu strip and the form with the new captions straight away.
        MenuStrip.Refresh()
        Me.Refresh()

    End Sub

    Private Sub MenuStrip_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip.ItemClicked

    End Sub

    ''' <summary>
    ''' Shared by the File &gt; New menu item and the New toolbar button. It offers to save pending
    ''' work, closes every child window except frmWGE701, replaces Trab.mdb with a fresh copy of
    ''' Branco.mdb, resets the file state and shows frmSelecEquip.
    ''' </summary>
    Private Sub mnuFileNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileNew.Click, _tbToolBar_New.Click
        Try
            Dim i As Integer

            ' Tests only bit 0 of gintOnLineStatus: status 3 gives 3 And 1 = 1 and blocks the
            ' action, while status 2 gives 0 and lets it run.
            If (gintOnLineStatus And 1) = 1 Then
                Call MsgBox(GetStrings(366 + gintLanguage), MsgBoxStyle.Information)
                Exit Sub
            End If

            ' The prompt appears for a file opened but never saved, or for a saved file with
            ' Modified set; an opened, saved, unmodified file skips it.
            If (gobjFileStatus.FileOpened = True And gobjFileStatus.FileSaved = False) Or (gobjFileStatus.FileOpened = True And gobjFileStatus.FileSaved = True And gobjFileStatus.Modified) Then
                Dim intResult As MsgBoxResult = MsgBox(GetStrings(180 + gintLanguage), MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, GetStrings(195 + gintLanguage))

                Select Case intResult
                    Case MsgBoxResult.Yes
                        Call mnuFileSave_Click(mnuFileSave, New System.EventArgs)
                        'Gravar arquivo
                    Case MsgBoxResult.No
                        'NÃO salvar arquivo
                    Case MsgBoxResult.Cancel
                        Exit Sub
                End Select

            End If

            Dim AllChildForm() As Form = Me.MdiChildren

            For i = 0 To AllChildForm.Length - 1
                ' Because of Option Compare Text, a child named "FRMWGE701" is kept open too.
                If Not AllChildForm(i).Name = "frmWGE701" Then
                    AllChildForm(i).Close()
                End If
            Next i

            Dim strInitialFileName As String = String.Empty
            Dim strFinalFileName As String = String.Empty

            Dim strAuxFileName As String = String.Empty

            ' Dir returns the bare file name when Trab.mdb exists and an empty string otherwise;
            ' StrComp with mode 1 compares as text.
            strAuxFileName = Dir(gstrAppPathDB & "Trab.mdb", FileAttribute.Normal)

            ' The database is closed before Kill and compaction, since Jet keeps an open file in
            ' use.
            gdbTrab.Close()

            If (StrComp(strAuxFileName, "Trab.mdb", 1) = 0) Then
                Kill(gstrAppPathDB & "Trab.mdb")
            End If

            strInitialFileName = gstrAppPathDB & "Branco.mdb"
            strFinalFileName = gstrAppPathDB & "Trab.mdb"

            ' Compacting Branco.mdb into Trab.mdb produces a fresh, empty working copy;
            ' CompactDatabase will not write over an existing file, which is why the old Trab.mdb
            ' was deleted first.
            Call DAODBEngine_definst.CompactDatabase(strInitialFileName, strFinalFileName)

            gdbTrab = DAODBEngine_definst.OpenDatabase(strFinalFileName)

            ' The cleared menu and file state match what Load sets, so New behaves like a fresh
            ' start.
            Sub_EnableMenusStart(False)
            Sub_IndicarMudanca(False)

            gobjFileStatus.FileOpened = False
            gobjFileStatus.FileSaved = False
            gobjFileStatus.FilePath = ""

            Me.Text = "Garravel"
            stBarTitle.Text = Nothing
            stBarLblEquip.Text = Nothing
            stBarLblOnOff.Text = Nothing
            gintFlagControl = 0

            gstrFilePathLOG = ""

            frmSelecEquip.Visible = False
            frmSelecEquip.Show()

        Catch ex As Exception
            ' Any failure in the steps above ends here with a generic message; the steps are not
            ' retried.
            Call MsgBox("Erro interno. Por favor feche o aplicativo e abra-o novamente.", MsgBoxStyle.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Saves the working database to the user's file. It first lets the current device's code write
    ''' in-memory data into Trab.mdb, chosen by device ID; IDs 3, 4 and 27, and IDs not listed,
    ''' write nothing. A file never saved goes to CmdFileSaveAs; otherwise DataFinal is stamped and
    ''' Trab.mdb is compacted onto the saved path.
    ''' </summary>
    Sub cmdFileSave()
        Dim strInitialFileName As String = String.Empty
        Dim strFinalFileName As String = String.Empty
        Dim CommonDialog1Save As New SaveFileDialog
        Dim strFilePath As String = CommonDialog1Save.FileName

        'Store all data from device, before save file
        Dim GetIDSaveFile As Integer = 0
        Dim GetNomeEquipSaveFile As String
        Call Sub_GetIDandNomeEqui(GetIDSaveFile, GetNomeEquipSaveFile)
        ' The ID and device name come from Sub_GetIDandNomeEqui.
        Select Case GetIDSaveFile

            Case 1, 5, 6

                Call Mod_Sub_AtualizaDataBaseConfig()

            Case 2, 26

                Call Mod_AtualizaDBCanalWUC711()

            Case 3

            Case 4

            Case 11

                Call Mod_AtualizaDBCanalWMB101()

            Case 12, 13, 14, 15

                Call Mod_AtualizaDBCanalWUC401()

            ' These IDs keep their settings in a form, so data is written only when that form is
            ' open.
            Case 19, 34

                ' Salvar dados de: F_Geral
                If MGE_CheckIsFormOpened("frmWBT306_Config") Then
                    Call frmWBT306_Config.FunBlnSalvarConfigDB_WBT306()
                End If


            Case 22, 40


                Call Mod_AtualizaDBCanalWUI101()

            Case 24, 25


                Call Mod_AtualizaDBCanalWUC211()

            Case 27

            Case 30

                Call Mod_AtualizaDBCanalWCC201()

            Case 31

                Call Mod_AtualizaDBCanalWTC211()
            ' As above: these IDs write their details only when frmWMT305_Config is open.
            Case 36, 37, 38, 39, 41, 42
                'Salva dados da guia CONFIG (Details) 
                If MGE_CheckIsFormOpened("frmWMT305_Config") = True Then

                    Call frmWMT305_Config.FunBlnSalvarConfigDB_WMT305()

                End If
        End Select

        'End store data from the device

        Try
            If gobjFileStatus.FileSaved = False Then
                Call CmdFileSaveAs()
            Else

                ' Only the record current after opening is edited; an empty Equipamento table
                ' leaves EOF True, and no DataFinal is written.
                Dim rs As DAO.Recordset = gdbTrab.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)

                If Not rs.EOF Then

                    rs.Edit()

                    'Alterado para gravar a data/hora de finalização da monitoração
                    rs.Fields("DataFinal").Value = VB6.Format(Date.Now(), "d/M/yy HH:mm:ss")

                    ' The label is set only when frmSelecEquip is among the open forms; using the
                    ' default instance while it is closed would create it.
                    For Each frm As Form In My.Application.OpenForms
                        Select Case frm.Name
                            Case "frmSelecEquip"
                                frmSelecEquip.lblDataFinalF.Text = rs.Fields("DataFinal").Value
                        End Select
                    Next

                    rs.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)

                End If

                ' The recordset is closed before gdbTrab is closed and compacted, so nothing holds
                ' the file.
                rs.Close()

                'Alterar 01/04/2005  ***************************************************************
                'Necessário passar o comando como string, pois o compactadorBD utiliza o Jet Engine
                'do DAO. O Compactador fica bloqueado de realizar operações com o Provider OLEDB.
                'Gerando erro na atualização do BD.

                strFilePath = gobjFileStatus.FilePath

                strInitialFileName = gstrAppPathDB & "Trab.mdb"

                strFinalFileName = gobjFileStatus.FilePath

                ' CompactDatabase will not write over an existing file, so the working database is
                ' compacted into a temporary file beside the saved one, and the old saved file is
                ' replaced only once the new copy exists.
                Dim strTempFileName As String = strFinalFileName & ".tmp"
                If File.Exists(strTempFileName) Then File.Delete(strTempFileName)

                ' The saved name is the last backslash-separated part: "C:\dados\teste.mdb" splits
                ' into 3 parts, upper bound 2, giving "teste.mdb".
                Dim slistPathFile() As String = strFilePath.Split("\")
                Dim shIndex As Short = slistPathFile.GetUpperBound(0)
                Dim strSaveFileName As String = slistPathFile(shIndex)

                ' Jet cannot compact a database that is open, so gdbTrab is closed before
                ' compaction and reopened in the Finally.
                gdbTrab.Close()
                Try
                    DAODBEngine_definst.CompactDatabase(strInitialFileName, strTempFileName)
                    If File.Exists(strFinalFileName) Then Kill(strFinalFileName)
                    File.Move(strTempFileName, strFinalFileName)
                Finally
                    ' The Finally reopens Trab.mdb whether or not compaction succeeded, so gdbTrab
                    ' stays usable. If compaction fails, the old saved file has not been deleted
                    ' yet, and the error goes on to the outer Catch.
                    strFinalFileName = gstrAppPathDB & "Trab.mdb"
                    gdbTrab = DAODBEngine_definst.OpenDatabase(strFinalFileName)
                End Try

                ' The title, the FileSaved flag and the change marker are updated only after
                ' compaction succeeds, since an exception skips these lines.
                stBarTitle.Text = strSaveFileName

                gobjFileStatus.FileSaved = True
                Sub_IndicarMudanca(False)

            End If


        Catch ex As Exception
            ' Any exception reaching this point, from the save-as path or the compaction, shows
            ' message 139.
            Call MsgBox(GetStrings(139 + gintLanguage), MsgBoxStyle.Information)

        End Try
        '-------------------------------------------------------------------------------------------------------------------------
    End Sub

    ''' <summary>
    ''' Closes the current file without touching Trab.mdb. It offers to save under the same rule as
    ''' New, then clears the title and the status labels, the file path and gstrucPropTela, closes
    ''' every child window and sets gintENPort back to 502.
    ''' </summary>
    Private Sub mnuFileClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileClose.Click

        Dim blnReportIsOpened As Boolean
        If (gintOnLineStatus And 1) = 1 Then
            Call MsgBox(GetStrings(366 + gintLanguage), MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Same rule as New: an opened file that was never saved, or a saved file with Modified
        ' set.
        If (gobjFileStatus.FileOpened = True And gobjFileStatus.FileSaved = False) Or (gobjFileStatus.FileOpened = True And gobjFileStatus.FileSaved = True And gobjFileStatus.Modified) Then

            If mnuHistoryFilePath1.Visible Then
                mnuHistoryFilePath1.Visible = mnuHistoryFilePath1.Visible

            End If

            'Se não estiver on-line
            Dim intResult As MsgBoxResult = MsgBox(GetStrings(196 + gintLanguage), MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel)

            Select Case intResult
                Case MsgBoxResult.Yes
                    Call mnuFileSave_Click(mnuFileSave, New System.EventArgs)
                Case MsgBoxResult.No
                Case MsgBoxResult.Cancel
                    Exit Sub
            End Select
        End If

        Sub_EnableMenusStart(False)
        Sub_IndicarMudanca(False)
        Me.Text = "Garravel"
        stBarTitle.Text = Nothing
        stBarLblEquip.Text = Nothing
        stBarLblOnOff.Text = Nothing

        ' Only FileOpened is cleared here; FileSaved keeps its value until New or a later save
        ' changes it.
        gobjFileStatus.FileOpened = False
        sub_AjustaMenuToolBar(mnuFileSaveAs, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
        Dim AllChildForm() As Form = Me.MdiChildren

        Dim A As Integer = 0
        gobjFileStatus.FilePath = ""
        gstrucPropTela = Nothing

        If mnuHistoryFilePath1.Visible Then
            A = 0


        End If

        ' Unlike New, this closes every child window, frmWGE701 included.
        For A = 0 To AllChildForm.Length - 1
            AllChildForm(A).Close()
        Next A

        For Each frm As Form In My.Application.OpenForms
            Select Case frm.Name

                Case "frmReportViewer"
                    blnReportIsOpened = True


            End Select
        Next
        gintENPort = 502

    End Sub

    ''' <summary>
    ''' Shared by the Print menu item and the toolbar button; it only reports that the function is
    ''' not available.
    ''' </summary>
    Private Sub mnuFilePrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFilePrint.Click, _tbToolBar_Print.Click
        Call MsgBox("Função não disponível para este equipamento!", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Device ID 21 has no monitoring. For other devices, when the link is online,
    ''' gblnShowFormMonitoracao is set instead of showing the form; when offline, frmmonitoracao is
    ''' shown directly. Both cases then adjust the menu item and toolbar button with True flags.
    ''' </summary>
    Private Sub MonitoringToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMonitoracao.Click, _tbToolBar_Monitoracao.Click
        Dim GetIDLiga As Integer = 0
        Dim GetNomeEquipLiga As String = ""

        Call Sub_GetIDandNomeEqui(GetIDLiga, GetNomeEquipLiga)

        If GetIDLiga = 21 Then
            Call MsgBox("Função não disponível para este equipamento!", MsgBoxStyle.Information)

        Else
            'VerificaConexão: Retorna o estado da verificação:
            If (gintOnLineStatus And 1) = 1 Then

                gblnShowFormMonitoracao = True
            Else
                frmmonitoracao.Show()
            End If

            sub_AjustaMenuToolBar(mnuMonitoracao, Nothing, False, True, _tbToolBar_Monitoracao, Nothing, False, True)

        End If
    End Sub

    ''' <summary>
    ''' Me.Close raises FormClosing, where the save prompt and going offline are handled.
    ''' </summary>
    Private Sub mnuFileExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Leaving the program asks, as File > Close does, to save an opened file with changes; Cancel
    ''' keeps it running. An online link is taken offline first.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Here Yes calls cmdFileSave directly, No falls through and closes without saving, and
        ' only Cancel stops the close.
        If (gobjFileStatus.FileOpened = True And gobjFileStatus.FileSaved = False) Or (gobjFileStatus.FileOpened = True And gobjFileStatus.FileSaved = True And gobjFileStatus.Modified) Then
            Select Case MsgBox(GetStrings(196 + gintLanguage), MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel)
                Case MsgBoxResult.Yes
                    Call cmdFileSave()
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If
        ' Going offline comes after the prompt, so a cancelled close leaves the link up.
        If (gintOnLineStatus And 1) = 1 Then
            Call sub_GoOffline()
        End If
    End Sub

    ''' <summary>
    ''' The settings and the recent-file list go back to the INI file, which Sub_INISetup reads at
    ''' the next start.
    ''' </summary>
    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' FormClosed is raised only when the close was not cancelled, so settings are written
        ' once, on the way out.
        Call Sub_INISave(False)
    End Sub

    ''' <summary>
    ''' LayoutMdi arranges only the MDI child windows, not the toolbar or the status bar.
    ''' </summary>
    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TileVerticalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseAllToolStripMenuItem.Click
        Call sub_CloseFormsAbertos("")
    End Sub

    Private Sub ToolBarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolBarToolStripMenuItem.Click
        ' Visibility follows the item's Checked state as it stands when Click is raised.
        tbToolBar.Visible = ToolBarToolStripMenuItem.Checked
    End Sub

    Private Sub StatusBarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StatusBarToolStripMenuItem.Click
        sbStatusBar.Visible = StatusBarToolStripMenuItem.Checked
    End Sub

    ''' <summary>
    ''' The Edit menu acts on the text box that has the focus in the active child window.
    ''' </summary>
    Private Function FunTxt_TextoAtivo() As TextBoxBase
        ' Descends through nested container controls to the innermost focused control. With no
        ' active child, or a container whose ActiveControl is Nothing, the loop ends and TryCast
        ' gives Nothing.
        Dim objAtivo As Control = Me.ActiveMdiChild
        Do While TypeOf objAtivo Is ContainerControl
            objAtivo = CType(objAtivo, ContainerControl).ActiveControl
        Loop
        Return TryCast(objAtivo, TextBoxBase)
    End Function

    Private Sub UndoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem.Click
        ' Each edit handler calls FunTxt_TextoAtivo twice; both calls walk the same focus chain,
        ' so they return the same box unless focus moves in between.
        If FunTxt_TextoAtivo() IsNot Nothing Then FunTxt_TextoAtivo().Undo()
    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CutToolStripMenuItem.Click
        If FunTxt_TextoAtivo() IsNot Nothing Then FunTxt_TextoAtivo().Cut()
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyToolStripMenuItem.Click
        If FunTxt_TextoAtivo() IsNot Nothing Then FunTxt_TextoAtivo().Copy()
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PasteToolStripMenuItem.Click
        If FunTxt_TextoAtivo() IsNot Nothing Then FunTxt_TextoAtivo().Paste()
    End Sub

End Class
