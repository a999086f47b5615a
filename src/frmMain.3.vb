Option Compare Text
Option Explicit On

Imports System.Windows.Forms
Imports Microsoft.VisualBasic.Compatibility

Imports System.ComponentModel
Imports System.ComponentModel.BackgroundWorker


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " 'FILE' " 'FILE' '=====================================================================================================================
  
    Private Sub mnuFileOpen_Click(ByVal sender As Object, _
                                ByVal e As System.EventArgs) Handles mnuFileOpen.Click, _tbToolBar_Open.Click

        ' Bit 0 of gintOnLineStatus marks online mode. While it is set, no file can be opened,
        ' whatever the other bits hold.
        If (gintOnLineStatus And 1) Then
            '-> Version for online mode
            MsgBox(GetStrings(366 + gintLanguage), MsgBoxStyle.Information)

        Else
            '-> Version for off line mode
            If ((gobjFileStatus.FileOpened) And (Not gobjFileStatus.FileSaved)) Or _
                ((gobjFileStatus.FileOpened) And (gobjFileStatus.FileSaved) And (gobjFileStatus.Modified)) Then
                ' The prompt appears only for an opened file that was never saved, or one saved
                ' and then modified. Yes saves first. No goes on and drops the changes. Cancel
                ' leaves everything as it is.
                Select Case MsgBox(GetStrings(187 + gintLanguage), _
                                   MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel)
                    Case MsgBoxResult.Yes
                        Call mnuFileSave_Click(mnuFileSave, New System.EventArgs())
                    Case MsgBoxResult.Cancel
                        Exit Sub
                End Select
            End If
            Sub_OpenFile()
        End If

    End Sub

    '-> FUNÇÃO - Ajusta menus da janela principal

    '[pobjControl]=crl a ser ajustado
    '[pvarmnuVisible]=ajustar visibilidade de menu
    '[pvarmnuEnabled]=ajustar ativação de menu
    '[pvarmnuChecked]=ajustar checado de menu
    '[pvarToolBar]=crl a ser ajustado
    '[pvarcmdVisible]=ajustar visibilidade de botão
    '[pvarcmdEnabled]=ajustar ativação de botão
    '[pvarcmdChecked]=ajustar checado de botão
    Public Sub sub_AjustaMenuToolBar(Optional ByRef pobjControl As Object = Nothing, _
                                     Optional ByRef pvarmnuVisible As Object = Nothing, _
                                     Optional ByRef pvarmnuEnabled As Object = Nothing, _
                                     Optional ByRef pvarmnuChecked As Object = Nothing, _
                                     Optional ByRef pvarToolBar As Object = Nothing, _
                                     Optional ByRef pvarcmdVisible As Object = Nothing, _
                                     Optional ByVal pvarcmdEnabled As Object = Nothing, _
                                     Optional ByVal pvarcmdChecked As Object = Nothing)

        ' Holds the number of the last step reached (20, 120, 140, 220, 240). The error message
        ' shows it so the failing property can be found. 140 covers both Enabled and Checked of
        ' the menu item.
        Dim strProcName As String

        Try
            ' Each property is set only when its argument is given. An omitted argument leaves
            ' that property of the control unchanged.
            If Not IsNothing(pobjControl) Then
                With pobjControl
                    strProcName = CStr(120)
                    If Not IsNothing(pvarmnuVisible) Then
                        .Visible = pvarmnuVisible               '-> Tornando disponível ou invisivél o comando de menu
                    End If
                    strProcName = CStr(140)
                    If Not IsNothing(pvarmnuEnabled) Then
                        .Enabled = pvarmnuEnabled               '-> Tornando disponível ou invisivél o comando de menu
                    End If
                    If Not IsNothing(pvarmnuChecked) Then
                        .Checked = pvarmnuChecked               '-> Checando o comando de menu
                    End If
                End With
            End If
            ' Set even when no menu control is passed, so the error message always has a step
            ' number.
            strProcName = CStr(20)
            '-> Apresentando objetos
            If Not IsNothing(pvarToolBar) Then
                With pvarToolBar
                    strProcName = CStr(220)
                    If Not IsNothing(pvarcmdVisible) Then
                        .Visible = pvarcmdVisible               '-> Tornando disponível ou invisivél o comando na barra
                    End If
                    strProcName = CStr(240)
                    If Not IsNothing(pvarcmdEnabled) Then
                        .Enabled = pvarcmdEnabled               '-> Tornando disponível ou invisivél o comando na barra
                    End If
                    If Not IsNothing(pvarcmdChecked) Then
                        .checked = pvarcmdChecked               '-> checar o comando na barra
                    End If
                End With

            End If

        Catch mError As Exception

            MessageBox.Show(GetStrings(188 + gintLanguage) + " " + strProcName, _
                              GetStrings(103 + gintLanguage), MessageBoxButtons.OK)

        End Try

    End Sub

    '-----------------------------------------------------------------
    '-> PROCEDIMENTO - Habilitar ou desabilitar menu principal e barras
    '-----------------------------------------------------------------
    Public Sub Sub_EnableMenusStart(ByVal pblnEnable As Boolean)

        '--> Ajustando geral
        Call sub_AjustaMenuToolBar(mnuMonitoracao, , pblnEnable, , _tbToolBar_Monitoracao, , pblnEnable)
        Call sub_AjustaMenuToolBar(mnuConfiguracao, , pblnEnable, , _tbToolBar_Configuracao, , pblnEnable)
        ' Items without a toolbar button pass only the menu control. Visible and Checked are never
        ' touched here.
        Call sub_AjustaMenuToolBar(mnuFileClose, , pblnEnable)
        Call sub_AjustaMenuToolBar(mnuFilePrint, , pblnEnable, , _tbToolBar_Print, , pblnEnable)
        Call sub_AjustaMenuToolBar(MnuMonitAlarms, , pblnEnable)
        Call sub_AjustaMenuToolBar(mnuGrafico, , pblnEnable, , _tbToolBar_Grafico, , pblnEnable)
        Call sub_AjustaMenuToolBar(mnuEquipamento, , pblnEnable)

    End Sub
    '-----------------------------------------------------------------
    '-> PROCEDIMENTO - Abrir arquivo
    '-----------------------------------------------------------------
    Public Sub Sub_OpenFile()

        ' Copies the chosen .wbs file into Trab.mdb, the working database. On any failure Trab.mdb
        ' is rebuilt from Branco.mdb.
        Dim intResp As Integer

        '-> Loading common dialog box
        Dim diaAbrir As New System.Windows.Forms.OpenFileDialog
        Dim nfile As String
        Dim strKind As String
        Dim strPath As String
        Dim str As String
        Dim strcaminho1 As String
        Dim strcaminho2 As String
        Dim strfileModel As String
        Dim strPathAndFName As String
        Dim strArquivo As String
        Dim strtwo As String
        Dim strArray() As String
        Dim shtMax As Short
        Dim intX As Integer

        Dim rsAux As DAO.Recordset
        Dim blnTrabFechado As Boolean = False


        Try

            diaAbrir.InitialDirectory = gstrAppPath & "Working"
            diaAbrir.Filter = "Files (*.wbs)|*.wbs"
            diaAbrir.FilterIndex = 2 'excluded: All (*.*)|*.*
            diaAbrir.RestoreDirectory = True

            '-> Título janela
            diaAbrir.Title = GetStrings(189 + gintLanguage)

            ' When the dialog is cancelled nothing changes: the menus, title and working database
            ' stay as they were.
            If diaAbrir.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then

                nfile = diaAbrir.FileName

                ' The wait cursor has to be cleared on every exit: the validation exit, the normal
                ' end and the error path.
                Application.UseWaitCursor = True

                '-> Ajustando menus
                Sub_EnableMenusStart(False)

                '-> Initializing status
                Sub_IndicarMudanca(False)     '-> Sem mudança

                Me.Text = "Garravel"
                stBarTitle.Text = Nothing
                stBarLblEquip.Text = Nothing
                stBarLblOnOff.Text = Nothing

                '-> Fechando todas as telas
                Dim frmTemp As Form
                ' All child windows are closed before the working database is replaced.
                For Each frmTemp In Me.MdiChildren
                    frmTemp.Close()
                Next

                '-> Variaveis de trabalho
                strPathAndFName = nfile                                     '-> Fullname arquivo aberto
                strcaminho1 = gstrAppPathDB & "Trab.mdb"

                strcaminho2 = Dir(gstrAppPathDB & "Trab.mdb")

                ' For "C:\A\B\site.wbs": strArquivo = "site.wbs" and strPath = "C:\A\B\" with the
                ' trailing backslash kept.
                strArray = nfile.Split("\")
                shtMax = strArray.GetUpperBound(0)
                strArquivo = strArray(shtMax)       'Arquivo
                '-> Apresentando barra de titulo Wconfig-Arquivo aberto
                stBarTitle.Text = strArquivo
                strPath = ""
                For intX = 0 To strArray.GetUpperBound(0) - 1
                    strPath = strPath & strArray(intX) & "\"
                Next
                strArray = strArquivo.Split(".")

                ' Only the text before the first dot is kept, so "a.b.wbs" gives "a".
                strtwo = strArray(0)
                ' This check runs before gdbTrab is closed. If it fails, the current working
                ' database stays open, but the menus stay disabled and the title stays cleared.
                If Not FunBln_CorrigeArquivoAberto(nfile) Then
                    Application.UseWaitCursor = False
                    Exit Sub
                End If
                gobjFileStatus.FilePath = strPathAndFName                    '-> Load abrir arquivo windows

                ' The screen properties are cleared before the new file replaces the working database.
                gstrucPropTela = Nothing
                '-> Fechando arquivo de banco de dados
                gdbTrab.Close()
                blnTrabFechado = True

                ' gdbTrab must already be closed so Trab.mdb can be deleted. CompactDatabase fails
                ' when its destination file already exists.
                If StrComp(strcaminho2, "Trab.mdb", CompareMethod.Text) = 0 Then
                    Kill(gstrAppPathDB & "Trab.mdb")
                End If

                ' Trab.mdb becomes a compacted copy of the chosen file. Later edits go to this
                ' copy, not to the chosen file.
                Call DAODBEngine_definst.CompactDatabase(strPathAndFName, strcaminho1)

                '-> Criando novo Trab.mdb
                strcaminho1 = gstrAppPathDB & "Trab.mdb"
                ' From here on gdbTrab points to the copy of the opened file.
                gdbTrab = DAODBEngine_definst.OpenDatabase(strcaminho1)
                blnTrabFechado = False

                '-> Flag controla flag activechilddialogs para createmenus
                gintFlagControl = 1

                Dim ItemFile = ""
                Dim ItemDate As String = ""
                Call Sub_GetFileTagAndDateTime(ItemFile, ItemDate)

                gstrArquivoConfigAtual = ItemFile
                '-> Inserir dados sobre a gravação do ficheiro

                rsAux = gdbTrab.OpenRecordset("Information", DAO.RecordsetTypeEnum.dbOpenDynaset)
                ' Each open adds a new row to the Information table. It holds the running program
                ' version and the current time, not the version that wrote the file.
                rsAux.AddNew()
                rsAux.Fields("VersionMajor").Value = My.Application.Info.Version.Major
                rsAux.Fields("VersionMinor").Value = My.Application.Info.Version.Minor
                rsAux.Fields("VersionBuild").Value = My.Application.Info.Version.Build
                rsAux.Fields("Revision").Value = My.Application.Info.Version.Revision
                rsAux.Fields("Data").Value = Date.Now
                rsAux.Update()
                rsAux.Close()


                '---------------------
                If Not nfile = gstrAppPath & gcstDNUntitled & ".wbs" Then
                    '-> Copiar o path e nome aberto para história de arquivos
                    '-> Load arquivo na historia de arquivos abertos
                    Sub_AddFileHistory(strPath, strArquivo)

                End If


                ' --> Apresentacao da tela de selecao de equipamentos
                intResp = 0 : strKind = ""
                ' intResp starts at 0. If it stays 0 or returns an unlisted code, Case Else
                ' applies and no selection window is shown.
                Call Sub_GetIDandNomeEqui(intResp, strKind)

                Application.UseWaitCursor = False

                Select Case intResp
                    Case 1, 5, 6 'NTCX:Wind, Sther, NTCX, NTCX2, NTCX3, NTCX2 CMB E PLUS
                        'Alimenta Combo com as estações reconhecidas no arquivo aberto
                        frmSelecEquip.Show()

                    Case 2, 26  'Ubiquity 2001 e 1007 (Ubiquity/Ubiquity Light)
                        'Alimenta Combo com as estações reconhecidas no arquivo aberto
                        frmSelecEquip.Show()

                    ' Type 3 is the only listed code that opens no selection window.
                    Case 3
                        'Não mostra essa tela para RTRS -> Sete tipos de Estações
                    Case 4  'Ubiquity XE und MX
                        'Alimenta Combo com as estações reconhecidas no arquivo aberto
                        frmSelecEquip.Show()

                    Case 10 'MOM & MMU
                        'Alimenta Combo com as estações reconhecidas no arquivo aberto
                        frmSelecEquip.Show()

                    Case 11 'GTW2000
                        frmSelecEquip.Show()
                    Case 12, 13, 14, 15 ' TX, TP, TN, TNX, TPX, SWAP
                        'Alimenta Combo com as estações reconhecidas no arquivo aberto
                        frmSelecEquip.Show()
                    Case 19, 34             'Active TX, Micro Active TX
                        'Alimenta Combo com as estações reconhecidas no arquivo aberto
                        frmSelecEquip.Show()
                    Case 21             'BOOSTER-II
                        'Alimenta Combo com as estacoes reconhecidas no arquivo aberto
                        frmSelecEquip.Show()
                    Case 22, 40  'NTC++
                        'Alimenta Combo com as estações reconhecidas no arquivo aberto
                        frmSelecEquip.Show()
                    Case 24, 25 'Ntc, Ntc/Ntc+
                        'Alimenta Combo com as estações reconhecidas no arquivo aberto
                        frmSelecEquip.Show()
                    Case 27 'RBS3011
                        frmSelecEquip.Show()
                    Case 30 'GSU & GSU2
                        'Alimenta Combo com as estações reconhecidas no arquivo aberto
                        frmSelecEquip.Show()
                    Case 31 ' WinDor
                        '-> Apresentacao da tela de selecao de estacao
                        frmSelecEquip.Show()

                    Case 36 'HRU
                        'Alimenta Combo com as estações reconhecidas no arquivo aberto
                        frmSelecEquip.Show()

                    Case 37, 38, 39, 41, 42  'conversor, TPN, TnX e RBS3000, Sth
                        frmSelecEquip.Show()            'MDI CHILD

                    Case Else
                        'Não faz nada

                End Select

                '-> Ajustando opções de GERENCIAR...
                Call sub_AjustaMenuToolBar(mnuConfiguracao, , False, , , )
                ' The Configuration menu is disabled here for every equipment type. Save As is
                ' enabled.
                Call sub_AjustaMenuToolBar(mnuFileSaveAs, , True)

                ' With FileSaved set, the save prompt on the next open appears only if Modified
                ' becomes true.
                gobjFileStatus.FileOpened = True    '-> Flag de arquivo foi aberto
                gobjFileStatus.FileSaved = True     '-> Flag de arquivo foi salvo (porque acabou de abrir)

                If gobjFileStatus.Modified Then '-> Flag de arquivo modificado
                    stBarLblStatusFileModify.Text = GetStrings(191 + gintLanguage)   '-> Mostrando msg de arquivo modificado
                Else
                    stBarLblStatusFileModify.Text = ""
                End If
            End If

        Catch mError As Exception
        
            ' Any failure after the dialog ends here. That includes validation errors, compaction
            ' and the version row insert.
            MsgBox(GetStrings(190 + gintLanguage), MsgBoxStyle.Information)

            '-> recuperar a situação original do Garravel
            '-> Ajustando menus
            Call Sub_EnableMenusStart(False)

            '-> Initializing status
            Call Sub_IndicarMudanca(False)     '-> Sem mudança

            Me.Text = "Garravel"
            stBarTitle.Text = Nothing
            stBarLblEquip.Text = Nothing
            stBarLblOnOff.Text = Nothing

            '-> Fechando todas as telas
            Dim frmTemp As Form
            For Each frmTemp In Me.MdiChildren
                frmTemp.Close()
            Next

            '-> Carga de valor nulo
            str = ""
            '-> Fechando o acesso às tabelas
            If Not blnTrabFechado Then gdbTrab.Close()

            '-> Apagando arquivo Trab.mdb
            str = Dir(gstrAppPathDB & "Trab.mdb")

            ' Same existence check as in the normal path. Kill raises an error for a missing file.
            If StrComp(str, "Trab.mdb", CompareMethod.Text) = 0 Then
                Kill(gstrAppPathDB & "Trab.mdb")
            End If
            '-> Recriando Trab.mdb com conteudo original
            '-> Tipo de arquivo
            strfileModel = 3
            '-> Compactar o original Branco.mdb em trab.mdb
            strcaminho1 = gstrAppPathDB & "Branco.mdb"
            strcaminho2 = gstrAppPathDB & "Trab.mdb"

            ' Rebuilds the working database from the blank template. The user's selection is
            ' dropped and the program returns to the no-file state.
            Call DAODBEngine_definst.CompactDatabase(strcaminho1, strcaminho2)

            '-> Abre o Trab.mdb que é a reprodução do arquivo aberto de trabalho do Garravel
            gdbTrab = DAODBEngine_definst.OpenDatabase(strcaminho2)

            ' The normal path clears the cursor at a later step, and that step is skipped when an
            ' error occurs.
            Application.UseWaitCursor = False


        End Try

    End Sub

#End Region 'FILE

 
End Class
