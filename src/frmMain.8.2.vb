Option Compare Text

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Public Function Funbln_OpenRecentFile() As Boolean
        Dim strDB1 As String
        Dim strDB2 As String
        Dim intACount As Integer = 0
        Dim strFileRecent As String
        Dim strFlagStatus As String

        ' ---> Indica que o ponteiro do mouse deve ser modificado 
        ' ---> Indicates that the mouse pointer should be changed 
        Application.UseWaitCursor = True

        If (gobjFileStatus.FileFromRecentFileList) Then

            ' Path and name are joined with no separator, so history paths must end with a
            ' backslash, as the one built below does.
            strFileRecent = gstrFileHistoryPath(gobjFileStatus.RecentFileNo) & gstrFileHistoryName(gobjFileStatus.RecentFileNo)

            If (My.Computer.FileSystem.FileExists(gstrFileHistoryPath(gobjFileStatus.RecentFileNo) & gstrFileHistoryName(gobjFileStatus.RecentFileNo))) = True Then

                'CORRIGE O ARQUIVO CASO ESTEJA COM ERRO DE COMPATIBILIDADE 
                ' --- ALTERADO EM 08/07/2010 ---
                strDB1 = strFileRecent

                'Verifica se esta aberto o banco de trabalho (Trab.mdb)
                strDB2 = gstrAppPathDB & gcstDBTrab
                ' Dir returns the file name only when the working database exists. Checking here,
                ' before it is closed, tells the delete step below whether there is a file to
                ' remove.
                strFlagStatus = Dir(gstrAppPathDB & gcstDBTrab)

                Dim DescFile() As String = strFileRecent.Split("\"c)
                Dim TamDescFile As Short = CShort(DescFile.GetUpperBound(0))
                Dim StrFile As String = DescFile(TamDescFile)
                stBarTitle.Text = StrFile

                Dim StrPathFile As String = ""
                ' Rebuilds the folder with a trailing backslash. For "C:\Cfg\plant.wbs" this gives
                ' "C:\Cfg\", and StrFile holds "plant.wbs".
                For intACount = 0 To DescFile.GetUpperBound(0) - 1
                    StrPathFile = StrPathFile & DescFile(intACount) & "\"
                Next intACount

                ' Only the text before the first dot is kept, so "plant.wbs" gives "plant" and
                ' "a.b.wbs" gives "a".
                DescFile = StrFile.Split("."c)
                Dim titlemnuArqHist As String = DescFile(0)

                'Abre o arquivo e corrige erros de abertura 
                ' --- ALTERADO EM 08/07/2010 ---

                If Not (FunBln_CorrigeArquivoAberto(strFileRecent)) Then

                    ' --- ALTERADO EM 08/07/2010 ---
                    'Indica que o ponteiro do mouse deve ser modificado 
                    'Indicates that the mouse pointer should be changed 
                    Application.UseWaitCursor = False

                    Exit Function

                End If

                ' The working database is closed first because it is deleted and rebuilt below.
                ' Kill and CompactDatabase need the file released, and CompactDatabase will not
                ' write over an existing destination.
                gdbTrab.Close()

                'Exclui o arquivo caso este esteja aberto e nao tenha sido correto o erro
                If StrComp(strFlagStatus, gcstDBTrab, vbTextCompare) = 0 Then
                    ' Deleting the old working copy clears the path for CompactDatabase, which
                    ' writes a fresh compacted copy of the chosen file there.
                    Kill(gstrAppPathDB & gcstDBTrab)
                End If

                'Compacta e Repara o banco de dados
                DAODBEngine_definst.CompactDatabase(strDB1, strDB2)

                ' --- ALTERADO EM 08/07/2010 ---
                strDB2 = gstrAppPathDB & gcstDBTrab

                'seta flag de abertura de arquivo configuracao e atualiza barra de titulo
                gdbTrab = DAODBEngine_definst.OpenDatabase(strDB2)

                ' Set only once the file has been opened.
                gobjFileStatus.FilePath = strDB1

                gintFlagControl = giOpenFileConfig
                gobjFileStatus.FileOpened = True
                Sub_EnableMenusStart(True)
                gobjFileStatus.FileSaved = True
                Sub_IndicarMudanca(False)

                'Armazena o Path e nome do arquivo aberto
                ' --- ALTERADO EM 08/07/2010 ---
                Dim StrPathOpenFile As String = ""
                Dim StrNameOpenFile As String = ""
                Sub_GetFileTagAndDateTime(StrPathOpenFile, StrNameOpenFile)
                gstrArquivoConfigAtual = StrPathOpenFile

                'Salva informacoes referentes ao arquivo aberto
                Dim recInformation As DAO.Recordset
                recInformation = gdbTrab.OpenRecordset("Information", DAO.RecordsetTypeEnum.dbOpenDynaset)
                recInformation.AddNew()

                'Obtem o numero da versao da aplicacao
                recInformation.Fields("VersionMajor").Value = My.Application.Info.Version.Major
                recInformation.Fields("VersionMinor").Value = My.Application.Info.Version.Minor
                recInformation.Fields("VersionBuild").Value = My.Application.Info.Version.Build
                recInformation.Fields("Revision").Value = My.Application.Info.Version.Revision
                recInformation.Fields("Data").Value = Now()

                recInformation.Update()
                recInformation.Close()

                'Adiciona o nome do arquivo a lista de arqivos mais recentes a abrir
                If strFileRecent <> gstrAppPath & gcstDNUntitled & ".wbs" Then
                    Call Sub_AddFileHistory(StrPathFile, StrFile)
                End If

                Dim intEquipID As Integer = 0
                Dim strEquipName As String = ""
                Dim strTableNameModbus As String = ""

                Call Sub_GetIDandNomeEqui(intEquipID, strEquipName)
                ' The table name is the equipment name plus "_Modbus", so "ABC" gives
                ' "ABC_Modbus". The same name is used in both databases.
                strTableNameModbus = strEquipName & "_Modbus"

                'Atualiza o banco de dados Trab
                Call ModSub_CopiaTabela(strTableNameModbus, gdbConst, gdbTrab, gstrAppPathDB, gcstDBTrab, strTableNameModbus)

                'Atualiza os parametros de configuracao para o equipamento selecionado
                Select Case intEquipID
                    Case giWUI211_Normal, giWUI211_0800TO26, giWUI211_DEMO
                        frmSelecEquip.Show()
                    Case giWUC711Modbus, giWUC712_2400_Canais_Error
                        frmSelecEquip.Show()
                    Case giWMP511_NoPrese_Normal
                        frmSelecEquip.Show()
                    Case 10
                        frmSelecEquip.Show()
                    Case giWMB101
                        frmSelecEquip.Show()
                    Case giWUC401_Prot2_DBlocos To giWUC401T_M_Prot2_DBlocos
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

                ' --- ALTERADO EM 08/07/2010 ---
                Call sub_AjustaMenuToolBar(mnuConfiguracao, Nothing, False, Nothing, Nothing, Nothing, Nothing, Nothing)
                Call sub_AjustaMenuToolBar(mnuFileSaveAs, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

                Funbln_OpenRecentFile = True

            End If

        End If

        ' ---> Indica que o ponteiro do mouse deve ser modificado 
        ' ---> Indicates that the mouse pointer should be changed 
        Application.UseWaitCursor = False

    End Function

    ''' <summary>
    ''' Option Compare Text makes these comparisons case-insensitive, so "C:\CFG\" matches
    ''' "c:\cfg\". Slots 0 to 3 are searched and the first match wins.
    ''' </summary>
    Private Function Funbln_FileinRecentList(ByRef pintRecentFileNo As Integer, ByVal pstrFilePath As String, ByVal pstrFileName As String) As Boolean
        Dim lintaux As Integer = 0

        For lintaux = 0 To 3
            If (pstrFilePath = gstrFileHistoryPath(lintaux)) And (pstrFileName = gstrFileHistoryName(lintaux)) Then
                pintRecentFileNo = lintaux
                Return True
            End If
        Next
        pintRecentFileNo = -1
        Return False
    End Function

    Private Sub mnuHistoryFilePath1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHistoryFilePath1.Click
        Dim intACount As Integer
        Dim Msg As MsgBoxResult
        Dim frmform As Form

        ' ---> Indica que o ponteiro do mouse deve ser modificado 
        ' ---> Indicates that the mouse pointer should be changed 
        Application.UseWaitCursor = True

        On Error GoTo Trapping

        ' The slot counts as empty only when both path and name are empty.
        If (Len(gstrFileHistoryPath(1) & gstrFileHistoryName(1)) = 0) Then
            'Muda a seq. de ordenamento dos ultimos arquivos
            For intACount = 1 To 3
                ' The loop reads slot intACount + 1, up to 4, so the history arrays need an upper
                ' bound of at least 4.
                If (Len(Me.mnuHistoryFilePath1.Text)) > 0 Then
                    gstrFileHistoryPath(intACount) = gstrFileHistoryPath(intACount + 1)
                    gstrFileHistoryName(intACount) = gstrFileHistoryName(intACount + 1)

                    Me.mnuHistoryFilePath1.Text = intACount + 1 & ". " & Me.mnuHistoryFilePath1.Text

                    Me.mnuHistoryFilePath1.Visible = True
                End If
            Next intACount
        Else

            'FECHA TODAS AS JANELAS e Abre o arquivo selecionado 
            gobjFileStatus.RecentFileNo = 1
            gobjFileStatus.SetFileFromRecentFileList(True, 1)

            ' The comparison is by text, so reselecting the open file in different letter case
            ' also does nothing.
            If Not (gobjFileStatus.FilePath = gstrFileHistoryPath(1) & gstrFileHistoryName(1)) Then
                ' --- ALTERADO EM 09/07/2010 ---
                If (gintOnLineStatus And giONLINE) Then
                    'Led indica que esta on_line
                    MsgBox(GetStrings(366 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    Exit Sub
                End If

                ' And binds tighter than Or. The prompt appears when the file is open and unsaved,
                ' or open, saved and modified since.
                If gobjFileStatus.FileOpened And Not gobjFileStatus.FileSaved Or gobjFileStatus.FileOpened And gobjFileStatus.FileSaved And gobjFileStatus.Modified Then
                    Msg = MsgBox(GetStrings(187 + gintLanguage), MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore)

                    ' Cancel leaves the current file and windows as they are.
                    If Msg = MsgBoxResult.Cancel Then
                        Application.UseWaitCursor = False
                        Exit Sub
                    End If
                    If Msg = MsgBoxResult.Yes Then
                        Call mnuFileSave_Click(mnuFileSave, New System.EventArgs)
                    End If
                End If

                Call Sub_EnableMenusStart(False)
                Call Sub_IndicarMudanca(False)
                Me.Text = gcstTituloPrincipal
                stBarTitle.Text = vbNullString
                stBarLblEquip.Text = vbNullString
                stBarLblOnOff.Text = vbNullString
                gstrucPropTela = Nothing

                ' MdiChildren returns an array, so closing forms during the loop does not disturb
                ' it.
                For Each frmform In Me.MdiChildren
                    frmform.Close()
                Next frmform

                ' Funbln_OpenRecentFile reads the slot number and the recent-list flag, so these
                ' must be set before the call.
                gobjFileStatus.RecentFileNo = 1
                gobjFileStatus.SetFileFromRecentFileList(True, 1)

                If Funbln_OpenRecentFile() = False Then
                    Exit Sub
                End If
            End If
        End If

        ' ---> Indica que o ponteiro do mouse deve ser modificado 
        ' ---> Indicates that the mouse pointer should be changed 
        Application.UseWaitCursor = False

        Exit Sub
Trapping:    ' Rotina de erro caso 
        ' Ocorre erro se um formulario for aberto mas nao fisicamente
        Application.UseWaitCursor = False
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        Exit Sub
    End Sub

    Private Sub mnuHistoryFilePath2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHistoryFilePath2.Click
        Dim intACount As Integer
        Dim Msg As MsgBoxResult
        Dim frmform As Form

        ' ---> Indica que o ponteiro do mouse deve ser modificado 
        ' ---> Indicates that the mouse pointer should be changed 
        Application.UseWaitCursor = True

        On Error GoTo Trapping

        If (Len(gstrFileHistoryPath(2) & gstrFileHistoryName(2)) = 0) Then
            'Muda a seq. de ordenamento dos ultimos arquivos
            For intACount = 2 To 3
                If (Len(Me.mnuHistoryFilePath2.Text)) > 0 Then
                    gstrFileHistoryPath(intACount) = gstrFileHistoryPath(intACount + 1)
                    gstrFileHistoryName(intACount) = gstrFileHistoryName(intACount + 1)

                    Me.mnuHistoryFilePath2.Text = intACount + 1 & ". " & Me.mnuHistoryFilePath2.Text

                    Me.mnuHistoryFilePath2.Visible = True
                End If
            Next intACount
        Else
            'FECHA TODAS AS JANELAS e Abre o arquivo selecionado 
            If Not (gobjFileStatus.FilePath = gstrFileHistoryPath(2) & gstrFileHistoryName(2)) Then
                ' --- ALTERADO EM 09/07/2010 ---
                If (gintOnLineStatus And giONLINE) Then
                    'Led indica que esta on_line
                    MsgBox(GetStrings(366 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    Exit Sub
                End If

                If gobjFileStatus.FileOpened And Not gobjFileStatus.FileSaved Or gobjFileStatus.FileOpened And gobjFileStatus.FileSaved And gobjFileStatus.Modified Then
                    Msg = MsgBox(GetStrings(187 + gintLanguage), MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore)
                    If Msg = MsgBoxResult.Cancel Then
                        Application.UseWaitCursor = False
                        Exit Sub
                    End If
                    If Msg = MsgBoxResult.Yes Then
                        Call mnuFileSave_Click(mnuFileSave, New System.EventArgs)
                    End If
                End If

                Call Sub_EnableMenusStart(False)
                Call Sub_IndicarMudanca(False)
                Me.Text = gcstTituloPrincipal
                stBarTitle.Text = vbNullString
                stBarLblEquip.Text = vbNullString
                stBarLblOnOff.Text = vbNullString
                gstrucPropTela = Nothing

                For Each frmform In Me.MdiChildren
                    frmform.Close()
                Next frmform

                gobjFileStatus.RecentFileNo = 2
                gobjFileStatus.SetFileFromRecentFileList(True, 2)

                If Funbln_OpenRecentFile() = False Then
                    Exit Sub
                End If
            End If
        End If

        ' ---> Indica que o ponteiro do mouse deve ser modificado 
        ' ---> Indicates that the mouse pointer should be changed 
        Application.UseWaitCursor = False

        Exit Sub
Trapping:    ' Rotina de erro caso 
        ' Ocorre erro se um formulario for aberto mas nao fisicamente
        Application.UseWaitCursor = False
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        Exit Sub
    End Sub

    Private Sub mnuHistoryFilePath3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHistoryFilePath3.Click
        Dim intACount As Integer
        Dim Msg As MsgBoxResult
        Dim frmform As Form

        ' ---> Indica que o ponteiro do mouse deve ser modificado 
        ' ---> Indicates that the mouse pointer should be changed 
        Application.UseWaitCursor = True

        On Error GoTo Trapping

        If (Len(gstrFileHistoryPath(3) & gstrFileHistoryName(3)) = 0) Then
            'Muda a seq. de ordenamento dos ultimos arquivos
            For intACount = 3 To 3
                If (Len(Me.mnuHistoryFilePath3.Text)) > 0 Then
                    gstrFileHistoryPath(intACount) = gstrFileHistoryPath(intACount + 1)
                    gstrFileHistoryName(intACount) = gstrFileHistoryName(intACount + 1)

                    Me.mnuHistoryFilePath3.Text = intACount + 1 & ". " & Me.mnuHistoryFilePath3.Text
                    Me.mnuHistoryFilePath3.Visible = True
                End If
            Next intACount

            If (mnuHistoryFilePath3.Visible = True) Then
                Me.SepHistoryFilePath3.Visible = True
            End If

        Else
            'FECHA TODAS AS JANELAS e Abre o arquivo selecionado
            gobjFileStatus.RecentFileNo = 3
            gobjFileStatus.SetFileFromRecentFileList(True, 3)

            If Not (gobjFileStatus.FilePath = gstrFileHistoryPath(3) & gstrFileHistoryName(3)) Then
                ' --- ALTERADO EM 09/07/2010 ---
                If (gintOnLineStatus And giONLINE) Then
                    'Led indica que esta on_line
                    MsgBox(GetStrings(366 + gintLanguage), MsgBoxStyle.Information)
                    Application.UseWaitCursor = False
                    Exit Sub
                End If

                If gobjFileStatus.FileOpened And Not gobjFileStatus.FileSaved Or gobjFileStatus.FileOpened And gobjFileStatus.FileSaved And gobjFileStatus.Modified Then
                    Msg = MsgBox(GetStrings(187 + gintLanguage), MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore)
                    If Msg = MsgBoxResult.Cancel Then
                        Application.UseWaitCursor = False
                        Exit Sub
                    End If
                    If Msg = MsgBoxResult.Yes Then
                        Call mnuFileSave_Click(mnuFileSave, New System.EventArgs)
                    End If
                End If

                Call Sub_EnableMenusStart(False)
                Call Sub_IndicarMudanca(False)
                Me.Text = gcstTituloPrincipal
                stBarTitle.Text = vbNullString
                stBarLblEquip.Text = vbNullString
                stBarLblOnOff.Text = vbNullString
                gstrucPropTela = Nothing

                For Each frmform In Me.MdiChildren
                    frmform.Close()
                Next frmform

                gobjFileStatus.RecentFileNo = 3
                gobjFileStatus.SetFileFromRecentFileList(True, 3)
                'Abre o arquivo selecionado
                If Funbln_OpenRecentFile() = False Then
                    Exit Sub
                End If
            End If
        End If

        ' ---> Indica que o ponteiro do mouse deve ser modificado 
        ' ---> Indicates that the mouse pointer should be changed 
        Application.UseWaitCursor = False

        Exit Sub
Trapping:    ' Rotina de erro caso 
        ' Ocorre erro se um formulario for aberto mas nao fisicamente
        Application.UseWaitCursor = False
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Looks up the type by ProductName and form name, ignoring case. With throwOnError True, an
    ''' unknown name raises instead of returning Nothing. Without an assembly name, only the calling
    ''' assembly and mscorlib are searched.
    ''' </summary>
    Public Function CarregaForm(ByVal FormName As String) As Form
        Return DirectCast(Activator.CreateInstance(Type.[GetType](Application.ProductName & "." & FormName, True, True)), Form)
    End Function

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim f As New Form

        ' A form added to Controls must not be top-level, because Controls.Add refuses a top-level
        ' form.
        f.TopLevel = False
        Me.Controls.Add(f)

        f.Dock = DockStyle.Right
        f.Show()
    End Sub

#Region "bgwThread_Comm_1B"
    ''' <summary>
    ''' ReportProgress(0) marks the request going out and ReportProgress(1) marks its end. The
    ''' ProgressChanged handler maps these to the Rx and Tx lights.
    ''' </summary>
    Private Sub bgwThread_Comm_1B_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwThread_Comm_1B.DoWork
        Dim intStatus As Integer = 0

        bgwThread_Comm_1B.ReportProgress(0)

        If Funbln_UpdateTabelaModbusCmd1B(intStatus) <> True Then
            ' e.Result is set only on failure. On success it stays Nothing, which the late-bound
            ' test e.Result = 0 treats as 0.
            e.Result = intStatus
        End If

        bgwThread_Comm_1B.ReportProgress(1)
    End Sub

    ''' <summary>
    ''' Runs on the thread that started the worker, so the status bar can be touched here but not in
    ''' DoWork.
    ''' </summary>
    Private Sub bgwThread_Comm_1B_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwThread_Comm_1B.ProgressChanged
        If e.ProgressPercentage = 1 Then
            sbarLbl_Rx.Image = My.Resources.CommLightOff1
            sbarLbl_Tx.Image = My.Resources.CommLightOn1
        Else
            sbarLbl_Rx.Image = My.Resources.CommLightOn1
            sbarLbl_Tx.Image = My.Resources.CommLightOff1
        End If
    End Sub

    Private Sub bgwThread_Comm_1B_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwThread_Comm_1B.RunWorkerCompleted
        Dim blnFlagCommOK As Boolean = False
        Dim intEquipID As Integer = 0
        Dim strEquipName As String = ""

        Call Sub_GetIDandNomeEqui(intEquipID, strEquipName)

        ' Reading e.Result rethrows any exception raised in DoWork.
        If e.Result = 0 Then
            'Modifica status para indicar comunicacao ok
            blnFlagCommOK = True

            ' Each bit of gintOnLineStatus marks an open screen to refresh. Each update replaces
            ' blnFlagCommOK, so only the last one applied is kept, and funBln_ScreenAnimation at
            ' the end replaces it again.
            If gintOnLineStatus And giBANCO Then
                'Seta flag para indicar que e necessario atualizar banco Trab
                'Grava as informacoes atualizadas na tabela
                blnFlagCommOK = frmmonitoracao.Funbln_AtualizaCamposDataGrid
            End If

            'Atualiza a mensagem de erro de comunicacao da tela em operaca
            If gintOnLineStatus And giALARMES Then
                blnFlagCommOK = frmMonit_Alarmes.funblnUpdateStatusALarm
            End If

            If gintOnLineStatus And giGRAFICOS Then
                'Atualiza o grafico caso esteja ativo
                If (intEquipID = giWUI211_Normal Or intEquipID = giWUI211_0800TO26 Or intEquipID = giWUI211_DEMO) Then
                    ' The chart receives the inverse of the previous update's result.
                    blnFlagCommOK = frmWUI211_Chart.FunblnUpdateChartWUI211((Not (blnFlagCommOK)))
                ElseIf (intEquipID = giWMP511_NoPrese_Normal) Then
                    blnFlagCommOK = frmVBChartWMP511.FunblnUpdateChartWMP511((Not (blnFlagCommOK)))
                ElseIf (intEquipID = giWUC711Modbus) Then
                    blnFlagCommOK = frmWUC711_Chart.FunblnUpdateChartWUC711((Not (blnFlagCommOK)))
                ElseIf (intEquipID = giWUC712_2400_Canais_Error) Then
                    blnFlagCommOK = frmWUC712_Chart.FunblnUpdateChartWUC712((Not (blnFlagCommOK)))
                End If
            End If

            If gintOnLineStatus And giDISPLAY Then
                If (intEquipID = giWMP511_NoPrese_Normal) Then
                    blnFlagCommOK = frmWMP511.funBlnUpdateFormWMP511()
                End If
            End If

            If gintOnLineStatus And giFORMCALIB Then
                If (intEquipID = giWUC711Modbus Or intEquipID = giWUC712_2400_Canais_Error) Then
                    blnFlagCommOK = frmWUC711Calibration.funBlnUpdateCanais()
                ElseIf (intEquipID >= giWUC401_Prot2_DBlocos And intEquipID <= giWUC401T_M_Prot2_DBlocos) Then
                    blnFlagCommOK = frmWUC401_Calibracao.funBlnUpdateRegCalib()
                Else
                    blnFlagCommOK = frmGeneralCalibration.funBlnUpdateCanais()
                End If
            End If

            ' On success only Tx counts up, while on failure both counters do. After 10 cycles
            ' with 2 failures, Tx shows 10 and Erros shows 2.
            If gintOnLineStatus And giBANCO Then
                'Caso flag de comunicaca esteja com erro segue incrementando o contador
                gtypMonitTxError.intTotalTx += 1
                frmmonitoracao.txtTx.Text = gtypMonitTxError.intTotalTx
            End If

        Else
            blnFlagCommOK = False

            ' Only a communication error shows a message. A timeout changes just the counters and
            ' the chart.
            If e.Result = giErro_Comm Then
                Call Mod_ShowFormMessageError(GetStrings(99 + gintLanguage), GetStrings(409 + gintLanguage), giERR_CRITCL)
                stBarLblOnOff.Text = GetStrings(158 + gintLanguage)

            ElseIf (e.Result = giErro_TimeOut) Then
                'Exibe mensagem de erro de timeout, quando ocorre erro de TIMEOUT

            End If

            If gintOnLineStatus And giGRAFICOS Then
                'Atualiza o grafico caso esteja ativo'
                If (intEquipID = giWUI211_Normal Or intEquipID = giWUI211_0800TO26 Or intEquipID = giWUI211_DEMO) Then
                    blnFlagCommOK = frmWUI211_Chart.FunblnUpdateChartWUI211((Not (blnFlagCommOK)))
                ElseIf (intEquipID = giWMP511_NoPrese_Normal) Then
                    blnFlagCommOK = frmVBChartWMP511.FunblnUpdateChartWMP511((Not (blnFlagCommOK)))
                ElseIf (intEquipID = giWUC711Modbus) Then
                    blnFlagCommOK = frmWUC711_Chart.FunblnUpdateChartWUC711((Not (blnFlagCommOK)))
                ElseIf (intEquipID = giWUC712_2400_Canais_Error) Then
                    blnFlagCommOK = frmWUC712_Chart.FunblnUpdateChartWUC712((Not (blnFlagCommOK)))
                End If
            End If

            If gintOnLineStatus And giBANCO Then
                'Incrementa o contador de erro de comunicacao
                gtypMonitTxError.intTotalError += 1
                frmmonitoracao.txtErros.Text = gtypMonitTxError.intTotalError

                'Caso flag de comunicaca esteja com erro segue incrementando o contador
                gtypMonitTxError.intTotalTx += 1
                frmmonitoracao.txtTx.Text = gtypMonitTxError.intTotalTx
            End If

        End If
        ' Runs after both branches, on success and on failure.
        blnFlagCommOK = funBln_ScreenAnimation()
    End Sub

#End Region

#Region "bgwThread_Comm_11"
    Private Sub bgwThread_Comm_11_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwThread_Comm_11.DoWork
        Dim intStatus As Integer = 0

        bgwThread_Comm_11.ReportProgress(0)

        If Not (MolFunbln_OnLineSendingNetwork(intStatus)) Then
            e.Result = intStatus
        End If

        bgwThread_Comm_11.ReportProgress(1)
    End Sub

    Private Sub bgwThread_Comm_11_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwThread_Comm_11.ProgressChanged
        If e.ProgressPercentage = 1 Then
            sbarLbl_Rx.Image = My.Resources.CommLightOff1
            sbarLbl_Tx.Image = My.Resources.CommLightOn1
            ' The WMB101 configuration form gets the same Rx and Tx lights, but only while it is
            ' open.
            If MGE_CheckIsFormOpened(gcstFormName_WMB101_CONFIG) Then
                frmWMB101_Config.LedsCommFrmWMB101_Config(False, True)
            End If
        Else
            sbarLbl_Rx.Image = My.Resources.CommLightOn1
            sbarLbl_Tx.Image = My.Resources.CommLightOff1
            If MGE_CheckIsFormOpened(gcstFormName_WMB101_CONFIG) Then
                frmWMB101_Config.LedsCommFrmWMB101_Config(True, False)
            End If
        End If
    End Sub

    Private Sub bgwThread_Comm_11_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwThread_Comm_11.RunWorkerCompleted
        If e.Result <> 0 Then
            ' Messages are suppressed once gblnStopLooking is set or the link is offline.
            If Not (gblnStopLooking) AndAlso gintOnLineStatus <> giOFFLINE Then
                Select Case e.Result
                    Case giErro_Comm
                        'Exibe mensagem de erro de Comunicacao caso haja algum defeito
                        Call Mod_ShowFormMessageError(GetStrings(99 + gintLanguage), GetStrings(409 + gintLanguage) & " " & GetStrings(410 + gintLanguage) & " " & gstrAppPath & gcstFileLogError, giERR_CRITCL)
                        stBarLblOnOff.Text = GetStrings(158 + gintLanguage)

                    Case giErro_TimeOut
                End Select
            End If
        Else
            ' Success, where the result stays Nothing, refreshes the WMB101 screen
            ' when it is open.
            If MGE_CheckIsFormOpened(gcstFormName_WMB101_CONFIG) Then
                frmWMB101_Config.Sub_AtualizaDisplay(gintIndexMenuWMB101)
                ' Each argument is either the bit value or 0, not True or False, so status 5 gives
                ' 4, 0 and 1.
                frmWMB101_Config.Sub_AtualizaLedsStatus(gintStatusAlarmeWMB101 And 4, gintStatusAlarmeWMB101 And 2, gintStatusAlarmeWMB101 And 1)
            End If
        End If
    End Sub
#End Region


    Private Sub bgwThread_Comm_03_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwThread_Comm_03.DoWork
        Dim intStatus As Integer = 0
        Dim bolhResult As Boolean = False

        Dim intEquipID As Integer = 0
        Dim strEquipName As String = ""

        bgwThread_Comm_03.ReportProgress(0)

        ' The equipment is read on the worker thread at every run, so the WMB101 routine is chosen
        ' per cycle.
        Call Sub_GetIDandNomeEqui(intEquipID, strEquipName)

        If intEquipID = giWMB101 Then
            bolhResult = Funbln_UpdateTabelaModbusCmd03_WMB101(intStatus)
        Else
            bolhResult = Funbln_UpdateTabelaModbusCmd03(intStatus)
        End If

        If bolhResult <> True Then
            e.Result = intStatus
        End If
        bgwThread_Comm_03.ReportProgress(1)
    End Sub

End Class
