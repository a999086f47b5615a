' Handles the device-file screen of the WED701 communication form. The command handlers first
' require bit 0 of gintOnLineStatus, and several also refuse while gblnBaixarArquivoWED701 is
' True. Each then appends one entry to the shared gAsyncCmmdSend array, holding the command text,
' a 1000 timeout and a command index, for the clock-set, file-explorer, format, delete, download
' and download-all commands. ListView1 is rebuilt by SubPreparListViewArquivos followed by one
' SubShowFilesListView call per file, and the selection handler stores the chosen row in
' fintIndexArquivo, which the download, delete and Notepad handlers later read. Downloads join the
' folder in txtFileOpened with the row's name, refuse names that resolve outside that folder
' through FunBln_CaminhoDentroPasta, and keep a frame estimate in
' glngNumFramesWED701BaixarArquivo; the context-menu download starts bgwThread_Comm_Baixar_WED701
' itself rather than queueing a command.
Partial Public Class frmWED701_Comm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The clock-set text takes its date from dtpDataRelogioPC and its time from dtpTimeRelogioPC,
    ''' so the time part of the first picker and the date part of the second are ignored.
    ''' </summary>
    Private Sub cmdEnviarRelogio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviarRelogio.Click
        ' Refused while gblnBaixarArquivoWED701 is True; MnuBaixarFile_Click sets it while it
        ' waits to start a download worker.
        If (gblnBaixarArquivoWED701 = True) Then
            MsgBox("Garravel processando download de arquivo. Esta função não poderá ser atendida neste momento.", vbExclamation)
            Exit Sub
        End If

        Dim nintNewIndex As Long = 0
        ' The And result is nonzero only when bit 0 is set, and VB turns a nonzero Integer into
        ' True, so any other bits do not matter here.
        If (gintOnLineStatus And 1) Then
            Dim ciclo As Integer = 0
            Application.UseWaitCursor = True

            Dim dtpDataPC As Date = dtpDataRelogioPC.Value
            Dim dtphoraPC As Date = dtpTimeRelogioPC.Value
            Dim intNovQmes_data As Integer = CInt(Month(dtpDataPC))
            Dim intNovodia_data As Integer = CInt(dtpDataPC.Day)
            Dim intNovaHora As Integer = CInt(Hour(dtphoraPC))
            Dim intNovoMin As Integer = CInt(Minute(dtphoraPC))
            Dim intNovoSec As Integer = CInt(Second(dtphoraPC))
            Dim lngNovoAnoData As Long = CLng(Year(dtpDataPC))

            ' A year below 100 is lifted into the 2000s before it is padded.
            If (lngNovoAnoData < 100) Then lngNovoAnoData += 2000

            Dim strNovaHora_Aux, strNovoMin_Aux, strNovoSec_Aux, strNovoDia_data_Aux, strNovoMes_data_Aux, strNovoAnoData As String
            strNovaHora_Aux = intNovaHora.ToString()
            ' Each loop runs 2 minus the digit count times, so 7 gets one leading zero and becomes
            ' "07" while 12 gets none; minute, second, day and month repeat the same pattern.
            For ciclo = 1 To 2 - intNovaHora.ToString().Length
                strNovaHora_Aux = "0" & strNovaHora_Aux
            Next ciclo

            'minuto
            strNovoMin_Aux = intNovoMin.ToString()
            For ciclo = 1 To 2 - intNovoMin.ToString().Length
                strNovoMin_Aux = "0" & strNovoMin_Aux
            Next ciclo

            'segundo
            strNovoSec_Aux = intNovoSec.ToString()
            For ciclo = 1 To 2 - intNovoSec.ToString().Length
                strNovoSec_Aux = "0" & strNovoSec_Aux
            Next ciclo

            'dia
            strNovoDia_data_Aux = intNovodia_data.ToString()
            For ciclo = 1 To 2 - intNovodia_data.ToString().Length
                strNovoDia_data_Aux = "0" & strNovoDia_data_Aux
            Next ciclo

            'mes
            strNovoMes_data_Aux = intNovQmes_data.ToString()
            For ciclo = 1 To 2 - intNovQmes_data.ToString().Length
                strNovoMes_data_Aux = "0" & strNovoMes_data_Aux
            Next ciclo

            'ano
            strNovoAnoData = lngNovoAnoData.ToString()
            ' The year is padded to four digits instead of two, so 123 becomes "0123".
            For ciclo = 1 To 4 - lngNovoAnoData.ToString().Length
                strNovoAnoData = "0" & strNovoAnoData
            Next ciclo

            ' The text reads HH:MM:SS, DD/MM/YYYY followed by a period; for example hour 9, minute
            ' 5 and second 3 give "09:05:03" as the time part.
            Dim strCmdAcerteRelogio_Aux As String = "DL200 TIME SET " & strNovaHora_Aux & ":" & strNovoMin_Aux & ":" & strNovoSec_Aux & _
            ", " & strNovoDia_data_Aux & "/" & strNovoMes_data_Aux & "/" & strNovoAnoData & "."

            ' UBound plus one is the slot just past the end, and ReDim Preserve grows the array by
            ' one while keeping earlier entries, so the command lands behind any already waiting;
            ' an empty array, with UBound -1, gets slot 0.
            nintNewIndex = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(nintNewIndex)

            gAsyncCmmdSend(nintNewIndex).Buffer = strCmdAcerteRelogio_Aux
            gAsyncCmmdSend(nintNewIndex).TimeOut = 1000
            gAsyncCmmdSend(nintNewIndex).CommandIndex = gCmmd611_DL200_Acerta_Relogio

        Else
            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", vbExclamation)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Builds the same five-column layout as SubPreparListViewArquivos and fills two fixed rows
    ''' with numeric text, each showing image 0 of ImageList1.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'preparar e popular a janela dos arquivos
        ListView1.Items.Clear()
        ListView1.Columns.Clear()

        ListView1.View = View.Details
        ListView1.LabelEdit = True
        ListView1.AllowColumnReorder = True
        ListView1.CheckBoxes = False
        ListView1.FullRowSelect = True
        ListView1.GridLines = True
        ListView1.Sorting = SortOrder.Ascending

        'definir os atributos das colunas da janela ListView1
        Dim lstvItemArquivo1 As ListViewItem
        Dim lstvItemArquivo2 As ListViewItem

        lstvItemArquivo1 = New ListViewItem("Arquivo1.txt", 0)
        lstvItemArquivo1.Checked = True
        lstvItemArquivo1.SubItems.Add(CStr(1))
        lstvItemArquivo1.SubItems.Add(CStr(2))
        lstvItemArquivo1.SubItems.Add(CStr(3))
        lstvItemArquivo1.SubItems.Add(CStr(2))

        lstvItemArquivo2 = New ListViewItem("Arquivo2.txt", 0)
        lstvItemArquivo2.SubItems.Add(CStr(4))
        lstvItemArquivo2.SubItems.Add(CStr(5))
        lstvItemArquivo2.SubItems.Add(CStr(6))
        lstvItemArquivo2.SubItems.Add(CStr(6))

        ListView1.Columns.Add(CStr("Arquivo"), 100, HorizontalAlignment.Left)
        ListView1.Columns.Add(CStr("Tamanho"), 100, HorizontalAlignment.Left)
        ListView1.Columns.Add(CStr("Data criação"), 100, HorizontalAlignment.Left)
        ListView1.Columns.Add(CStr("Horário criação"), 100, HorizontalAlignment.Center)
        ListView1.Columns.Add(CStr("Memória Livre"), 100, HorizontalAlignment.Center)

        ListView1.Items.AddRange(New ListViewItem() {lstvItemArquivo1, lstvItemArquivo2})

        ListView1.LargeImageList = Me.ImageList1
        ListView1.SmallImageList = Me.ImageList1
    End Sub

#Region "Atualizar arquivos em tela"
    ''' <summary>
    ''' Clears rows and columns and recreates the five headers; it has to run before the
    ''' SubShowFilesListView calls so each row's four sub-items line up with the columns Tamanho
    ''' through Memória Livre.
    ''' </summary>
    Public Sub SubPreparListViewArquivos()
        'preparar e popular a janela dos arquivos
        ListView1.Items.Clear()
        ListView1.Columns.Clear()

        ListView1.View = View.Details
        ' LabelEdit lets the user rename a row's first cell, and that text is the file name the
        ' download, delete and Notepad handlers use, so an edit changes which file is requested.
        ListView1.LabelEdit = True
        ListView1.AllowColumnReorder = True
        ListView1.CheckBoxes = False
        ListView1.FullRowSelect = True
        ListView1.GridLines = True
        ' Ascending sorting orders rows by their first cell as they are added, so a row's index,
        ' which the selection handler stores, follows the file name rather than the order of
        ' arrival.
        ListView1.Sorting = SortOrder.Ascending

        ListView1.Columns.Add(CStr("Arquivo"), 100, HorizontalAlignment.Left)
        ListView1.Columns.Add(CStr("Tamanho"), 100, HorizontalAlignment.Left)
        ListView1.Columns.Add(CStr("Data criação"), 100, HorizontalAlignment.Left)
        ListView1.Columns.Add(CStr("Horário criação"), 100, HorizontalAlignment.Center)
        ListView1.Columns.Add(CStr("Memória Livre"), 100, HorizontalAlignment.Center)

    End Sub
    ''' <summary>
    ''' Appends one row with the name in the first cell and the four strings in the following
    ''' columns in order; the download handlers later convert the size cell to a number, so it must
    ''' hold numeric text.
    ''' </summary>
    Public Sub SubShowFilesListView(ByVal pstrNomeArquivo As String, ByVal pstrTamanho As String, ByVal pstrDataCriacao As String, ByVal pstrHoraCriacao As String, ByVal pstrMemLivre As String)
        'definir os atributos das colunas da janela ListView1

        Dim lstvItemArquivo1 = New ListViewItem(pstrNomeArquivo, 0)

        lstvItemArquivo1.Checked = True
        lstvItemArquivo1.SubItems.Add(pstrTamanho)
        lstvItemArquivo1.SubItems.Add(pstrDataCriacao)
        lstvItemArquivo1.SubItems.Add(pstrHoraCriacao)
        lstvItemArquivo1.SubItems.Add(pstrMemLivre)

        ListView1.Items.AddRange(New ListViewItem() {lstvItemArquivo1})

        ListView1.LargeImageList = Me.ImageList1
        ListView1.SmallImageList = Me.ImageList1
    End Sub
#End Region

    ''' <summary>
    ''' Queues the file-explorer command as index 614; the clock-set and download guards apply here
    ''' as well.
    ''' </summary>
    Private Sub cmdExplorarMem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExplorarMem.Click
        If (gblnBaixarArquivoWED701 = True) Then
            MsgBox("Garravel processando download de arquivo. Esta função não poderá ser atendida neste momento.", vbExclamation)
            Exit Sub
        End If

        Dim nintNewIndex As Long = 0
        If (gintOnLineStatus And 1) Then
            Application.UseWaitCursor = True
            Dim ciclo As Integer = 0
            Dim strMsgCmd As String = ""

            nintNewIndex = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(nintNewIndex)

            ' Buffer receives the number 1 instead of command text.
            gAsyncCmmdSend(nintNewIndex).Buffer = 1
            gAsyncCmmdSend(nintNewIndex).TimeOut = 1000
            gAsyncCmmdSend(nintNewIndex).CommandIndex = gCmmd614_DL200_EXPLORADOR_ARQUIVOS
        Else
            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", vbExclamation)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation before queueing command 615, and the wait cursor is shown only after
    ''' the user agrees.
    ''' </summary>
    Private Sub cmdFormatarMem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFormatarMem.Click
        If (gblnBaixarArquivoWED701 = True) Then
            MsgBox("Garravel processando download de arquivo. Esta função não poderá ser atendida neste momento.", vbExclamation)
            Exit Sub
        End If

        Dim nintNewIndex As Long = 0
        If (gintOnLineStatus And 1) Then
            ' OkCancel (1) plus AbortRetryIgnore (2) add up to 3, the YesNoCancel style, so the
            ' box shows Yes, No and Cancel with the question icon; No and Cancel leave, and Yes
            ' falls through to Case Else and queues the format.
            Select Case MsgBox("O comando Formatar irá apagar todos os arquivos contidos na memória. Você deseja continuar?", MsgBoxStyle.OkCancel + MsgBoxStyle.Question + MsgBoxStyle.AbortRetryIgnore)
                Case MsgBoxResult.No
                    Exit Sub
                Case MsgBoxResult.Cancel
                    Exit Sub
                Case Else
                    nintNewIndex = UBound(gAsyncCmmdSend) + 1

                    ReDim Preserve gAsyncCmmdSend(nintNewIndex)

                    gAsyncCmmdSend(nintNewIndex).Buffer = 1
                    gAsyncCmmdSend(nintNewIndex).TimeOut = 1000
                    gAsyncCmmdSend(nintNewIndex).CommandIndex = gCmmd615_DL200_FORMATA_MEMORIA

                    Application.UseWaitCursor = True
            End Select
        Else
            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", vbExclamation)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Queues a single download as command 616 with the text DL200 DOWNLOAD plus the name, after
    ''' preparing an empty target file; unlike MnuBaixarFile_Click it neither checks
    ''' gblnBaixarArquivoWED701 nor starts a worker.
    ''' </summary>
    Private Sub cmdBaixarArquivos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim nintNewIndex As Long = 0
        If (gintOnLineStatus And 1) Then
            Try
                ' And evaluates both sides, so the row lookup runs even when no folder is chosen;
                ' an index outside the list throws into the Catch, and an empty folder ends the
                ' handler with no message.
                If (txtFileOpened.Text.Length > 0 And ListView1.Items.Item(fintIndexArquivo).SubItems(0).Text.Length > 0) Then
                    Dim strNomeArquivoDwl As String
                    Dim lngTamanhoDwlArq As Integer
                    Application.UseWaitCursor = True
                    gstrWED701BufferDwlFile = Nothing
                    strNomeArquivoDwl = ListView1.Items.Item(fintIndexArquivo).SubItems(0).Text

                    'estimar o nro de frames
                    lngTamanhoDwlArq = ListView1.Items.Item(fintIndexArquivo).SubItems(1).Text

                    ' The estimate is the number of whole 1024-byte blocks plus 20 percent of that
                    ' number, so 10240 bytes gives 10 + 2.0 = 12 and 500 bytes gives 0.
                    glngNumFramesWED701BaixarArquivo = (lngTamanhoDwlArq \ 1024) + ((lngTamanhoDwlArq \ 1024) * 0.2)

                    ' Split returns at least one element, so the name is always joined to the
                    ' folder with a backslash.
                    Dim arrDiretorio As String() = txtFileOpened.Text.Split("\")
                    If (arrDiretorio.Length > 0) Then
                        gstrArquivoWED701 = txtFileOpened.Text & "\" & strNomeArquivoDwl
                    Else
                        gstrArquivoWED701 = txtFileOpened.Text & strNomeArquivoDwl
                    End If

                    ' The check runs after the path is built and before anything touches the disk,
                    ' so a name such as ..\x, which resolves outside the folder, is refused before
                    ' any file is deleted or created.
                    If (FunBln_CaminhoDentroPasta(txtFileOpened.Text, gstrArquivoWED701) = False) Then
                        Application.UseWaitCursor = False
                        MsgBox("Nome de arquivo inválido: " & strNomeArquivoDwl, vbCritical)
                        Exit Sub
                    End If

                    'verificar a existencia do arquivo
                    Dim nlngTemArquivoMesmoNome As Boolean = My.Computer.FileSystem.FileExists(gstrArquivoWED701)
                    If (nlngTemArquivoMesmoNome = True) Then
                        If (MsgBox("Existe um arquivo com o mesmo nome no caminho abaixo: " & gstrArquivoWED701 & " Você quer substituí-lo?", vbQuestion + vbYesNo) = vbYes) Then
                            ' An existing file goes to the Recycle Bin only after the user agrees;
                            ' answering No keeps it and queues nothing.
                            My.Computer.FileSystem.DeleteFile(gstrArquivoWED701, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)
                        Else
                            Exit Sub
                        End If
                    End If

                    ' Creates the target or truncates it, so it exists and is empty when the
                    ' command is queued.
                    My.Computer.FileSystem.WriteAllText(gstrArquivoWED701, String.Empty, False)

                    nintNewIndex = UBound(gAsyncCmmdSend) + 1

                    ReDim Preserve gAsyncCmmdSend(nintNewIndex)

                    gAsyncCmmdSend(nintNewIndex).Buffer = "DL200 DOWNLOAD " & strNomeArquivoDwl
                    gAsyncCmmdSend(nintNewIndex).TimeOut = 1000
                    gAsyncCmmdSend(nintNewIndex).CommandIndex = gCmmd616_DL200_BAIXAR_ARQUIVO
                End If
            Catch ex As Exception
                ' VB reports number 5 for the ArgumentOutOfRangeException raised by an invalid
                ' fintIndexArquivo; other errors end the handler with no message.
                If (Err.Number = 5) Then
                    Application.UseWaitCursor = False
                    MsgBox("Não existe arquivo selecionado! Função Baixar arquivo não pode continuar.", vbCritical)
                End If
            End Try
        Else
            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", vbExclamation)
            Exit Sub
        End If
    End Sub

    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
    End Sub

    ''' <summary>
    ''' Runs on both selection and deselection, and either way stores the row index in
    ''' fintIndexArquivo and shows that row's name.
    ''' </summary>
    Private Sub ListView1_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles ListView1.ItemSelectionChanged
        Dim strNomeArquivo As String
        Dim strColuna As String
        strNomeArquivo = ListView1.Items.Item(e.ItemIndex).SubItems(0).Text
        strColuna = ListView1.Columns.Item(0).Text
        fintIndexArquivo = e.ItemIndex
        txtArquivoSelecionado.Text = strNomeArquivo
    End Sub

    ''' <summary>
    ''' A right click makes every item of MnuWED701_Animation visible and attaches the menu as the
    ''' form's context menu; any other button hides all its items.
    ''' </summary>
    Private Sub ListView1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseClick
        If (e.Button = Windows.Forms.MouseButtons.Right) Then
            Sub_HabilitaDesabilitaMenuPopUp(MnuWED701_Animation, True)
            Me.ContextMenuStrip = MnuWED701_Animation
        Else
            Sub_HabilitaDesabilitaMenuPopUp(MnuWED701_Animation, False)
        End If
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        Dim strNomeArquivo As String
        strNomeArquivo = ListView1.Items.Item(0).Text
    End Sub

    ''' <summary>
    ''' Cancelling the dialog clears the folder, which then fails the folder-length checks in the
    ''' download and Notepad handlers.
    ''' </summary>
    Private Sub cmbAbrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAbrir.Click
        If (FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            txtFileOpened.Text = FolderBrowserDialog1.SelectedPath
        Else
            txtFileOpened.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Sets Visible to pblnControl on each item of the form's own MnuWED701_Animation.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal MnuWUC711_Animation As Object, ByVal pblnControl As Boolean)
        Dim cicloMenuItems As Integer = 0
        For cicloMenuItems = 0 To Me.MnuWED701_Animation.Items.Count - 1
            Me.MnuWED701_Animation.Items.Item(cicloMenuItems).Visible = pblnControl
        Next cicloMenuItems
    End Sub

    ''' <summary>
    ''' Resolves both paths to full form and accepts only a path that begins with the folder prefix
    ''' and is longer than it; for example, folder C:\Dados with name ..\x gives C:\Dados\..\x,
    ''' which resolves to C:\x, lacks the prefix and returns False.
    ''' </summary>
    Private Function FunBln_CaminhoDentroPasta(ByVal pstrPasta As String, ByVal pstrCaminho As String) As Boolean
        ' The trailing separator is trimmed and one backslash added, so C:\Dados and C:\Dados\
        ' compare alike and C:\DadosX\f does not match C:\Dados. The folder passes through
        ' GetFullPath with its separator, as the path does (under Mono's MONO_IOMAP both become
        ' "/"). GetFullPath throws on paths with invalid characters.
        Dim strPasta As String = IO.Path.GetFullPath(pstrPasta.TrimEnd("\"c, "/"c) & "\")
        Dim strCaminho As String = IO.Path.GetFullPath(pstrCaminho)
        ' Requiring a strictly longer path rejects the folder itself, so an empty name, which
        ' leaves C:\Dados\, equal in length to the prefix, fails.
        Return strCaminho.Length > strPasta.Length AndAlso strCaminho.StartsWith(strPasta, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Checks fintIndexArquivo against the row count before indexing, so this handler needs no
    ''' exception path, then queues DL200 DEL plus the name as command 617.
    ''' </summary>
    Private Sub cmdDelArquivo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim nintNewIndex As Long = 0
        If (gintOnLineStatus And 1) Then
            If (fintIndexArquivo < 0 Or fintIndexArquivo >= ListView1.Items.Count) Then
                MsgBox("Não existe arquivo selecionado! Função Apagar arquivo não pode continuar.", vbCritical)
                Exit Sub
            End If
            Application.UseWaitCursor = True
            Dim ciclo As Integer = 0
            Dim strMsgCmd As String = ""

            nintNewIndex = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(nintNewIndex)
            Dim strNomeArquivo As String = ListView1.Items.Item(fintIndexArquivo).SubItems(0).Text
            gAsyncCmmdSend(nintNewIndex).Buffer = "DL200 DEL " & strNomeArquivo
            gAsyncCmmdSend(nintNewIndex).TimeOut = 1000
            gAsyncCmmdSend(nintNewIndex).CommandIndex = gCmmd617_DL200_DEL_ARQUIVO
        Else
            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", vbExclamation)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Runs only while offline; the button stays disabled and the wait cursor shown while
    ''' FunBln_WED701_MonitStatus runs on the UI thread, so a second click cannot start another
    ''' test, and its Boolean result picks the message.
    ''' </summary>
    Private Sub cmdTesteConexao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTesteConexao.Click
        If (gintOnLineStatus And 1) Then
            MsgBox("Equipamento ja conectado!", vbInformation)
            Exit Sub
        End If

        Dim lblnConexaoOK As Boolean

        cmdTesteConexao.Enabled = False
        Application.UseWaitCursor = True

        lblnConexaoOK = FunBln_WED701_MonitStatus()

        If (lblnConexaoOK = True) Then
            MsgBox("Conexão OK!", vbInformation)
        Else
            MsgBox("Não foi possível estabelecer conexão.", vbInformation)
        End If

        cmdTesteConexao.Enabled = True
        Application.UseWaitCursor = False

    End Sub

    ''' <summary>
    ''' Starts one download on bgwThread_Comm_Baixar_WED701 instead of queueing a command, handing
    ''' over the command text in fstrCmdBaixarDados and the row in MWED701_ProIntIndexArquivo.
    ''' </summary>
    Private Sub MnuBaixarFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuBaixarFile.Click
        If (gblnBaixarArquivoWED701 = True) Then
            MsgBox("Garravel processando download de arquivo. Esta função não poderá ser atendida neste momento.", vbExclamation)
            Exit Sub
        End If

        Dim nintNewIndex As Long = 0
        If (gintOnLineStatus And 1) Then
            Try
                If (txtFileOpened.Text.Length > 0 And ListView1.Items.Item(fintIndexArquivo).SubItems(0).Text.Length > 0) Then
                    Dim strNomeArquivoDwl As String
                    Dim intTamanhoDwlArq As Integer
                    Application.UseWaitCursor = True
                    gstrWED701BufferDwlFile = Nothing

                    ' DarkRed marks the row being downloaded, and Refresh repaints it at once
                    ' because the handler may stay busy in the wait loop below.
                    ListView1.Items.Item(fintIndexArquivo).ForeColor = Color.DarkRed
                    ListView1.Refresh()

                    strNomeArquivoDwl = ListView1.Items.Item(fintIndexArquivo).SubItems(0).Text

                    'estimar o nro de frames
                    intTamanhoDwlArq = ListView1.Items.Item(fintIndexArquivo).SubItems(1).Text

                    ' Uses 490-byte frames plus two, so 1000 bytes gives 2 + 2 = 4 frames, a
                    ' different estimate from the 1024-based one in cmdBaixarArquivos_Click.
                    glngNumFramesWED701BaixarArquivo = CLng(intTamanhoDwlArq \ 490) + 2

                    Dim arrDiretorio As String() = txtFileOpened.Text.Split("\")
                    If (arrDiretorio.Length > 0) Then
                        gstrArquivoWED701 = txtFileOpened.Text & "\" & strNomeArquivoDwl
                    Else
                        gstrArquivoWED701 = txtFileOpened.Text & strNomeArquivoDwl
                    End If

                    If (FunBln_CaminhoDentroPasta(txtFileOpened.Text, gstrArquivoWED701) = False) Then
                        Application.UseWaitCursor = False
                        MsgBox("Nome de arquivo inválido: " & strNomeArquivoDwl, vbCritical)
                        Exit Sub
                    End If

                    'verificar a existencia do arquivo
                    Dim nlngTemArquivoMesmoNome As Boolean = My.Computer.FileSystem.FileExists(gstrArquivoWED701)
                    If (nlngTemArquivoMesmoNome = True) Then
                        If (MsgBox("Existe um arquivo com o mesmo nome no caminho abaixo: " & gstrArquivoWED701 & " Você quer substituí-lo?", vbQuestion + vbYesNo) = vbYes) Then
                            My.Computer.FileSystem.DeleteFile(gstrArquivoWED701, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)
                        Else
                            Application.UseWaitCursor = False
                            Exit Sub
                        End If
                    End If

                    My.Computer.FileSystem.WriteAllText(gstrArquivoWED701, String.Empty, False)

                    ' The online timer is stopped, 100 ms are let pass and gblnCancelTransfData is
                    ' cleared, all before the worker is started.
                    frmMain.tmrOnLineComm.Enabled = False
                    System.Threading.Thread.Sleep(100)
                    gblnCancelTransfData = False


                    'enviar comando para o WED701
                    fstrCmdBaixarDados = "DL200 DWL " & strNomeArquivoDwl
                    ' Both values are set before either RunWorkerAsync call below.
                    MWED701_ProIntIndexArquivo = fintIndexArquivo

                    ' The download worker starts only once it and frmMain's status worker are both
                    ' idle, so the two never share the link and RunWorkerAsync never meets a busy
                    ' worker. CancelAsync only requests cancellation, so their ends are awaited
                    ' (a second request meanwhile is refused); a download's end turns the online
                    ' timer back on, so it is stopped again.
                    If (bgwThread_Comm_Baixar_WED701.IsBusy = False) And (frmMain.bgwThread_Comm_Status_WED701.IsBusy = False) Then
                        bgwThread_Comm_Baixar_WED701.RunWorkerAsync()
                    Else
                        frmMain.bgwThread_Comm_Status_WED701.CancelAsync()
                        gblnBaixarArquivoWED701 = True
                        ' DoEvents keeps the message loop running; a BackgroundWorker reports its
                        ' end through the UI thread and IsBusy turns False only then, so without
                        ' it this loop would never finish.
                        Do While bgwThread_Comm_Baixar_WED701.IsBusy Or frmMain.bgwThread_Comm_Status_WED701.IsBusy
                            Application.DoEvents()
                        Loop
                        frmMain.tmrOnLineComm.Enabled = False
                        bgwThread_Comm_Baixar_WED701.RunWorkerAsync()
                    End If
                Else
                    MsgBox("É necessário selecionar um caminho para download do arquivo!", vbExclamation)
                End If

            Catch ex As Exception
                If (Err.Number = 5) Then
                    Application.UseWaitCursor = False
                    MsgBox("Não existe arquivo selecionado! Função Baixar arquivo não pode continuar.", vbCritical)
                End If
            End Try
        Else
            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", vbExclamation)
            Exit Sub
        End If
    End Sub

    Private Sub MnuDeletar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuDeletar.Click
        ' Same as cmdDelArquivo_Click, but also refused while a download is pending.
        If (gblnBaixarArquivoWED701 = True) Then
            MsgBox("Garravel processando download de arquivo. Esta função não poderá ser atendida neste momento.", vbExclamation)
            Exit Sub
        End If

        Dim nintNewIndex As Long = 0
        If (gintOnLineStatus And 1) Then
            If (fintIndexArquivo < 0 Or fintIndexArquivo >= ListView1.Items.Count) Then
                MsgBox("Não existe arquivo selecionado! Função Apagar arquivo não pode continuar.", vbCritical)
                Exit Sub
            End If
            Application.UseWaitCursor = True
            Dim ciclo As Integer = 0
            Dim strMsgCmd As String = ""

            nintNewIndex = UBound(gAsyncCmmdSend) + 1

            ReDim Preserve gAsyncCmmdSend(nintNewIndex)
            Dim strNomeArquivo As String = ListView1.Items.Item(fintIndexArquivo).SubItems(0).Text
            gAsyncCmmdSend(nintNewIndex).Buffer = "DL200 DEL " & strNomeArquivo
            gAsyncCmmdSend(nintNewIndex).TimeOut = 1000
            gAsyncCmmdSend(nintNewIndex).CommandIndex = gCmmd617_DL200_DEL_ARQUIVO
        Else
            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", vbExclamation)
            Exit Sub
        End If
    End Sub

    Private Sub GroupBox2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gbStatusR2.Enter

    End Sub

    ''' <summary>
    ''' Collects a name, target path and frame estimate for each row into
    ''' gstructBaixarTodosArquivos, then queues one command for the whole batch; unlike the single
    ''' downloads it neither checks for existing files nor creates empty ones.
    ''' </summary>
    Private Sub MnuBaixarTodos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuBaixarTodos.Click
        If (gblnBaixarArquivoWED701 = True) Then
            MsgBox("Garravel processando download de arquivo. Esta função não poderá ser atendida neste momento.", vbExclamation)
            Exit Sub
        End If

        Dim nintNewIndex As Long = 0

        If (gintOnLineStatus And 1) Then
            Try
                'backup todos os nomes dos arquivos que serao baixados
                'dimensionar o nro de itens que serao baixados
                Dim shtContaLinhasDwl As Short
                ' The Short counter limits the list to 32767 rows.
                For shtContaLinhasDwl = 0 To ListView1.Items.Count - 1
                    ' With no folder chosen, this message appears once and nothing is queued.
                    If (txtFileOpened.Text.Length > 0 And ListView1.Items.Item(shtContaLinhasDwl).SubItems(0).Text.Length > 0) Then
                        Dim strNomeArquivoDwl As String
                        Dim intTamanhoDwlArq As Integer
                        Application.UseWaitCursor = True
                        strNomeArquivoDwl = ListView1.Items.Item(shtContaLinhasDwl).SubItems(0).Text

                        'estimar o nro de frames
                        intTamanhoDwlArq = ListView1.Items.Item(shtContaLinhasDwl).SubItems(1).Text
                        glngNumFramesWED701BaixarArquivo = CLng(intTamanhoDwlArq \ 490) + 2

                        Dim arrDiretorio As String() = txtFileOpened.Text.Split("\")
                        If (arrDiretorio.Length > 0) Then
                            gstrArquivoWED701 = txtFileOpened.Text & "\" & strNomeArquivoDwl
                        Else
                            gstrArquivoWED701 = txtFileOpened.Text & strNomeArquivoDwl
                        End If
                        If (FunBln_CaminhoDentroPasta(txtFileOpened.Text, gstrArquivoWED701) = False) Then
                            Application.UseWaitCursor = False
                            MsgBox("Nome de arquivo inválido: " & strNomeArquivoDwl, vbCritical)
                            ' A name that fails the check stops the batch before anything is
                            ' queued, though rows already copied remain in
                            ' gstructBaixarTodosArquivos.
                            Exit Sub
                        End If
                        'copiar para o buffer
                        ReDim Preserve gstructBaixarTodosArquivos(shtContaLinhasDwl)
                        gstructBaixarTodosArquivos(shtContaLinhasDwl).Nome = strNomeArquivoDwl
                        gstructBaixarTodosArquivos(shtContaLinhasDwl).Caminho = gstrArquivoWED701
                        ' slngTamanho holds the frame estimate, not the byte size.
                        gstructBaixarTodosArquivos(shtContaLinhasDwl).slngTamanho = glngNumFramesWED701BaixarArquivo
                    Else
                        MsgBox("É necessário selecionar um caminho para download do arquivo!", vbExclamation)
                        If txtFileOpened.Text.Length = 0 Then Exit Sub
                    End If
                Next shtContaLinhasDwl

                nintNewIndex = UBound(gAsyncCmmdSend) + 1

                ReDim Preserve gAsyncCmmdSend(nintNewIndex)

                ' A single entry with empty text and index 618 stands for the whole batch, whose
                ' files are listed in gstructBaixarTodosArquivos.
                gAsyncCmmdSend(nintNewIndex).Buffer = ""
                gAsyncCmmdSend(nintNewIndex).TimeOut = 1000
                gAsyncCmmdSend(nintNewIndex).CommandIndex = gCmmd618_DL200_BAIXAR_TODOS_ARQUIVOS
            Catch ex As Exception
                If (Err.Number = 5) Then
                    Application.UseWaitCursor = False
                    MsgBox("Não existe arquivo selecionado! Função Baixar arquivo não pode continuar.", vbCritical)
                End If
            End Try
        Else
            MsgBox("É necessário estar em modo ONLINE para concluir esta operação.", vbExclamation)
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Opens the selected file from the chosen folder in Notepad after the same path building and
    ''' folder check as the downloads; any error, including an invalid row index, is shown through
    ''' Err.Description.
    ''' </summary>
    Private Sub MnuAbrirArqNotePad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuAbrirArqNotePad.Click
        Try
            If (txtFileOpened.Text.Length > 0 And ListView1.Items.Item(fintIndexArquivo).SubItems(0).Text.Length > 0) Then
                Dim strNomeArquivo As String
                strNomeArquivo = ListView1.Items.Item(fintIndexArquivo).SubItems(0).Text

                Dim arrDiretorio As String() = txtFileOpened.Text.Split("\")
                If (arrDiretorio.Length > 0) Then
                    gstrArquivoWED701 = txtFileOpened.Text & "\" & strNomeArquivo
                Else
                    gstrArquivoWED701 = txtFileOpened.Text & strNomeArquivo
                End If

                If (FunBln_CaminhoDentroPasta(txtFileOpened.Text, gstrArquivoWED701) = False) Then
                    MsgBox("Nome de arquivo inválido: " & strNomeArquivo, vbCritical)
                    Exit Sub
                End If

                'verificar a existencia do arquivo
                Dim nlngTemArquivoMesmoNome As Boolean = IO.File.Exists(gstrArquivoWED701)
                If (nlngTemArquivoMesmoNome = True) Then
                    Dim p As New Process()
                    ' Notepad starts only if the file exists, so a file not yet downloaded gives a
                    ' message instead.
                    Process.Start("notepad.exe", gstrArquivoWED701)
                Else
                    MsgBox("O arquivo " & gstrArquivoWED701 & " não existe.", vbCritical)
                End If
            End If
        Catch ex As Exception
            Dim strMesgErr As String
            strMesgErr = Err.Description
            MsgBox(strMesgErr, vbCritical)
        End Try
    End Sub

End Class
