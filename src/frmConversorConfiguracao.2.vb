' Lets the user pick a .wbs configuration file, which is opened as a DAO database, shows its first
' Equipamento row, and converts it to one of four target equipment Ids (36 to 39). The path in
' txtFileOpened and the model name in lblEquip are shared state: both are set when a file is
' opened, and fun_ConversorConfiguracao reads both. The conversion copies reference tables into
' the file from gdbConst and Branco.mdb. It then carries over the old Valor and NOMEPROCESSO
' entries and rewrites the Equipamento row. A file must be opened before converting, because Load
' disables the conversion buttons and only the open handler enables them. Option Compare Text
' makes the string comparisons here case-insensitive.
Option Compare Text
Imports System.Data.OleDb
Public Class frmConversorConfiguracao

    Private Sub cmbAbrir_Click(sender As Object, e As EventArgs) Handles cmbAbrir.Click
        Try

            ' Create an instance of the OpenFileDialog object
            Dim dlg As New OpenFileDialog

            ' Set options for OpenFileDialog 
            dlg.InitialDirectory = gstrAppPath & "Working"
            dlg.Filter = "Files (*.wbs)|*.wbs"
            dlg.FilterIndex = 2
            dlg.RestoreDirectory = True
            dlg.Title = GetStrings(189 + gintLanguage)         'FERRAMENTA DE CONVERSÃO DE CONFIGURAÇÃO' 

            ' Call ShowDialog, Specifying the owning form

            If dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then

                ' Get the name of the file user selected
                Dim FileName As String = dlg.FileName()
                ' The path is stored before the user confirms, because the conversion routines
                ' later read the file path from this text box rather than from the dialog.
                txtFileOpened.Text = FileName

                ' Cancelling clears the path, so a later conversion attempt stops at
                ' fun_ConversorConfiguracao's empty-path check.
                If MsgBox("O Garravel irá verificar se a configuração necessita de alguma atualização. Se sim, o Garravel irá executar a atualização desta configuração. Deseja Continuar?", MsgBoxStyle.Question + MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                    txtFileOpened.Text = ""
                    Exit Sub
                End If

                Call sub_AbrirConfigWMT305_WMT306(FileName)


            End If

            ' Reaching this point enables the four buttons that Load disabled. An exception inside
            ' the Try jumps to the Catch and leaves the buttons as they were.
            cmdConverterToWMT305_V1.Enabled = True
            cmdConverterToWMT306_V1.Enabled = True
            cmdConverterToWMT305_V2.Enabled = True
            cmdConverterToWMT306_V2.Enabled = True


        Catch ex As Exception
            ' Failures here reset the wait cursor, clear the path and show the error.
            Application.UseWaitCursor = False
            ' An empty path also makes any later conversion attempt stop before it opens a
            ' database.
            txtFileOpened.Text = ""
            MsgBox(ex.Message, MsgBoxStyle.Critical)

        End Try
    End Sub

    ''' <summary>
    ''' Validates the chosen file through frmMain.FunBln_CorrigeArquivoAberto, opens it, and copies
    ''' its first Equipamento row into the labels. It runs after a file is opened and again after
    ''' each successful conversion to show the new header.
    ''' </summary>
    Private Sub sub_AbrirConfigWMT305_WMT306(ByVal FileName As String)

        Application.UseWaitCursor = True

        Dim FileNameSplit() As String
        Dim i As Short
        Dim strFileName As String
        Dim strPath As String
        Dim j As Integer


        Dim EqId As Integer
        Dim nome As String
        Dim descricao As String
        Dim ver As String
        Dim Tag As String
        Dim DataIni As String
        Dim DataFim As String
        Dim rtbEquipamento As DAO.Recordset

        strFileName = ""
        ' For example, "C:\x\Working\a.wbs" gives strFileName "a.wbs", strPath "C:\x\Working\" and
        ' FileNameOnly "a".
        FileNameSplit = FileName.Split("\")
        i = FileNameSplit.GetUpperBound(0)
        strFileName = FileNameSplit(i)
        strPath = ""
        For j = 0 To FileNameSplit.GetUpperBound(0) - 1
            strPath = strPath & FileNameSplit(j) & "\"
        Next
        FileNameSplit = strFileName.Split(".")
        Dim FileNameOnly As String = FileNameSplit(0)

        ' When the check returns False, the cursor and path are reset and the database is never
        ' opened.
        If frmMain.FunBln_CorrigeArquivoAberto(FileName) = False Then
            Application.UseWaitCursor = False
            txtFileOpened.Text = ""
            Exit Sub
        End If

        Dim gdbDatabaseWorking As DAO.Database = DAODBEngine_definst.OpenDatabase(FileName)

        EqId = 0
        nome = ""
        descricao = ""
        ver = ""
        Tag = ""
        DataIni = ""
        DataFim = ""

        rtbEquipamento = gdbDatabaseWorking.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)
        ' Only the first row is read. An empty table leaves every label blank and EqId at 0.
        If rtbEquipamento.EOF = False Then
            EqId = rtbEquipamento.Fields("EqId").Value
            nome = rtbEquipamento.Fields("Nome").Value.ToString
            descricao = rtbEquipamento.Fields("Descricao").Value.ToString
            ver = rtbEquipamento.Fields("Versao").Value.ToString
            Tag = rtbEquipamento.Fields("TagEquip").Value.ToString
            DataIni = rtbEquipamento.Fields("DataInicial").Value.ToString
            DataFim = rtbEquipamento.Fields("DataFinal").Value.ToString
        Else
            nome = ""
            descricao = ""
            ver = ""
            Tag = ""
            DataIni = ""
        End If
        rtbEquipamento.Close()

        ' lblEquip keeps the model name of the opened file, and fun_ConversorConfiguracao builds
        ' that file's "<name>_Config" and "<name>_NOMEPROCESSO" table names from it.
        lblEquip.Text = nome
        lblDesc.Text = descricao
        lblConfig.Text = strFileName
        lblVersao.Text = ver
        lblDataInicial.Text = DataIni
        lblTag.Text = Tag

        Application.UseWaitCursor = False
        gdbDatabaseWorking.Close()

        ' For example, nome "WMT305" and ver "2" give "Converter a configuração de: WMT305/V2
        ' para:".
        gbConverter.Text = "Converter a configuração de: " & nome & "/V" & ver & " para:"

    End Sub

    Private Sub cmdSair_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub frmExportToExcel_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' Passes this form's menu entry to the main form's menu and toolbar routine when the form
        ' closes.
        Call frmMain.sub_AjustaMenuToolBar(frmMain.mnuConversorConfiguracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Starts with blank labels and disabled conversion buttons until a file has been opened.
    ''' </summary>
    Private Sub frmExportToExcel_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        lblEquip.Text = ""
        lblDesc.Text = ""
        lblConfig.Text = ""
        lblVersao.Text = ""
        lblDataInicial.Text = ""
        lblTag.Text = ""

        cmdConverterToWMT305_V1.Enabled = False
        cmdConverterToWMT306_V1.Enabled = False
        cmdConverterToWMT305_V2.Enabled = False
        cmdConverterToWMT306_V2.Enabled = False


    End Sub

    Public Sub Sub_AtualizaLinguaFrmExportToExcel()

    End Sub

    Private Sub lblResultado_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub txtFileOpened_TextChanged(sender As Object, e As EventArgs) Handles txtFileOpened.TextChanged

    End Sub

    ''' <summary>
    ''' Each conversion button passes a fixed target Equipamento Id; this one passes 36. After a
    ''' successful conversion the file is reopened so the labels show the new model and version.
    ''' </summary>
    Private Sub cmdConverterToWMT305_V1_Click(sender As Object, e As EventArgs) Handles cmdConverterToWMT305_V1.Click

        Dim intVersaoFinal As Integer
        intVersaoFinal = 36 'FINAL

        If fun_ConversorConfiguracao(intVersaoFinal) = True Then

            MsgBox("Arquivo convertido com sucesso!", MsgBoxStyle.Information)

            Call sub_AbrirConfigWMT305_WMT306(txtFileOpened.Text)

        End If


    End Sub

    ''' <summary>
    ''' Same flow as the other buttons, with target Id 37.
    ''' </summary>
    Private Sub cmdConverterWMT306_Click(sender As Object, e As EventArgs) Handles cmdConverterToWMT306_V1.Click
        Dim intVersaoFinal As Integer
        intVersaoFinal = 37 'FINAL

        If fun_ConversorConfiguracao(intVersaoFinal) = True Then

            MsgBox("Arquivo convertido com sucesso!", MsgBoxStyle.Information)

            Call sub_AbrirConfigWMT305_WMT306(txtFileOpened.Text)

        End If


    End Sub


    ''' <summary>
    ''' Same flow, with target Id 38.
    ''' </summary>
    Private Sub cmdConverterToWMT305_V2_Click(sender As Object, e As EventArgs) Handles cmdConverterToWMT305_V2.Click
        Dim intVersaoFinal As Integer
        intVersaoFinal = 38 'FINAL

        If fun_ConversorConfiguracao(intVersaoFinal) = True Then

            MsgBox("Arquivo convertido com sucesso!", MsgBoxStyle.Information)

            Call sub_AbrirConfigWMT305_WMT306(txtFileOpened.Text)

        End If

    End Sub

    ''' <summary>
    ''' Returns True only after the whole conversion has finished. It returns False for an empty
    ''' path, a file already at pintID, an empty Equipamento table, or any exception, which the
    ''' Catch reports.
    ''' </summary>
    Public Function fun_ConversorConfiguracao(ByVal pintID As Integer) As Boolean

        Dim gdbDatabaseWorking As DAO.Database = Nothing
        ' Tracks whether gdbBranco is open, so the Catch closes it only in that case.
        Dim blnBrancoAberto As Boolean = False

        Dim intFreq1 As Integer = 0
        Dim intFreq2 As Integer = 0

        Dim intFreq1V2 As Integer = 0
        Dim intFreq2V2 As Integer = 0
        Dim intFreq1V2_C As Integer = 0
        Dim intFreq2V2_C As Integer = 0
        Dim intTipoCurva_ATENor_DEF As Integer = 0
        Dim intTipoCurva_ATEDEF As Integer = 0

        Try
            ' Setting False first makes every early Exit Function return False.
            fun_ConversorConfiguracao = False

            If txtFileOpened.Text = "" Then
                MsgBox("É necessário ter uma arquivo de configuração selecionado!", MsgBoxStyle.Exclamation)
                Exit Function
            End If


            Dim cnn As OleDbConnection = New OleDbConnection
            Dim cmd As OleDbCommand = New OleDbCommand

            Dim con As ConnectionState = cnn.State
            Dim SQLStr As String = Nothing

            ' Constante.mdb holds the target equipment rows, keyed by Id.
            cnn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & gstrAppPathDB & "Constante.mdb"
            con = cnn.State
            If cnn.State = ConnectionState.Closed Then
                cnn.Open()
            End If
            cmd.Connection = cnn

            Dim EqNome As String = ""
            Dim EqDescricao As String = ""
            Dim EqVersao As String = ""

            SQLStr = "SELECT * FROM Equipamento WHERE Id = " & pintID & " ;"
            cmd.CommandText = SQLStr
            Dim dr As OleDbDataReader = cmd.ExecuteReader

            ' If several rows match, the last one wins. If none match, the three strings stay
            ' empty.
            While dr.Read()
                EqNome = dr.Item("Nome").ToString
                EqDescricao = dr.Item("Descricao").ToString
                EqVersao = dr.Item("Versao").ToString
            End While

            dr.Close()
            cnn.Close()

            ' The database is reopened from the stored path. The labels only supply the old model
            ' name.
            gdbDatabaseWorking = DAODBEngine_definst.OpenDatabase(txtFileOpened.Text)

            Dim rtbTable As DAO.Recordset
            Dim intEqId As Integer = 0
            Dim intVersaoNova As Integer = 0


            'Atualizando tabela equipamento para factory
            rtbTable = gdbDatabaseWorking.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)
            If rtbTable.EOF = False Then
                intEqId = rtbTable.Fields("EqId").Value

                ' A file whose EqId already equals the target is left untouched.
                If intEqId = pintID Then
                    MsgBox("A configuração já está convertida para a versão selecionada!.", MsgBoxStyle.Exclamation)
                    rtbTable.Close()
                    gdbDatabaseWorking.Close()
                    Exit Function
                Else
                    ' Versao is stored as an integer. If Constante.mdb has no row for pintID,
                    ' EqVersao stays "", the conversion throws, and the Catch shows the error.
                    ' The row itself is updated once the tables are converted.
                    intVersaoNova = Convert.ToInt32(EqVersao)
                End If

            Else
                ' An empty Equipamento table means there is no source model, so nothing is
                ' changed.
                MsgBox("Erro Fatal! Não é possível prosseguir com o processo de conversão de configuração.", MsgBoxStyle.Critical)
                gdbDatabaseWorking.Close()
                Exit Function
            End If
            rtbTable.Close()


            'V1
            If intEqId = 36 Or intEqId = 37 Then
                Call Mod_WMT305.Mod_Funbool_Get_FREQ1_FREQ2(gdbDatabaseWorking, lblEquip.Text & "_Config", intFreq1, intFreq2)
                Call Mod_WMT305.Mod_Funbool_GetTipoCurvaATENorDEF(gdbDatabaseWorking, lblEquip.Text & "_Config", intTipoCurva_ATENor_DEF, intTipoCurva_ATEDEF)
            End If

            'V2 e V3
            If intEqId = 38 Or intEqId = 39 Then
                Call Mod_WMT305.Mod_Funbool_Get_ALL_FREQ_V2(gdbDatabaseWorking, lblEquip.Text & "_Config", intFreq1V2, intFreq2V2, intFreq1V2_C, intFreq2V2_C)

                Call Mod_WMT305.Mod_Funbool_GetTipoCurvaATENorDEF(gdbDatabaseWorking, lblEquip.Text & "_Config", intTipoCurva_ATENor_DEF, intTipoCurva_ATEDEF)
            End If

            Dim strTabela As String

            Dim FileNameSplit() As String
            Dim i As Short
            Dim strFileName As String
            Dim strPath As String
            Dim j As Integer

            strFileName = ""
            ' Same path split as in sub_AbrirConfigWMT305_WMT306.
            FileNameSplit = txtFileOpened.Text.Split("\")
            i = FileNameSplit.GetUpperBound(0)
            strFileName = FileNameSplit(i)
            strPath = ""
            For j = 0 To FileNameSplit.GetUpperBound(0) - 1
                strPath = strPath & FileNameSplit(j) & "\"
            Next
            FileNameSplit = strFileName.Split(".")

            'ACERTANDO NOME DO ARQUIVO '
            Dim NewFileNameOnly As String = ""
            ' Rejoins every part but the last extension. For example, "a.b.wbs" splits into "a",
            ' "b", "wbs"; j runs 0 to 1 and gives "a.b", so NewFileNameOnly & ".wbs" rebuilds
            ' "a.b.wbs".
            For j = 0 To FileNameSplit.GetUpperBound(0) - 1
                If j = FileNameSplit.GetUpperBound(0) - 1 Then
                    NewFileNameOnly = NewFileNameOnly & FileNameSplit(j)
                Else
                    NewFileNameOnly = NewFileNameOnly & FileNameSplit(j) & "."
                End If
            Next

            ' When the target model name differs, the copies create tables named after EqNome, so
            ' the old tables keep their own names and are read in place.
            Dim strConfigAnterior As String = lblEquip.Text & "_Config"
            Dim strNomeProcessoAnterior As String = lblEquip.Text & "_NOMEPROCESSO"
            ' With the same model name, the template copies below replace the old tables, so
            ' those are first kept under another name for the carry-over.
            If lblEquip.Text = EqNome Then
                strConfigAnterior = lblEquip.Text & "_Config_Anterior"
                strNomeProcessoAnterior = lblEquip.Text & "_NOMEPROCESSO_Anterior"
                ModSub_CopiaTabela(lblEquip.Text & "_Config", gdbDatabaseWorking, gdbDatabaseWorking, strPath, NewFileNameOnly & ".wbs", strConfigAnterior)
                ModSub_CopiaTabela(lblEquip.Text & "_NOMEPROCESSO", gdbDatabaseWorking, gdbDatabaseWorking, strPath, NewFileNameOnly & ".wbs", strNomeProcessoAnterior)
            End If

            'Alterando tabela do Modbus
            strTabela = EqNome & "_Modbus"
            ' The arguments are: source table name, source database, destination database, path,
            ' file name and destination table name. The Modbus table is taken whole from gdbConst.
            ModSub_CopiaTabela(strTabela, gdbConst, gdbDatabaseWorking, strPath, NewFileNameOnly & ".wbs", strTabela)

            'Alterando tabela da Config
            strTabela = EqNome & "_Config"
            ' From here on, strTabela names the target config table, which the merge loop and the
            ' frequency update below both use.
            ModSub_CopiaTabela(strTabela, gdbConst, gdbDatabaseWorking, strPath, NewFileNameOnly & ".wbs", strTabela)

            Dim rtbArquivos As DAO.Recordset
            Dim rtbAjustaArquivo As DAO.Recordset
            Dim strSQL As String

            ' strConfigAnterior names the old _Config table, while strTabela names the target
            ' model's table. Each Valor is carried over by Mnemonico. Rows with no match in the old
            ' table keep the reference value.
            rtbArquivos = gdbDatabaseWorking.OpenRecordset(strConfigAnterior, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If rtbArquivos.EOF = False Then
                rtbArquivos.MoveFirst()
                While rtbArquivos.EOF = False


                    ' Doubling apostrophes keeps a Mnemonico such as O'K valid as 'O''K', and & ""
                    ' turns a Null into an empty string. Only the first matching row is updated.
                    strSQL = "Select * From [" & strTabela & "] Where Mnemonico = '" & Replace(rtbArquivos.Fields("Mnemonico").Value & "", "'", "''") & "'"
                    rtbAjustaArquivo = gdbDatabaseWorking.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                    If rtbAjustaArquivo.EOF = False Then
                        rtbAjustaArquivo.Edit()
                        rtbAjustaArquivo.Fields("Valor").Value = rtbArquivos.Fields("Valor").Value
                        rtbAjustaArquivo.Update()
                    End If
                    rtbAjustaArquivo.Close()

                    rtbArquivos.MoveNext()
                End While
            End If
            rtbArquivos.Close()


            'Atualizando o FREQ1 e o FREQ2
            'V1
            If intEqId = 36 Or intEqId = 37 Then
                Call Mod_WMT305.MDBFunInt_Atualiza_FREQV2_WMT305(gdbDatabaseWorking, strTabela, intFreq1, intFreq2, intTipoCurva_ATENor_DEF, intTipoCurva_ATEDEF)

                'V2 e V3
            ElseIf intEqId = 38 Or intEqId = 39 Then
                Call Mod_WMT305.MDBFunInt_Atualiza_FREQV1_WMT305(gdbDatabaseWorking, strTabela, intFreq1V2, intFreq2V2, intFreq1V2_C, intFreq2V2_C, intTipoCurva_ATENor_DEF, intTipoCurva_ATEDEF)

            End If

            'Branco.mdb
            gdbBranco = DAODBEngine_definst.OpenDatabase(gstrAppPathDB & "Branco.mdb")
            blnBrancoAberto = True
            'NOMEPROCESSO
            strTabela = EqNome & "_NOMEPROCESSO"
            ' The blank NOMEPROCESSO table for the target model comes from Branco.mdb, not from
            ' gdbConst.
            ModSub_CopiaTabela(strTabela, gdbBranco, gdbDatabaseWorking, strPath, NewFileNameOnly & ".wbs", strTabela)
            gdbBranco.Close()
            blnBrancoAberto = False

            ' The process names are carried over by CURVA, the same way Valor was matched by
            ' Mnemonico.
            rtbArquivos = gdbDatabaseWorking.OpenRecordset(strNomeProcessoAnterior, DAO.RecordsetTypeEnum.dbOpenDynaset)
            If rtbArquivos.EOF = False Then
                rtbArquivos.MoveFirst()
                While rtbArquivos.EOF = False

                    strSQL = "Select * From [" & strTabela & "] Where CURVA = '" & Replace(rtbArquivos.Fields("CURVA").Value & "", "'", "''") & "'"
                    rtbAjustaArquivo = gdbDatabaseWorking.OpenRecordset(strSQL, DAO.RecordsetTypeEnum.dbOpenDynaset)
                    If rtbAjustaArquivo.EOF = False Then
                        rtbAjustaArquivo.Edit()
                        rtbAjustaArquivo.Fields("NOMEPROCESSO").Value = rtbArquivos.Fields("NOMEPROCESSO").Value
                        rtbAjustaArquivo.Update()
                    End If
                    rtbAjustaArquivo.Close()

                    rtbArquivos.MoveNext()
                End While
            End If
            rtbArquivos.Close()
            ' The _Anterior tables exist only in the same-name case, so they are dropped only
            ' then.
            If lblEquip.Text = EqNome Then
                ModSub_DeletaTabela(gdbDatabaseWorking, strConfigAnterior)
                ModSub_DeletaTabela(gdbDatabaseWorking, strNomeProcessoAnterior)
            End If

            'Atualizando tabela equipamento
            rtbTable = gdbDatabaseWorking.OpenRecordset("Equipamento", DAO.RecordsetTypeEnum.dbOpenDynaset)
            rtbTable.Edit()
            rtbTable.Fields("Nome").Value = EqNome
            rtbTable.Fields("Descricao").Value = EqDescricao
            rtbTable.Fields("Versao").Value = intVersaoNova
            rtbTable.Fields("EqId").Value = pintID
            rtbTable.Update()
            rtbTable.Close()

            gdbDatabaseWorking.Close()

            ' This line is reached only when every step above has succeeded.
            fun_ConversorConfiguracao = True

        Catch ex As Exception

            ' A fixed message is shown instead of ex.Message, and the function keeps returning the
            ' False set at the start.
            MsgBox("Erro Fatal! Não é possível prosseguir com o processo de conversão de configuração.", MsgBoxStyle.Critical)

            If gdbDatabaseWorking IsNot Nothing Then gdbDatabaseWorking.Close()
            If blnBrancoAberto Then gdbBranco.Close()

        End Try

    End Function

    ''' <summary>
    ''' Same flow, with target Id 39.
    ''' </summary>
    Private Sub cmdConverterToWMT306_V2_Click(sender As Object, e As EventArgs) Handles cmdConverterToWMT306_V2.Click
        Dim intVersaoFinal As Integer
        intVersaoFinal = 39 'FINAL

        If fun_ConversorConfiguracao(intVersaoFinal) = True Then

            MsgBox("Arquivo convertido com sucesso!", MsgBoxStyle.Information)

            Call sub_AbrirConfigWMT305_WMT306(txtFileOpened.Text)

        End If

    End Sub

End Class
